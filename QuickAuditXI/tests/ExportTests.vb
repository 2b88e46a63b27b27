Imports System.Data.Odbc
Imports Quick_Audit_XI

''' <summary>
''' Each test drives the program's default main window through ProgramTest, usually against the
''' Sample repository, and reads back what the export writes.
''' </summary>
Public Class ExportTests
    Inherits ProgramTest

    ''' <summary>
    ''' Adding eight users to the Sample and checking the first three CMS branches exercises actors,
    ''' aliases, links, objects, rights and instances in one export.
    ''' </summary>
    <Fact>
    Public Sub CMS_security_exports_actors_links_objects_rights_and_instances()
        ' Eight more users, so that the evaluation limit of 10 cuts the query after the first two.
        Connect(Sample.Replace("</CI_SYSTEMOBJECTS>", String.Concat(Enumerable.Range(20, 8).Select(Function(i) "<InfoObject SI_ID='" & i & "' SI_NAME='User " & i & "' SI_KIND='User' SI_PROGID='CrystalEnterprise.USER' SI_CREATION_TIME='t' SI_UPDATE_TS='t' SI_CHANGEPASSWORD='f' SI_FORCE_PASSWORD_CHANGE='f' SI_PASSWORDEXPIRE='f' SI_NAMEDUSER='f'><SI_ALIASES SI_TOTAL='0'/></InfoObject>")) & "</CI_SYSTEMOBJECTS>"))
        ' Through TreeView_AfterCheck, each of these checks also checks that branch's Rights or
        ' Instances children.
        Node(0, 0).Checked = True
        Node(0, 1).Checked = True
        Node(0, 2).Checked = True

        Dim ds As DataSet = Export()

        ' Only the first seven names are compared: the five Sample actors in query order, then the
        ' first two added users.
        Assert.Equal({"Administrator", "Everyone", "Tom ""T"" Jones", "Admins", "Guest", "User 20", "User 21"}, Values(ds.Tables("CMS_REP_SEC_ACTORS"), "SI_NAME").Take(7))
        ' Ten rows in total; the added users beyond these are not exported.
        Assert.Equal(10, ds.Tables("CMS_REP_SEC_ACTORS").Rows.Count)
        ' Both aliases of the first user appear, the disabled one included.
        Assert.Equal({"secEnterprise:Administrator", "secLDAP:admin"}, Values(ds.Tables("CMS_REP_SEC_ALIASES"), "SI_NAME"))
        ' Links read "type from>to": users 12 and 14 in group 1, group 2 inside group 1, user 12
        ' in group 2, the Webi document 200 using universe 400, and universe 400 using connection
        ' 401.
        Assert.Equal({"Member 12>1", "Member 14>1", "Sub Group 2>1", "Member 12>2", "Uni_DP 200>400", "Uni_Connection 400>401"},
                     ds.Tables("CMS_REP_SEC_LINKS").Rows.Cast(Of DataRow).Select(Function(r) r("LINK_TYPE") & " " & r("ID_FROM") & ">" & r("ID_TO")))
        ' Single also proves the Sales folder is exported exactly once.
        Dim sales As DataRow = ds.Tables("CMS_REP_SEC_OBJECTS").Select("SI_CUID = 'F100'").Single()
        ' SI_ATTR1 holds the folder path built from SI_PATH, "Root Folder/", and the parent CUID
        ' comes from SI_PARENT_CUID.
        Assert.Equal({"Infoview", "Root Folder/", "Full Path", "F23"}, {sales("OBJ_TYPE"), sales("SI_ATTR1"), sales("SI_ATTR1_DESC"), sales("SI_PARENT_CUID")})
        Assert.Equal("Application", ds.Tables("CMS_REP_SEC_OBJECTS").Select("SI_CUID = 'UNV400'").Single()("OBJ_TYPE"))
        ' Roles lose their "ceRole" prefix, so ceRoleFullControl becomes "Full Control", and
        ' Inherited becomes True or False.
        Assert.Equal({"F23 Everyone View False", "F100 Admins Full Control True"},
                     ds.Tables("CMS_REP_SEC_RIGHTS").Rows.Cast(Of DataRow).Select(Function(r) r("OBJECT_CUID") & " " & r("ACTOR_NAME") & " " & r("ROLE") & " " & r("INHERITED")))
        ' The only instance is I300. Its status ceStatusFailure is exported as "Failure", together
        ' with its error text and destination.
        Dim instance As DataRow = ds.Tables("CMS_REP_SEC_INSTANCES").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"I300", "Failure", "no data", "Inbox"}, {instance("SI_CUID"), instance("SI_STATUS"), instance("SI_ERROR"), instance("SI_DESTINATION")})
        ' No "failed" anywhere in the log means no export step fell into its Catch.
        Assert.DoesNotContain("failed", Window.Log.Text)
    End Sub

    <Fact>
    Public Sub Universes_export_classes_with_their_path_and_alias_tables_with_their_original()
        Connect()
        Node(1).Checked = True
        Dim ds As New DataSet

        ' Called directly, without ExportBtn_Click, so only the universe tables exist in the
        ' DataSet.
        Module1.Export_Universes2(ds)

        Assert.Equal({"UNV400", "F96", "eFashion retail"}, {ds.Tables("CMS_REP_UNI_UNIVERSES").Rows(0)("UNIQUEID"), ds.Tables("CMS_REP_UNI_UNIVERSES").Rows(0)("FOLDERCUID"), ds.Tables("CMS_REP_UNI_UNIVERSES").Rows(0)("LONGNAME")})
        ' The top class has an empty path, and the sub-class Details records its parent as
        ' "\Store".
        Assert.Equal({"Store:", "Details:\Store"}, ds.Tables("CMS_REP_UNI_CLASSES").Rows.Cast(Of DataRow).Select(Function(r) r("CLASSNAME") & ":" & r("CLASSPATH")))
        ' The plain table reports its own name, and the alias Outlet_City reports its Original, so
        ' both rows read Outlet.
        Assert.Equal({"Outlet", "Outlet"}, Values(ds.Tables("CMS_REP_UNI_TABLES"), "ORIGINAL_TABLE_NAME"))
        ' A PredefinedCondition is exported as an object of type Condition, next to the two
        ' ordinary objects.
        Assert.Equal({"City Object", "Big Condition", "Size Object"}, ds.Tables("CMS_REP_UNI_OBJECTS").Rows.Cast(Of DataRow).Select(Function(r) r("OBJECT_NAME") & " " & r("OBJECTTYPE")))
        Assert.Equal({"1", "2"}, {ds.Tables("CMS_REP_UNI_JOINS").Rows(0)("FIRST_TABLE_ID"), ds.Tables("CMS_REP_UNI_JOINS").Rows(0)("SECOND_TABLE_ID")})
        ' LimitExecutionTime='true' is stored as the text "True".
        Assert.Equal("True", ds.Tables("CMS_REP_UNI_PARAMETERS").Rows(0)("LIMIT_TIME"))
        ' One universe exported, so ProgressTask advanced exactly one step.
        Assert.Equal(1, Window.ProgressTask.Value)
    End Sub

    <Fact>
    Public Sub Web_Intelligence_export_reads_each_object_name_once_from_the_document_file()
        Connect()
        Node(3).Checked = True

        ' Connect wrote r200.wid holding City twice and Revenue once, at the folder given by the
        ' document's SI_PATH.
        Dim ds As DataSet = Export()

        ' The document name carries the ".wid" extension, and the folder CUID is the Sales
        ' folder's.
        Assert.Equal({"WebI", "W200", "Revenue.wid", "F100"}, {ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows(0)("EXPORT_TYPE"), ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows(0)("UNIQUEID"), ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows(0)("DOC_NAME"), ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows(0)("FOLDERCUID")})
        Assert.Equal({"eFashion", "UNV400"}, {ds.Tables("CMS_REP_DOC_DATAPROVIDERS").Rows(0)("UNIVERSENAME"), ds.Tables("CMS_REP_DOC_DATAPROVIDERS").Rows(0)("UNIVERSECUID")})
        ' City appears once despite occurring twice in the file.
        Assert.Equal({"City", "Revenue"}, Values(ds.Tables("CMS_REP_DOC_OBJECTS"), "OBJECTNAME"))
    End Sub

    <Fact>
    Public Sub Desktop_Intelligence_that_cannot_start_is_logged_and_the_export_goes_on()
        Connect()
        ' Checking both roots runs both document exports into the shared tables.
        Node(2).Checked = True
        Node(3).Checked = True

        Dim ds As DataSet = Export()

        Assert.Contains(",Error,DeskI cannot start or connect to the CMS", File.ReadAllText(LogFile))
        ' The DeskI failure leaves no DeskI rows, while the WebI row is still written.
        Assert.Equal({"WebI"}, Values(ds.Tables("CMS_REP_DOC_DOCUMENTS"), "EXPORT_TYPE"))
        ' The on-screen log puts the newest line first, so the export reached its end.
        Assert.StartsWith("Export finished", Window.Log.Text)
    End Sub

    <Fact>
    Public Sub All_properties_are_exported_with_containers_expanded_one_level()
        Connect()
        Node(0, 3).Checked = True

        Dim ds As DataSet = Export()

        ' Sample holds 5 system objects, 5 info objects and 4 app objects, so 5 + 5 + 4 = 14 rows.
        Assert.Equal(14, ds.Tables("QA_CMS").Rows.Count)
        Assert.Equal({"CI_INFOOBJECTS", "CI_SYSTEMOBJECTS", "CI_APPOBJECTS"}, Values(ds.Tables("QA_CMS"), "SOURCE").Distinct())
        Dim admin As DataRow() = ds.Tables("QA_CMS_PROPERTIES").Select("SI_CUID = 'U12'")
        ' A container such as SI_ALIASES gets VALUE "Container" at level 1. Its entries carry the
        ' container's name as PROPERTY_LEVEL, and the entries _1 and _2 are themselves containers
        ' whose contents are not listed.
        Assert.Equal({"SI_TOTAL 2 SI_ALIASES", "1 Container SI_ALIASES", "2 Container SI_ALIASES", "SI_ALIASES Container 1"},
                     admin.Where(Function(r) r("PROPERTY_LEVEL") <> "1" Or r("PROPERTY") = "SI_ALIASES").Select(Function(r) r("PROPERTY") & " " & r("VALUE") & " " & r("PROPERTY_LEVEL")))
        Assert.Equal("Administrator", admin.Single(Function(r) r("PROPERTY") = "SI_NAME")("VALUE"))
    End Sub

    <Fact>
    Public Sub An_export_whose_logon_fails_is_logged_not_thrown()
        Connect()
        Node(0, 0).Checked = True
        ' A repository path that does not exist makes the export's own logon throw.
        Window.CMSTxt.Text = Path.Combine(Folder, "missing.xml")

        Window.ExportBtn.PerformClick()

        Assert.Contains(",Error,CMS export failed", File.ReadAllText(LogFile))
        Assert.StartsWith("Export finished", Window.Log.Text)
    End Sub

    <Fact>
    Public Sub XML_is_written_in_one_file_or_one_per_table_with_the_schema_inside_or_apart()
        Dim ds As New DataSet("QuickAudit")
        ds.Tables.Add("A").Columns.Add("X")
        ds.Tables.Add("B").Columns.Add("Y")
        ds.Tables("A").Rows.Add("1")
        Open()
        ' A trailing "/" is given because the export appends its file names to the path directly.
        Dim path As String = Folder & "/"

        ' One file, with the schema inside, so ReadXml alone rebuilds table A.
        Module1.Export_Dataset_2xml(ds, path, True, True)
        ' One file per table and the schema in its own file. Table B has no rows but still gets a
        ' file.
        Module1.Export_Dataset_2xml(ds, path, False, False)

        Dim back As New DataSet
        back.ReadXml(path & "QuickAudit_Export.xml")
        Assert.Equal("1", back.Tables("A").Rows(0)("X"))
        Assert.DoesNotContain("schema", File.ReadAllText(path & "QuickAudit_Export_A.xml"))
        Assert.True(File.Exists(path & "QuickAudit_Export_B.xml"))
        Dim apart As New DataSet
        apart.ReadXmlSchema(path & "QuickAudit_Export_Schema.xml")
        ' The separate schema describes both tables.
        Assert.Equal(2, apart.Tables.Count)
    End Sub

    <Fact>
    Public Sub CSV_doubles_quotes_and_flattens_line_breaks()
        Dim ds As New DataSet
        ds.Tables.Add("NAMES").Columns.Add("NAME")
        ds.Tables("NAMES").Columns.Add("NOTE")
        ds.Tables("NAMES").Rows.Add("Tom ""T"" Jones", "first" & vbCrLf & "second")
        ds.Tables("NAMES").Rows.Add("Zoë Gäst", "")
        Open()

        Module1.Export_DataSet_2csv(ds, Folder & "/")

        ' Each field is quoted, inner quotes are doubled, the CR LF pair becomes two spaces and an
        ' empty value becomes "". ReadAllLines must read the non-ASCII name back unchanged.
        Assert.Equal({"""NAME"",""NOTE""", """Tom """"T"""" Jones"",""first  second""", """Zoë Gäst"","""""}, File.ReadAllLines(Path.Combine(Folder, "QuickAudit_NAMES_Export.csv")))
    End Sub

    ''' <summary>Needs the DSN QuickAuditTest on a database loaded with the schema: .ci/run makes it.</summary>
    <Fact>
    Public Sub ODBC_target_gets_the_rows_the_snapshot_dates_and_loses_old_rows_on_request()
        ' The DSN, login and password here must match the database prepared beforehand.
        Const target As String = "DSN=QuickAuditTest;UID=quickaudit;PWD=quickaudit"
        Using db As New OdbcConnection(target)
            db.Open()
            Dim sql As Func(Of String, Object) = Function(text) New OdbcCommand(text, db).ExecuteScalar()
            ' The tables start with exactly one old actor and an empty snapshot date.
            sql("DELETE FROM CMS_REP_SEC_ACTORS")
            sql("INSERT INTO CMS_REP_SEC_ACTORS (SI_NAME) VALUES ('old actor')")
            sql("UPDATE CMS_REP_SYSTEM SET Value_Str = '' WHERE Variable_Str = 'SecuritySnapshot'")
            Connect()
            Window.DSN_NAME.Text = "QuickAuditTest"
            Window.DSN_LOGIN.Text = "quickaudit"
            Window.DSN_PWD.Text = "quickaudit"
            Window.OdbcRadio.Checked = True
            Node(0, 0).Checked = True

            Window.DeleteChk.Checked = False
            Window.ExportBtn.PerformClick()
            ' Without DeleteChk the old row stays: 1 + 5 exported actors = 6.
            Assert.Equal(6L, CLng(sql("SELECT COUNT(*) FROM CMS_REP_SEC_ACTORS")))
            Window.DeleteChk.Checked = True
            Window.ExportBtn.PerformClick()

            ' With DeleteChk, all earlier rows go before the insert, so only the 5 actors of this
            ' export remain.
            Assert.Equal(5L, CLng(sql("SELECT COUNT(*) FROM CMS_REP_SEC_ACTORS")))
            Assert.Equal("Tom ""T"" Jones", sql("SELECT SI_NAME FROM CMS_REP_SEC_ACTORS WHERE SI_ID = '14'"))
            ' The export records the window's Snapshot_Date in CMS_REP_SYSTEM.
            Assert.Equal(Window.Snapshot_Date, sql("SELECT Value_Str FROM CMS_REP_SYSTEM WHERE Variable_Str = 'SecuritySnapshot'"))

            ' Without Commit chosen, the export leaves the caller's transaction open.
            Dim con As New ADODB.Connection With {.ConnectionString = target}
            Dim ds As New DataSet
            ds.Tables.Add("CMS_REP_SEC_ACTORS").Columns.Add("SI_NAME")
            ds.Tables(0).Rows.Add("new actor")
            con.Open()
            ' BEGIN opens the transaction that the export, run with Commit off, must leave for
            ' this ROLLBACK to undo.
            con.Execute("BEGIN")
            Module1.Export_DataSet_2ADODB(con, ds, True, False)
            con.Execute("ROLLBACK")
            con.Close()
            Assert.Equal(5L, CLng(sql("SELECT COUNT(*) FROM CMS_REP_SEC_ACTORS")))

            ' A version of 0.9 must be refused. The Finally puts 1.0 back even when the assertion
            ' fails, so later runs find a valid database.
            sql("UPDATE CMS_REP_SYSTEM SET Value_Str = '0.9' WHERE Variable_Str = 'Version'")
            Try
                Assert.False(Module1.Check_Output_Database())
            Finally
                sql("UPDATE CMS_REP_SYSTEM SET Value_Str = '1.0' WHERE Variable_Str = 'Version'")
            End Try
            Assert.True(Module1.Check_Output_Database())
        End Using
    End Sub
End Class
