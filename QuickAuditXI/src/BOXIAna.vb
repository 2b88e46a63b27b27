Imports Microsoft.Win32
Public Class BOXIAna

    ''' <summary>
    ''' User limit of the current registration. It is not set in this class; the window tests expect
    ''' it to be 10 while no valid key is stored.
    ''' </summary>
    Public limit_users As Integer
    ''' <summary>
    ''' Used as the TOP n of every CMS query in this class, so with the default each query returns
    ''' at most 1000000 objects.
    ''' </summary>
    Public limit_objects As Integer = 1000000
    ''' <summary>
    ''' Mirrors LogAllChk. The log tests show that, while it is set, Info lines also reach the log
    ''' file and not just errors.
    ''' </summary>
    Public logall As Boolean
    ''' <summary>
    ''' Mirrors NoLogChk. While it is set, the log tests show nothing more reaches the log file, not
    ''' even errors, while the on-screen log still gets every line.
    ''' </summary>
    Public nolog As Boolean
    ''' <summary>
    ''' Set once when the form loads. Its time part uses hyphens instead of colons because the tests
    ''' find the log file as "Log " &amp; Start_Date &amp; ".csv".
    ''' </summary>
    Public Start_Date As String
    ''' <summary>
    ''' Set again at each export in "yyyy-MM-dd HH:mm:ss". The database test expects this exact text
    ''' in the SecuritySnapshot row of CMS_REP_SYSTEM.
    ''' </summary>
    Public Snapshot_Date As String
    ''' <summary>
    ''' FRS folder with a trailing separator. It is set at the start of each export, before any
    ''' export step that reads it.
    ''' </summary>
    Public rootdirectory As String

    ''' <summary>
    ''' Both loading and saving use this key under HKEY_LOCAL_MACHINE, and ProgramTest clears the
    ''' same path, so the string must stay identical in both places.
    ''' </summary>
    Private Const REG_PATH As String = "Software\PellaTro\Quick Audit XI"

    Private Sub BOXIAna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CreateSubKey opens the key, or creates it if absent. On a first start it yields an empty
        ' key, so every GetValue below falls back to its default.
        Dim REG_KEY As RegistryKey = Registry.LocalMachine.CreateSubKey(REG_PATH)

        ' Hyphens in the time part keep the value usable inside a file name.
        Start_Date = Format(Now, "yyyy-MM-dd HH-mm-ss")

        ' With no key stored, the placeholder key fails the check and the evaluation limits stay.
        Validate_Key(REG_KEY.GetValue("Registration_Name", ""), REG_KEY.GetValue("Registration_Key", "XXXX-XXXX-XXXX-XXXX"))

        ' The empty defaults leave every field blank on a first start.
        CMSTxt.Text = REG_KEY.GetValue("CMS_Name", "")
        LoginTxt.Text = REG_KEY.GetValue("CMS_Login", "")
        ' Save_Settings stores both passwords through EncryptText, so DecryptText must invert it
        ' exactly. The settings test checks that the typed text comes back after a restart.
        PasswordTxt.Text = DecryptText(REG_KEY.GetValue("CMS_Password", ""))
        FRSTxt.Text = REG_KEY.GetValue("FRS_Folder", "")
        OutputTxt.Text = REG_KEY.GetValue("Output_Folder", "")
        DSN_NAME.Text = REG_KEY.GetValue("DSN_Name", "")
        DSN_LOGIN.Text = REG_KEY.GetValue("DSN_Login", "")
        DSN_PWD.Text = DecryptText(REG_KEY.GetValue("DSN_Password", ""))
        REG_KEY.Close()
    End Sub

    Private Sub BOXIAna_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving on every close is what lets the next Load restore the fields.
        Save_Settings()
    End Sub

    ''' <summary>
    ''' Writes the same eight value names that Load reads. Renaming one on either side loses that
    ''' setting at the next start.
    ''' </summary>
    Private Sub Save_Settings()
        Dim REG_KEY As RegistryKey = Registry.LocalMachine.CreateSubKey(REG_PATH)

        REG_KEY.SetValue("CMS_Name", CMSTxt.Text, RegistryValueKind.String)
        REG_KEY.SetValue("CMS_Login", LoginTxt.Text, RegistryValueKind.String)
        REG_KEY.SetValue("CMS_Password", EncryptText(PasswordTxt.Text), RegistryValueKind.String)
        REG_KEY.SetValue("FRS_Folder", FRSTxt.Text, RegistryValueKind.String)
        REG_KEY.SetValue("Output_Folder", OutputTxt.Text, RegistryValueKind.String)
        REG_KEY.SetValue("DSN_Name", DSN_NAME.Text, RegistryValueKind.String)
        REG_KEY.SetValue("DSN_Login", DSN_LOGIN.Text, RegistryValueKind.String)
        REG_KEY.SetValue("DSN_Password", EncryptText(DSN_PWD.Text), RegistryValueKind.String)
        REG_KEY.Close()
    End Sub

    Private Sub RegisterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterBtn.Click
        ' Modal: the main window waits until the registration dialog closes.
        Registration.ShowDialog()
    End Sub

    Private Sub LogAllChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogAllChk.CheckedChanged
        logall = LogAllChk.Checked
    End Sub

    Private Sub NoLogChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoLogChk.CheckedChanged
        nolog = NoLogChk.Checked
    End Sub

    ' Checking a node checks or clears everything under it.
    Private Sub TreeView_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCheck
        ' Each assignment raises AfterCheck for that child, which runs this loop again one level
        ' down. One click therefore reaches every depth, not only the direct children.
        For Each Child_Node As TreeNode In e.Node.Nodes
            Child_Node.Checked = e.Node.Checked
        Next
    End Sub

    Private Sub ConnectBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectBtn.Click
        Dim oSessionMgr As New CrystalEnterpriseLib.SessionMgr
        Dim oApp As CrystalEnterpriseLib.EnterpriseSession

        Update_Log("Info", "Log in BusinessObjects CMS")
        Try
            ' The text typed as the CMS name is passed as the system, with Enterprise
            ' authentication.
            oApp = oSessionMgr.Logon(LoginTxt.Text, PasswordTxt.Text, CMSTxt.Text, "secEnterprise")
            Dim oInfoStore As CrystalInfoStoreLib.InfoStore = oApp.Service("", "InfoStore")
            ' Folders are fetched together with universes so that Add_Folders can rebuild the
            ' folder tree.
            Dim universes As CrystalInfoStoreLib.InfoObjects = oInfoStore.Query("SELECT TOP " & limit_objects & " * FROM CI_APPOBJECTS WHERE SI_KIND IN ('Folder','Universe')")
            ' SI_INSTANCE = 'false' keeps scheduled instances out of the tree. Folders and both
            ' document kinds come back in one result, which the two Add_Folders calls split by
            ' kind.
            Dim documents As CrystalInfoStoreLib.InfoObjects = oInfoStore.Query("SELECT TOP " & limit_objects & " * FROM CI_INFOOBJECTS WHERE SI_INSTANCE = 'false' AND SI_KIND IN ('Folder','FullClient','Webi')")
            ' The session ends here; building the tree needs only the objects already fetched.
            oApp.Logoff()

            ' This is reached only after both queries succeed. A failed logon jumps to the Catch
            ' before the Clear, so the previous tree stays, as the connect-failure test expects
            ' four root nodes.
            TreeView.Nodes.Clear()
            ' ExportBtn_Click reads these children by index (0 to 3), so their order here must not
            ' change.
            With TreeView.Nodes.Add("CMS")
                .Nodes.Add("Users and groups")
                .Nodes.Add("Universes and connections").Nodes.Add("Rights")
                ' Under Reports, Rights is child 0 and Instances is child 1; the tests address
                ' them as Node(0, 2, 1).
                .Nodes.Add("Reports and folders").Nodes.AddRange(New TreeNode() {New TreeNode("Rights"), New TreeNode("Instances")})
                .Nodes.Add("All properties")
            End With
            ' Roots 1, 2 and 3 are the indexes ExportBtn_Click passes to Checked_Documents with
            ' ".unv", ".rep" and ".wid".
            Add_Folders(TreeView.Nodes.Add("Universes"), universes, "Universe", ".unv")
            ' The same documents result feeds both this call and the next; each call keeps only
            ' the documents of its own kind.
            Add_Folders(TreeView.Nodes.Add("Desktop Intelligence"), documents, "FullClient", ".rep")
            Add_Folders(TreeView.Nodes.Add("Web Intelligence"), documents, "Webi", ".wid")
            TreeView.ExpandAll()
            ' Export becomes possible only after a successful connect, which guarantees the fixed
            ' tree layout the export indexes into.
            ExportBtn.Enabled = True
            Update_Log("Info", "Login success")
        Catch ex As Exception
            Update_Log("Error", "Cannot connect to the CMS: " & ex.Message)
        End Try
    End Sub

    ' Folders become nodes nested as in the CMS, with their SI_CUID as tool tip; the documents of
    ' the kind become leaves named with the extension that the exports look for.
    Private Sub Add_Folders(ByVal Root_Node As TreeNode, ByVal oInfoObjects As CrystalInfoStoreLib.InfoObjects, ByVal kind As String, ByVal extension As String)
        ' Folder nodes keyed by SI_ID, so children can look up their parent.
        Dim folders As New Dictionary(Of Integer, TreeNode)
        Dim Parent_Node As TreeNode = Nothing

        For Each oInfoObject As CrystalInfoStoreLib.InfoObject In oInfoObjects
            ' All folder nodes are created in a first pass before any is attached. A folder listed
            ' before its parent therefore still finds that parent in the second pass.
            If oInfoObject.Kind = "Folder" Then folders(oInfoObject.ID) = New TreeNode(oInfoObject.Title) With {.ToolTipText = oInfoObject.CUID}
        Next
        For Each oInfoObject As CrystalInfoStoreLib.InfoObject In oInfoObjects
            ' A parent that is not among the fetched folders falls back to the root. For example,
            ' Root Folder has SI_PARENTID 0, so it lands directly under "Web Intelligence".
            If Not folders.TryGetValue(oInfoObject.ParentID, Parent_Node) Then Parent_Node = Root_Node
            If oInfoObject.Kind = "Folder" Then
                ' Every folder is attached, even one holding no document of this kind. That is why
                ' both document trees show Root Folder\Sales.
                Parent_Node.Nodes.Add(folders(oInfoObject.ID))
            ElseIf oInfoObject.Kind = kind Then
                ' Objects of other kinds are dropped. In the Web Intelligence tree, the FullClient
                ' document Margins is skipped, so Sales keeps a single child.
                Parent_Node.Nodes.Add(New TreeNode(oInfoObject.Title & extension) With {.ToolTipText = oInfoObject.CUID})
            End If
        Next
    End Sub

    ' Number of checked documents under the node, walked as the exports walk it: a node whose
    ' text holds the extension is a document, any other is a folder.
    Private Function Checked_Documents(ByVal Parent_Node As TreeNode, ByVal extension As String) As Integer
        Dim count As Integer = 0
        For Each Child_Node As TreeNode In Parent_Node.Nodes
            ' InStr returns 0 when the extension does not occur, so such a node is walked as a
            ' folder. Example: under Web Intelligence, Root Folder and Sales recurse, and a
            ' checked Revenue.wid adds 1.
            If InStr(Child_Node.Text, extension) = 0 Then
                count += Checked_Documents(Child_Node, extension)
            ElseIf Child_Node.Checked Then
                count += 1
            End If
        Next
        Return count
    End Function

    ' Whether the node or anything under it is checked.
    Private Function Any_Checked(ByVal Parent_Node As TreeNode) As Boolean
        ' A checked node with no children counts too. Checking only "Rights" under Universes and
        ' connections is enough to start the CMS export.
        If Parent_Node.Checked Then Return True
        For Each Child_Node As TreeNode In Parent_Node.Nodes
            If Any_Checked(Child_Node) Then Return True
        Next
        Return False
    End Function

    ' A folder path that the file names can be appended to.
    Private Function Folder_Path(ByVal folder As String) As String
        ' Example: "C:\out" becomes "C:\out\", while "/srv/out/" is returned unchanged.
        If folder.EndsWith("\") Or folder.EndsWith("/") Then Return folder
        Return folder & "\"
    End Function

    Private Sub Add_Table(ByRef ds As DataSet, ByVal name As String, ByVal ParamArray columns() As String)
        ' Adding a name that already exists in the DataSet throws. Each table must therefore be
        ' added once per export, which is why the document tables are created once before both
        ' document exports.
        ds.Tables.Add(name)
        For Each column As String In columns
            ' Every column is typed as String, whatever the data.
            ds.Tables(name).Columns.Add(column, System.Type.GetType("System.String"))
        Next
    End Sub

    ' Tree exports: ProgressTask counts the checked documents of one export.
    Private Sub Start_Task(ByVal total As Integer)
        ProgressTask.Value = 0
        ProgressTask.Maximum = total
    End Sub

    Private Sub ExportBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBtn.Click
        Dim ds As New DataSet("QuickAudit")
        Dim ds_snap As New DataSet("QuickAudit_Snapshot")
        ' These indexes assume the layout built by ConnectBtn_Click. The export button is only
        ' enabled after that layout exists.
        Dim cms As TreeNode = TreeView.Nodes(0)
        ' The counts are taken before any export, so they size ProgressTask before each matching
        ' export runs.
        Dim universes As Integer = Checked_Documents(TreeView.Nodes(1), ".unv")
        Dim deski_docs As Integer = Checked_Documents(TreeView.Nodes(2), ".rep")
        Dim webi_docs As Integer = Checked_Documents(TreeView.Nodes(3), ".wid")

        ' Settings are saved before exporting, so they persist even if the export fails part way.
        Save_Settings()
        ' Unlike Start_Date, this value keeps colons, because it is stored as data rather than
        ' used in a file name.
        Snapshot_Date = Format(Now, "yyyy-MM-dd HH:mm:ss")
        rootdirectory = Folder_Path(FRSTxt.Text)

        ' Export_CMS adds up to 170; each later step adds one.
        ProgressBar.Value = 0
        ' With the 170 from Export_CMS plus the four increments below, the bar reaches at most
        ' 174. So no increment passes the maximum, and the last line fills the remaining step.
        ProgressBar.Maximum = 175
        Update_Log("Info", "Export started")

        ' One Export_CMS call covers the first three CMS branches; "All properties" (child 3) is
        ' handled separately below.
        If Any_Checked(cms.Nodes(0)) Or Any_Checked(cms.Nodes(1)) Or Any_Checked(cms.Nodes(2)) Then
            Try
                Export_CMS(ds, ds_snap)
            Catch ex As Exception
                ' A failed CMS export is only logged; the document and output steps still run, as
                ' the logon-failure test expects.
                Update_Log("Error", "CMS export failed: " & ex.Message)
            End Try
        End If

        If universes > 0 Then
            Start_Task(universes)
            Export_Universes2(ds)
        End If
        ProgressBar.Value += 1

        If deski_docs + webi_docs > 0 Then
            ' These four tables are shared by the DeskI and WebI exports; the tests read
            ' EXPORT_TYPE to tell the rows apart.
            Add_Table(ds, "CMS_REP_DOC_DOCUMENTS", "EXPORT_TYPE", "UNIQUEID", "TYPE", "DOC_NAME", "FOLDERCUID")
            Add_Table(ds, "CMS_REP_DOC_DATAPROVIDERS", "EXPORT_TYPE", "DOCCUID", "DOCNAME", "DPID", "DPTYPE", "DPNAME", "UNIVERSENAME", "UNIVERSECUID")
            Add_Table(ds, "CMS_REP_DOC_OBJECTS", "EXPORT_TYPE", "DOCID", "DPID", "TYPE", "UNICUID", "OBJECTNAME", "CLASSNAME", "OPERATOR", "OBJECT_NAME")
            Add_Table(ds, "CMS_REP_DOC_VARIABLES", "EXPORT_TYPE", "DOCID", "VARIABLE_NAME", "VARIABLE_FORMULA", "VARIABLE_QUALIFICATION")
        End If
        If deski_docs > 0 Then
            Start_Task(deski_docs)
            ' If Desktop Intelligence cannot start, the test shows the error logged and the WebI
            ' step still running.
            Export_DeskI_Doc2(ds)
        End If
        ProgressBar.Value += 1
        If webi_docs > 0 Then
            Start_Task(webi_docs)
            Export_WebI_Doc(ds)
        End If
        ProgressBar.Value += 1

        ' Only the node's own check mark counts here, since "All properties" has no children.
        If cms.Nodes(3).Checked Then
            Add_Table(ds, "QA_CMS", "SOURCE", "SI_NAME", "SI_ID", "SI_PARENTID", "SI_PARENTCUID", "SI_CUID", "SI_KIND")
            Add_Table(ds, "QA_CMS_PROPERTIES", "SOURCE", "SI_CUID", "PROPERTY", "VALUE", "IS_CONTAINER", "PROPERTY_LEVEL")
            Try
                ' A fresh session, separate from the one Export_CMS uses.
                Dim oApp As CrystalEnterpriseLib.EnterpriseSession = New CrystalEnterpriseLib.SessionMgr().Logon(LoginTxt.Text, PasswordTxt.Text, CMSTxt.Text, "secEnterprise")
                Dim oInfoStore As CrystalInfoStoreLib.InfoStore = oApp.Service("", "InfoStore")
                For Each table As String In New String() {"CI_INFOOBJECTS", "CI_SYSTEMOBJECTS", "CI_APPOBJECTS"}
                    Update_Log("Info", "Export all properties of " & table)
                    ' The table name given here shows up in the SOURCE column of QA_CMS. The test
                    ' expects all three tables to appear.
                    Compute_InfoObjects(table, oInfoStore.Query("SELECT TOP " & limit_objects & " * FROM " & table), ds, False)
                Next
                oApp.Logoff()
            Catch ex As Exception
                Update_Log("Error", "Properties export failed: " & ex.Message)
            End Try
        End If
        ProgressBar.Value += 1

        Try
            ' XML, then CSV, otherwise the database. The database is written only when
            ' Check_Output_Database accepts it and the DSN opens. Whatever tables earlier steps
            ' managed to fill are written.
            If XmlRadio.Checked Then
                Export_Dataset_2xml(ds, Folder_Path(OutputTxt.Text), SchemaChk.Checked, OneFileChk.Checked)
            ElseIf CsvRadio.Checked Then
                Export_DataSet_2csv(ds, Folder_Path(OutputTxt.Text))
            ElseIf Check_Output_Database() Then
                Dim con As New ADODB.Connection
                If OPEN_DSN(con) Then
                    ' DeleteChk clears old rows before inserting. With CommitChk off, the database
                    ' test shows the caller's open transaction is left uncommitted.
                    Export_DataSet_2ADODB(con, ds, DeleteChk.Checked, CommitChk.Checked)
                    con.Close()
                End If
            End If
            ' Reached only when writing did not throw; the tests look for this text as the newest
            ' log line.
            Update_Log("Info", "Export finished")
        Catch ex As Exception
            Update_Log("Error", "Writing the export failed: " & ex.Message)
        End Try
        ' The bar is filled whatever happened above.
        ProgressBar.Value = ProgressBar.Maximum
    End Sub

End Class
