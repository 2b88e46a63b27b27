Imports Microsoft.Win32
Imports Quick_Audit_XI

''' <summary>
''' Checks the window's start state, registration, saved settings, the CMS tree and the log file,
''' each on the clean key set up by ProgramTest.
''' </summary>
Public Class WindowTests
    Inherits ProgramTest

    <Fact>
    Public Sub Window_opens_in_the_evaluation_state()
        Open()

        ' Load sets Start_Date, and the log file name depends on it.
        Assert.NotEmpty(Window.Start_Date)
        Assert.Equal("Not registred", Window.Reg_Name.Text)
        Assert.Equal("10 users", Window.Reg_Limit.Text)
        ' With no stored key, the evaluation limit of 10 users applies.
        Assert.Equal(10, Window.limit_users)
    End Sub

    <Fact>
    Public Sub A_stored_wrong_key_is_refused_and_the_limits_stay()
        ' The key is written before Open so that Load reads it.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(REG_PATH)
            key.SetValue("Registration_Name", "Jane Doe")
            key.SetValue("Registration_Key", "ABCD-EFGH-IJKL-MNOP")
        End Using
        Open()

        ' The same name and key are also refused when checked directly.
        Assert.False(Module1.Validate_Key("Jane Doe", "ABCD-EFGH-IJKL-MNOP"))
        Assert.Equal("Not registred", Window.Reg_Name.Text)
        ' The field shows the placeholder key, not the refused one.
        Assert.Equal("XXXX-XXXX-XXXX-XXXX", Window.Reg_Key.Text)
        Assert.Equal(10, Window.limit_users)
    End Sub

    <Fact>
    Public Sub Registration_shows_the_licence_and_allows_OK_only_after_Agree()
        Open()
        ' Show rather than ShowDialog keeps the test running while the dialog is open.
        Dim dialog As Registration = Quick_Audit_XI.My.MyProject.Forms.Registration
        dialog.Show()
        Try
            Assert.StartsWith("END-USER LICENSE AGREEMENT", dialog.REG_RULES.Text)
            ' OK stays disabled until the first radio button is chosen, and is disabled again by
            ' the second.
            Assert.False(dialog.REG_OK.Enabled)
            dialog.RB1.Checked = True
            Assert.True(dialog.REG_OK.Enabled)
            dialog.RB2.Checked = True
            Assert.False(dialog.REG_OK.Enabled)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the dialog open for later
            ' tests.
            dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Settings_written_at_close_come_back_at_the_next_start()
        Open()
        Window.CMSTxt.Text = "cms.example:6400"
        Window.LoginTxt.Text = "Administrator"
        Window.PasswordTxt.Text = "cms-secret"
        Window.FRSTxt.Text = "/srv/frs/"
        Window.OutputTxt.Text = "/srv/out/"
        Window.DSN_NAME.Text = "Audit"
        Window.DSN_LOGIN.Text = "auditor"
        Window.DSN_PWD.Text = "dsn-secret"
        ' Close raises FormClosing, which saves every field to the key.
        Window.Close()

        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(REG_PATH)
            ' The passwords must not be stored as typed.
            Assert.NotEqual("cms-secret", key.GetValue("CMS_Password"))
            Assert.NotEqual("dsn-secret", key.GetValue("DSN_Password"))
        End Using
        ' A new default form is built here, and its Load reads the saved values back.
        Open()
        Assert.Equal({"cms.example:6400", "Administrator", "cms-secret", "/srv/frs/", "/srv/out/", "Audit", "auditor", "dsn-secret"},
                     {Window.CMSTxt.Text, Window.LoginTxt.Text, Window.PasswordTxt.Text, Window.FRSTxt.Text, Window.OutputTxt.Text, Window.DSN_NAME.Text, Window.DSN_LOGIN.Text, Window.DSN_PWD.Text})
    End Sub

    <Fact>
    Public Sub Connect_fills_the_tree_with_the_CMS_folders_and_documents()
        Connect()

        Assert.Equal({"CMS", "Universes", "Desktop Intelligence", "Web Intelligence"}, Window.TreeView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"Users and groups", "Universes and connections", "Reports and folders", "All properties"}, Node(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("Rights", Node(0, 1, 0).Text)
        Assert.Equal("Instances", Node(0, 2, 1).Text)
        Assert.Equal({"Universes", "F95"}, {Node(1, 0).Text, Node(1, 0).ToolTipText})
        Assert.Equal({"Retail", "F96"}, {Node(1, 0, 0).Text, Node(1, 0, 0).ToolTipText})
        Assert.Equal({"eFashion.unv", "UNV400"}, {Node(1, 0, 0, 0).Text, Node(1, 0, 0, 0).ToolTipText})
        Assert.Equal({"Margins.rep", "D201"}, {Node(2, 0, 0, 0).Text, Node(2, 0, 0, 0).ToolTipText})
        Assert.Equal("Web Intelligence\Root Folder\Sales\Revenue.wid", Node(3, 0, 0, 0).FullPath)
        ' Sales holds only Revenue.wid: Margins is not Web Intelligence, and the instance I300 is
        ' not fetched.
        Assert.Equal(1, Node(3, 0, 0).Nodes.Count)
    End Sub

    <Fact>
    Public Sub Connect_to_a_CMS_that_cannot_be_read_logs_an_error_and_leaves_the_tree()
        Connect()
        Window.CMSTxt.Text = Path.Combine(Folder, "missing.xml")
        ' The second connect fails at logon, before the tree is cleared.
        Window.ConnectBtn.PerformClick()

        ' The four root nodes of the first connect remain.
        Assert.Equal(4, Window.TreeView.Nodes.Count)
        Assert.Contains("Cannot connect to the CMS", Window.Log.Text)
        Assert.Contains(",Error,Cannot connect to the CMS", File.ReadAllText(LogFile))
    End Sub

    <Fact>
    Public Sub The_log_file_takes_errors_always_other_lines_with_logall_and_nothing_with_nolog()
        Open()
        Module1.Update_Log("Info", "info line")
        Module1.Update_Log("Error", "error line")
        Window.LogAllChk.Checked = True
        ' LogAllChk is now on, so this Info line reaches the file.
        Module1.Update_Log("Info", "logged info line")
        Window.NoLogChk.Checked = True
        ' NoLogChk keeps even this error out of the file, though it still reaches the on-screen
        ' log.
        Module1.Update_Log("Error", "unlogged error line")

        Dim lines As String() = File.ReadAllLines(LogFile)
        ' Each file line begins with a field and a comma before the type, so the text after the
        ' first comma is compared.
        Assert.Equal({"Error,error line", "Info,logged info line"}, lines.Select(Function(l) l.Substring(l.IndexOf(",") + 1)))
        ' The on-screen log lists the newest line first.
        Assert.Equal({"unlogged error line", "logged info line", "error line", "info line"}, Window.Log.Lines.Take(4))
    End Sub
End Class
