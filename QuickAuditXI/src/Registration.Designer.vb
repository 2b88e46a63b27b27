<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registration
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
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.KEY1 = New System.Windows.Forms.TextBox
        Me.KEY2 = New System.Windows.Forms.TextBox
        Me.KEY3 = New System.Windows.Forms.TextBox
        Me.KEY4 = New System.Windows.Forms.TextBox
        Me.REG_CANCEL = New System.Windows.Forms.Button
        Me.REG_OK = New System.Windows.Forms.Button
        Me.REG_NAME = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.REG_RULES = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(3, 277)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(53, 17)
        Me.RB1.TabIndex = 7
        Me.RB1.TabStop = True
        Me.RB1.Text = "Agree"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.Location = New System.Drawing.Point(3, 291)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(90, 17)
        Me.RB2.TabIndex = 8
        Me.RB2.TabStop = True
        Me.RB2.Text = "Do Not Agree"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'KEY1
        '
        Me.KEY1.Location = New System.Drawing.Point(94, 340)
        Me.KEY1.MaxLength = 4
        Me.KEY1.Name = "KEY1"
        Me.KEY1.Size = New System.Drawing.Size(40, 20)
        Me.KEY1.TabIndex = 3
        '
        'KEY2
        '
        Me.KEY2.Location = New System.Drawing.Point(140, 340)
        Me.KEY2.MaxLength = 4
        Me.KEY2.Name = "KEY2"
        Me.KEY2.Size = New System.Drawing.Size(40, 20)
        Me.KEY2.TabIndex = 4
        '
        'KEY3
        '
        Me.KEY3.Location = New System.Drawing.Point(186, 340)
        Me.KEY3.MaxLength = 4
        Me.KEY3.Name = "KEY3"
        Me.KEY3.Size = New System.Drawing.Size(40, 20)
        Me.KEY3.TabIndex = 5
        '
        'KEY4
        '
        Me.KEY4.Location = New System.Drawing.Point(232, 340)
        Me.KEY4.MaxLength = 4
        Me.KEY4.Name = "KEY4"
        Me.KEY4.Size = New System.Drawing.Size(40, 20)
        Me.KEY4.TabIndex = 6
        '
        'REG_CANCEL
        '
        Me.REG_CANCEL.Location = New System.Drawing.Point(105, 366)
        Me.REG_CANCEL.Name = "REG_CANCEL"
        Me.REG_CANCEL.Size = New System.Drawing.Size(75, 23)
        Me.REG_CANCEL.TabIndex = 10
        Me.REG_CANCEL.Text = "Cancel"
        Me.REG_CANCEL.UseVisualStyleBackColor = True
        '
        'REG_OK
        '
        Me.REG_OK.Location = New System.Drawing.Point(203, 366)
        Me.REG_OK.Name = "REG_OK"
        Me.REG_OK.Size = New System.Drawing.Size(75, 23)
        Me.REG_OK.TabIndex = 9
        Me.REG_OK.Text = "OK"
        Me.REG_OK.UseVisualStyleBackColor = True
        '
        'REG_NAME
        '
        Me.REG_NAME.Location = New System.Drawing.Point(94, 314)
        Me.REG_NAME.Name = "REG_NAME"
        Me.REG_NAME.Size = New System.Drawing.Size(178, 20)
        Me.REG_NAME.TabIndex = 2
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(0, 317)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(93, 13)
        Me.label8.TabIndex = 10
        Me.label8.Text = "Name / Company:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 343)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Key:"
        '
        'REG_RULES
        '
        Me.REG_RULES.AcceptsTab = True
        Me.REG_RULES.Dock = System.Windows.Forms.DockStyle.Top
        Me.REG_RULES.Location = New System.Drawing.Point(0, 0)
        Me.REG_RULES.Name = "REG_RULES"
        Me.REG_RULES.ReadOnly = True
        Me.REG_RULES.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.REG_RULES.Size = New System.Drawing.Size(399, 271)
        Me.REG_RULES.TabIndex = 12
        Me.REG_RULES.Text = "END-USER LICENSE AGREEMENT (EULA) FOR REGISTRY CLEANER ™ SOFTWARE PRODUCT DISTRIB" & _
            "UTED BY SAMPLE-VENDOR.EXAMPLE, INC."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(200, 279)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Need a trial key?"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 293)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(187, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.trial-keys.example/trial.html"
        '
        'Registration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 400)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.REG_RULES)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.REG_NAME)
        Me.Controls.Add(Me.REG_OK)
        Me.Controls.Add(Me.REG_CANCEL)
        Me.Controls.Add(Me.KEY4)
        Me.Controls.Add(Me.KEY3)
        Me.Controls.Add(Me.KEY2)
        Me.Controls.Add(Me.KEY1)
        Me.Controls.Add(Me.RB2)
        Me.Controls.Add(Me.RB1)
        Me.Name = "Registration"
        Me.Text = "Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents KEY1 As System.Windows.Forms.TextBox
    Friend WithEvents KEY2 As System.Windows.Forms.TextBox
    Friend WithEvents KEY3 As System.Windows.Forms.TextBox
    Friend WithEvents KEY4 As System.Windows.Forms.TextBox
    Friend WithEvents REG_CANCEL As System.Windows.Forms.Button
    Friend WithEvents REG_OK As System.Windows.Forms.Button
    Friend WithEvents REG_NAME As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents REG_RULES As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
