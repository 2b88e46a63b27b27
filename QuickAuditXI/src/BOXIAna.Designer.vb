<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BOXIAna
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.CMSGroup = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMSTxt = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LoginTxt = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PasswordTxt = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.FRSTxt = New System.Windows.Forms.TextBox
        Me.ConnectBtn = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.OutputTxt = New System.Windows.Forms.TextBox
        Me.XmlRadio = New System.Windows.Forms.RadioButton
        Me.CsvRadio = New System.Windows.Forms.RadioButton
        Me.OdbcRadio = New System.Windows.Forms.RadioButton
        Me.OneFileChk = New System.Windows.Forms.CheckBox
        Me.SchemaChk = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.DSN_NAME = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.DSN_LOGIN = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.DSN_PWD = New System.Windows.Forms.TextBox
        Me.DeleteChk = New System.Windows.Forms.CheckBox
        Me.CommitChk = New System.Windows.Forms.CheckBox
        Me.ExportBtn = New System.Windows.Forms.Button
        Me.LicenceGroup = New System.Windows.Forms.GroupBox
        Me.Reg_Name = New System.Windows.Forms.Label
        Me.Reg_Key = New System.Windows.Forms.Label
        Me.Reg_Limit = New System.Windows.Forms.Label
        Me.RegisterBtn = New System.Windows.Forms.Button
        Me.LogAllChk = New System.Windows.Forms.CheckBox
        Me.NoLogChk = New System.Windows.Forms.CheckBox
        Me.ProgressTask = New System.Windows.Forms.ProgressBar
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Log = New System.Windows.Forms.TextBox
        Me.StatusTxt = New System.Windows.Forms.Label
        Me.CMSGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.LicenceGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView
        '
        Me.TreeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView.CheckBoxes = True
        Me.TreeView.Location = New System.Drawing.Point(12, 12)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.Size = New System.Drawing.Size(300, 420)
        Me.TreeView.TabIndex = 0
        '
        'CMSGroup
        '
        Me.CMSGroup.Controls.Add(Me.Label1)
        Me.CMSGroup.Controls.Add(Me.CMSTxt)
        Me.CMSGroup.Controls.Add(Me.Label2)
        Me.CMSGroup.Controls.Add(Me.LoginTxt)
        Me.CMSGroup.Controls.Add(Me.Label3)
        Me.CMSGroup.Controls.Add(Me.PasswordTxt)
        Me.CMSGroup.Controls.Add(Me.Label4)
        Me.CMSGroup.Controls.Add(Me.FRSTxt)
        Me.CMSGroup.Controls.Add(Me.ConnectBtn)
        Me.CMSGroup.Location = New System.Drawing.Point(324, 12)
        Me.CMSGroup.Name = "CMSGroup"
        Me.CMSGroup.Size = New System.Drawing.Size(464, 130)
        Me.CMSGroup.TabIndex = 1
        Me.CMSGroup.TabStop = False
        Me.CMSGroup.Text = "CMS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CMS name:"
        '
        'CMSTxt
        '
        Me.CMSTxt.Location = New System.Drawing.Point(110, 19)
        Me.CMSTxt.Name = "CMSTxt"
        Me.CMSTxt.Size = New System.Drawing.Size(340, 20)
        Me.CMSTxt.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Login:"
        '
        'LoginTxt
        '
        Me.LoginTxt.Location = New System.Drawing.Point(110, 45)
        Me.LoginTxt.Name = "LoginTxt"
        Me.LoginTxt.Size = New System.Drawing.Size(150, 20)
        Me.LoginTxt.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Password:"
        '
        'PasswordTxt
        '
        Me.PasswordTxt.Location = New System.Drawing.Point(110, 71)
        Me.PasswordTxt.Name = "PasswordTxt"
        Me.PasswordTxt.Size = New System.Drawing.Size(150, 20)
        Me.PasswordTxt.TabIndex = 5
        Me.PasswordTxt.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "FRS folder:"
        '
        'FRSTxt
        '
        Me.FRSTxt.Location = New System.Drawing.Point(110, 97)
        Me.FRSTxt.Name = "FRSTxt"
        Me.FRSTxt.Size = New System.Drawing.Size(250, 20)
        Me.FRSTxt.TabIndex = 7
        '
        'ConnectBtn
        '
        Me.ConnectBtn.Location = New System.Drawing.Point(370, 95)
        Me.ConnectBtn.Name = "ConnectBtn"
        Me.ConnectBtn.Size = New System.Drawing.Size(80, 23)
        Me.ConnectBtn.TabIndex = 8
        Me.ConnectBtn.Text = "Connect"
        Me.ConnectBtn.UseVisualStyleBackColor = True
        '
        'OutputGroup
        '
        Me.OutputGroup.Controls.Add(Me.Label5)
        Me.OutputGroup.Controls.Add(Me.OutputTxt)
        Me.OutputGroup.Controls.Add(Me.XmlRadio)
        Me.OutputGroup.Controls.Add(Me.CsvRadio)
        Me.OutputGroup.Controls.Add(Me.OdbcRadio)
        Me.OutputGroup.Controls.Add(Me.OneFileChk)
        Me.OutputGroup.Controls.Add(Me.SchemaChk)
        Me.OutputGroup.Controls.Add(Me.Label6)
        Me.OutputGroup.Controls.Add(Me.DSN_NAME)
        Me.OutputGroup.Controls.Add(Me.Label7)
        Me.OutputGroup.Controls.Add(Me.DSN_LOGIN)
        Me.OutputGroup.Controls.Add(Me.Label8)
        Me.OutputGroup.Controls.Add(Me.DSN_PWD)
        Me.OutputGroup.Controls.Add(Me.DeleteChk)
        Me.OutputGroup.Controls.Add(Me.CommitChk)
        Me.OutputGroup.Controls.Add(Me.ExportBtn)
        Me.OutputGroup.Location = New System.Drawing.Point(324, 148)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(464, 190)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Output folder:"
        '
        'OutputTxt
        '
        Me.OutputTxt.Location = New System.Drawing.Point(110, 19)
        Me.OutputTxt.Name = "OutputTxt"
        Me.OutputTxt.Size = New System.Drawing.Size(340, 20)
        Me.OutputTxt.TabIndex = 1
        '
        'XmlRadio
        '
        Me.XmlRadio.AutoSize = True
        Me.XmlRadio.Checked = True
        Me.XmlRadio.Location = New System.Drawing.Point(8, 46)
        Me.XmlRadio.Name = "XmlRadio"
        Me.XmlRadio.Size = New System.Drawing.Size(47, 17)
        Me.XmlRadio.TabIndex = 2
        Me.XmlRadio.TabStop = True
        Me.XmlRadio.Text = "XML"
        Me.XmlRadio.UseVisualStyleBackColor = True
        '
        'CsvRadio
        '
        Me.CsvRadio.AutoSize = True
        Me.CsvRadio.Location = New System.Drawing.Point(80, 46)
        Me.CsvRadio.Name = "CsvRadio"
        Me.CsvRadio.Size = New System.Drawing.Size(46, 17)
        Me.CsvRadio.TabIndex = 3
        Me.CsvRadio.Text = "CSV"
        Me.CsvRadio.UseVisualStyleBackColor = True
        '
        'OdbcRadio
        '
        Me.OdbcRadio.AutoSize = True
        Me.OdbcRadio.Location = New System.Drawing.Point(150, 46)
        Me.OdbcRadio.Name = "OdbcRadio"
        Me.OdbcRadio.Size = New System.Drawing.Size(110, 17)
        Me.OdbcRadio.TabIndex = 4
        Me.OdbcRadio.Text = "ODBC database"
        Me.OdbcRadio.UseVisualStyleBackColor = True
        '
        'OneFileChk
        '
        Me.OneFileChk.AutoSize = True
        Me.OneFileChk.Checked = True
        Me.OneFileChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OneFileChk.Location = New System.Drawing.Point(8, 72)
        Me.OneFileChk.Name = "OneFileChk"
        Me.OneFileChk.Size = New System.Drawing.Size(120, 17)
        Me.OneFileChk.TabIndex = 5
        Me.OneFileChk.Text = "One XML file"
        Me.OneFileChk.UseVisualStyleBackColor = True
        '
        'SchemaChk
        '
        Me.SchemaChk.AutoSize = True
        Me.SchemaChk.Checked = True
        Me.SchemaChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SchemaChk.Location = New System.Drawing.Point(150, 72)
        Me.SchemaChk.Name = "SchemaChk"
        Me.SchemaChk.Size = New System.Drawing.Size(150, 17)
        Me.SchemaChk.TabIndex = 6
        Me.SchemaChk.Text = "Schema inside the XML"
        Me.SchemaChk.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "DSN:"
        '
        'DSN_NAME
        '
        Me.DSN_NAME.Location = New System.Drawing.Point(110, 101)
        Me.DSN_NAME.Name = "DSN_NAME"
        Me.DSN_NAME.Size = New System.Drawing.Size(150, 20)
        Me.DSN_NAME.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "DSN login:"
        '
        'DSN_LOGIN
        '
        Me.DSN_LOGIN.Location = New System.Drawing.Point(110, 127)
        Me.DSN_LOGIN.Name = "DSN_LOGIN"
        Me.DSN_LOGIN.Size = New System.Drawing.Size(150, 20)
        Me.DSN_LOGIN.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "DSN password:"
        '
        'DSN_PWD
        '
        Me.DSN_PWD.Location = New System.Drawing.Point(110, 153)
        Me.DSN_PWD.Name = "DSN_PWD"
        Me.DSN_PWD.Size = New System.Drawing.Size(150, 20)
        Me.DSN_PWD.TabIndex = 12
        Me.DSN_PWD.UseSystemPasswordChar = True
        '
        'DeleteChk
        '
        Me.DeleteChk.AutoSize = True
        Me.DeleteChk.Location = New System.Drawing.Point(280, 103)
        Me.DeleteChk.Name = "DeleteChk"
        Me.DeleteChk.Size = New System.Drawing.Size(120, 17)
        Me.DeleteChk.TabIndex = 13
        Me.DeleteChk.Text = "Delete old records"
        Me.DeleteChk.UseVisualStyleBackColor = True
        '
        'CommitChk
        '
        Me.CommitChk.AutoSize = True
        Me.CommitChk.Checked = True
        Me.CommitChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CommitChk.Location = New System.Drawing.Point(280, 129)
        Me.CommitChk.Name = "CommitChk"
        Me.CommitChk.Size = New System.Drawing.Size(60, 17)
        Me.CommitChk.TabIndex = 14
        Me.CommitChk.Text = "Commit"
        Me.CommitChk.UseVisualStyleBackColor = True
        '
        'ExportBtn
        '
        Me.ExportBtn.Enabled = False
        Me.ExportBtn.Location = New System.Drawing.Point(370, 151)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(80, 23)
        Me.ExportBtn.TabIndex = 15
        Me.ExportBtn.Text = "Export"
        Me.ExportBtn.UseVisualStyleBackColor = True
        '
        'LicenceGroup
        '
        Me.LicenceGroup.Controls.Add(Me.Reg_Name)
        Me.LicenceGroup.Controls.Add(Me.Reg_Key)
        Me.LicenceGroup.Controls.Add(Me.Reg_Limit)
        Me.LicenceGroup.Controls.Add(Me.RegisterBtn)
        Me.LicenceGroup.Location = New System.Drawing.Point(324, 344)
        Me.LicenceGroup.Name = "LicenceGroup"
        Me.LicenceGroup.Size = New System.Drawing.Size(464, 88)
        Me.LicenceGroup.TabIndex = 3
        Me.LicenceGroup.TabStop = False
        Me.LicenceGroup.Text = "Licence"
        '
        'Reg_Name
        '
        Me.Reg_Name.AutoSize = True
        Me.Reg_Name.Location = New System.Drawing.Point(8, 20)
        Me.Reg_Name.Name = "Reg_Name"
        Me.Reg_Name.Size = New System.Drawing.Size(0, 13)
        Me.Reg_Name.TabIndex = 0
        '
        'Reg_Key
        '
        Me.Reg_Key.AutoSize = True
        Me.Reg_Key.Location = New System.Drawing.Point(8, 42)
        Me.Reg_Key.Name = "Reg_Key"
        Me.Reg_Key.Size = New System.Drawing.Size(0, 13)
        Me.Reg_Key.TabIndex = 1
        '
        'Reg_Limit
        '
        Me.Reg_Limit.AutoSize = True
        Me.Reg_Limit.Location = New System.Drawing.Point(8, 64)
        Me.Reg_Limit.Name = "Reg_Limit"
        Me.Reg_Limit.Size = New System.Drawing.Size(0, 13)
        Me.Reg_Limit.TabIndex = 2
        '
        'RegisterBtn
        '
        Me.RegisterBtn.Location = New System.Drawing.Point(370, 55)
        Me.RegisterBtn.Name = "RegisterBtn"
        Me.RegisterBtn.Size = New System.Drawing.Size(80, 23)
        Me.RegisterBtn.TabIndex = 3
        Me.RegisterBtn.Text = "Register"
        Me.RegisterBtn.UseVisualStyleBackColor = True
        '
        'LogAllChk
        '
        Me.LogAllChk.AutoSize = True
        Me.LogAllChk.Location = New System.Drawing.Point(12, 438)
        Me.LogAllChk.Name = "LogAllChk"
        Me.LogAllChk.Size = New System.Drawing.Size(100, 17)
        Me.LogAllChk.TabIndex = 4
        Me.LogAllChk.Text = "Log every line"
        Me.LogAllChk.UseVisualStyleBackColor = True
        '
        'NoLogChk
        '
        Me.NoLogChk.AutoSize = True
        Me.NoLogChk.Location = New System.Drawing.Point(140, 438)
        Me.NoLogChk.Name = "NoLogChk"
        Me.NoLogChk.Size = New System.Drawing.Size(80, 17)
        Me.NoLogChk.TabIndex = 5
        Me.NoLogChk.Text = "No log file"
        Me.NoLogChk.UseVisualStyleBackColor = True
        '
        'ProgressTask
        '
        Me.ProgressTask.Location = New System.Drawing.Point(324, 438)
        Me.ProgressTask.Name = "ProgressTask"
        Me.ProgressTask.Size = New System.Drawing.Size(464, 14)
        Me.ProgressTask.TabIndex = 6
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(324, 456)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(464, 14)
        Me.ProgressBar.TabIndex = 7
        '
        'Log
        '
        Me.Log.Location = New System.Drawing.Point(12, 476)
        Me.Log.Multiline = True
        Me.Log.Name = "Log"
        Me.Log.ReadOnly = True
        Me.Log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Log.Size = New System.Drawing.Size(776, 90)
        Me.Log.TabIndex = 8
        '
        'StatusTxt
        '
        Me.StatusTxt.Location = New System.Drawing.Point(12, 572)
        Me.StatusTxt.Name = "StatusTxt"
        Me.StatusTxt.Size = New System.Drawing.Size(776, 16)
        Me.StatusTxt.TabIndex = 9
        '
        'BOXIAna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 596)
        Me.Controls.Add(Me.StatusTxt)
        Me.Controls.Add(Me.Log)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.ProgressTask)
        Me.Controls.Add(Me.NoLogChk)
        Me.Controls.Add(Me.LogAllChk)
        Me.Controls.Add(Me.LicenceGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.CMSGroup)
        Me.Controls.Add(Me.TreeView)
        Me.Name = "BOXIAna"
        Me.Text = "Quick Audit XI"
        Me.CMSGroup.ResumeLayout(False)
        Me.CMSGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.LicenceGroup.ResumeLayout(False)
        Me.LicenceGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents CMSGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMSTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LoginTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PasswordTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FRSTxt As System.Windows.Forms.TextBox
    Friend WithEvents ConnectBtn As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OutputTxt As System.Windows.Forms.TextBox
    Friend WithEvents XmlRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CsvRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OdbcRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OneFileChk As System.Windows.Forms.CheckBox
    Friend WithEvents SchemaChk As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DSN_NAME As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DSN_LOGIN As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DSN_PWD As System.Windows.Forms.TextBox
    Friend WithEvents DeleteChk As System.Windows.Forms.CheckBox
    Friend WithEvents CommitChk As System.Windows.Forms.CheckBox
    Friend WithEvents ExportBtn As System.Windows.Forms.Button
    Friend WithEvents LicenceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Reg_Name As System.Windows.Forms.Label
    Friend WithEvents Reg_Key As System.Windows.Forms.Label
    Friend WithEvents Reg_Limit As System.Windows.Forms.Label
    Friend WithEvents RegisterBtn As System.Windows.Forms.Button
    Friend WithEvents LogAllChk As System.Windows.Forms.CheckBox
    Friend WithEvents NoLogChk As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressTask As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Log As System.Windows.Forms.TextBox
    Friend WithEvents StatusTxt As System.Windows.Forms.Label
End Class
