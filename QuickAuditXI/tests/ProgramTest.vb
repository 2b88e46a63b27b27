Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window as the program does, through its default instance, on an empty
''' settings key and a folder of its own; the machine's settings come back when the test ends.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    ''' <summary>
    ''' Must equal the program's own REG_PATH, since this class clears and restores that key.
    ''' </summary>
    Protected Const REG_PATH As String = "Software\PellaTro\Quick Audit XI"
    ''' <summary>
    ''' The test framework builds a new instance for each test, so each test gets its own folder.
    ''' </summary>
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "quickaudit-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Values found under the key before the test, written back by Dispose.
    ''' </summary>
    Private ReadOnly saved As New Dictionary(Of String, Object)

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        ' OpenSubKey returns Nothing when the key does not exist, which leaves nothing to save.
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(REG_PATH)
            If key IsNot Nothing Then
                For Each name As String In key.GetValueNames()
                    saved(name) = key.GetValue(name)
                Next
            End If
        End Using
        ' With False, a missing key does not throw. The window then loads with all defaults, which
        ' the evaluation-state test relies on.
        Registry.LocalMachine.DeleteSubKeyTree(REG_PATH, False)
        ' Under the test host the program's folder is the host's: the licence goes beside it.
        Dim licence As String = Path.Combine(Application.StartupPath, "licence.rtf")
        ' The licence is copied only when absent; the Registration dialog test expects its text.
        If Not File.Exists(licence) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "licence.rtf"), licence)
    End Sub

    Protected ReadOnly Property Window As Quick_Audit_XI.BOXIAna
        Get
            ' After Close disposes the default form, the next access builds a new one. That is why
            ' Open after Close runs Load again and rereads the settings.
            Return Quick_Audit_XI.My.MyProject.Forms.BOXIAna
        End Get
    End Property

    Protected ReadOnly Property LogFile As String
        Get
            ' Reading Window here creates the form if needed, so the file name always follows that
            ' form's Start_Date.
            Return Path.Combine(Application.StartupPath, "Log " & Window.Start_Date & ".csv")
        End Get
    End Property

    Protected Function Open() As Quick_Audit_XI.BOXIAna
        ' Show raises Load on a new form: it reads the key and sets Start_Date.
        Window.Show()
        Return Window
    End Function

    ''' <summary>Opens the window and connects it to a repository file holding these objects.</summary>
    Protected Sub Connect(Optional ByVal repository As String = Sample)
        Open()
        File.WriteAllText(Path.Combine(Folder, "repository.xml"), repository)
        Directory.CreateDirectory(Path.Combine(Folder, "Input", "a_200"))
        ' City is written twice so the WebI test can check that names are read only once.
        File.WriteAllText(Path.Combine(Folder, "Input", "a_200", "r200.wid"), "<Name>City</Name>" & vbLf & "<Cell><Name>Revenue</Name></Cell>" & vbLf & "<Name>City</Name>" & vbLf)
        Window.CMSTxt.Text = Path.Combine(Folder, "repository.xml")
        Window.FRSTxt.Text = Folder
        Window.OutputTxt.Text = Folder
        ' PerformClick runs ConnectBtn_Click synchronously, so the tree is built when Connect
        ' returns.
        Window.ConnectBtn.PerformClick()
    End Sub

    Protected Function Node(ByVal ParamArray path() As Integer) As TreeNode
        ' Indexes go from the root down. For example, Node(3, 0, 0, 0) is Web Intelligence, Root
        ' Folder, Sales, Revenue.wid.
        Dim found As TreeNode = Window.TreeView.Nodes(path(0))
        For i As Integer = 1 To path.Length - 1
            found = found.Nodes(path(i))
        Next
        Return found
    End Function

    ''' <summary>Clicks Export with XML output and reads back the one file it writes.</summary>
    Protected Function Export() As DataSet
        ' The export writes its single XML file, QuickAudit_Export.xml, into Folder, which Connect
        ' set as the output folder.
        Window.ExportBtn.PerformClick()
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(Folder, "QuickAudit_Export.xml"))
        Return ds
    End Function

    Protected Shared Function Values(ByVal table As DataTable, ByVal column As String) As String()
        ' ToString turns DBNull into "", so empty cells compare as empty strings.
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) r(column).ToString()).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The path is taken before Close, because reading Window afterwards would build a new form
        ' with a new Start_Date.
        Dim log As String = LogFile
        Window.Close()
        If File.Exists(log) Then File.Delete(log)
        ' The key is cleared first so that only the values saved by the constructor come back.
        Registry.LocalMachine.DeleteSubKeyTree(REG_PATH, False)
        ' Values are written back only if some were saved.
        If saved.Count > 0 Then
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(REG_PATH)
                For Each pair As KeyValuePair(Of String, Object) In saved
                    key.SetValue(pair.Key, pair.Value)
                Next
            End Using
        End If
        ' Deletes the test folder with everything the test wrote into it.
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Three users and two groups (the first user with two aliases, the third with a quote and a
    ''' line break), a folder tree with a Web Intelligence document, a Desktop Intelligence document
    ''' and a failed instance, and a universe with a sub-class and an alias table.
    ''' </summary>
    Protected Const Sample As String = "<Repository>
<CI_SYSTEMOBJECTS>
<InfoObject SI_ID='12' SI_NAME='Administrator' SI_CUID='U12' SI_KIND='User' SI_PROGID='CrystalEnterprise.USER' SI_CREATION_TIME='t' SI_UPDATE_TS='t' SI_USERFULLNAME='Admin' SI_CHANGEPASSWORD='true' SI_FORCE_PASSWORD_CHANGE='false' SI_PASSWORDEXPIRE='false' SI_NAMEDUSER='true'>
<SI_ALIASES SI_TOTAL='2'><_1 SI_NAME='secEnterprise:Administrator' SI_DISABLED='false' SI_ID='a1'/><_2 SI_NAME='secLDAP:admin' SI_DISABLED='true' SI_ID='a2'/></SI_ALIASES></InfoObject>
<InfoObject SI_ID='1' SI_NAME='Everyone' SI_CUID='G1' SI_KIND='UserGroup' SI_PROGID='CrystalEnterprise.UserGroup' SI_CREATION_TIME='t' SI_UPDATE_TS='t'>
<SI_ALIASES SI_TOTAL='0'/><SI_GROUP_MEMBERS SI_TOTAL='2' _1='12' _2='14'/><SI_SUBGROUPS SI_TOTAL='1' _1='2'/></InfoObject>
<InfoObject SI_ID='14' SI_NAME='Tom &quot;T&quot; Jones' SI_CUID='U14' SI_KIND='User' SI_PROGID='CrystalEnterprise.USER' SI_DESCRIPTION='first&#10;second' SI_CREATION_TIME='t' SI_UPDATE_TS='t' SI_CHANGEPASSWORD='true' SI_FORCE_PASSWORD_CHANGE='false' SI_PASSWORDEXPIRE='false' SI_NAMEDUSER='false'>
<SI_ALIASES SI_TOTAL='0'/></InfoObject>
<InfoObject SI_ID='2' SI_NAME='Admins' SI_CUID='G2' SI_KIND='UserGroup' SI_PROGID='CrystalEnterprise.UserGroup' SI_CREATION_TIME='t' SI_UPDATE_TS='t'>
<SI_ALIASES SI_TOTAL='0'/><SI_GROUP_MEMBERS SI_TOTAL='1' _1='12'/><SI_SUBGROUPS SI_TOTAL='0'/></InfoObject>
<InfoObject SI_ID='15' SI_NAME='Guest' SI_CUID='U15' SI_KIND='User' SI_PROGID='CrystalEnterprise.USER' SI_CREATION_TIME='t' SI_UPDATE_TS='t' SI_CHANGEPASSWORD='f' SI_FORCE_PASSWORD_CHANGE='f' SI_PASSWORDEXPIRE='f' SI_NAMEDUSER='f'>
<SI_ALIASES SI_TOTAL='0'/></InfoObject>
</CI_SYSTEMOBJECTS>
<CI_INFOOBJECTS>
<InfoObject SI_ID='23' SI_NAME='Root Folder' SI_CUID='F23' SI_KIND='Folder' SI_INSTANCE='false' SI_PARENTID='0' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='0'>
<SI_PATH SI_NUM_FOLDERS='0'/><SecurityInfo><ObjectPrincipal Name='Everyone' ID='1' Inherited='false' Role='ceRoleView'/></SecurityInfo></InfoObject>
<InfoObject SI_ID='100' SI_NAME='Sales' SI_CUID='F100' SI_KIND='Folder' SI_INSTANCE='false' SI_PARENTID='23' SI_PARENT_CUID='F23' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='23'>
<SI_PATH SI_NUM_FOLDERS='1' SI_FOLDER_NAME1='Root Folder'/><SecurityInfo><ObjectPrincipal Name='Admins' ID='2' Inherited='true' Role='ceRoleFullControl'/></SecurityInfo></InfoObject>
<InfoObject SI_ID='200' SI_NAME='Revenue' SI_CUID='W200' SI_KIND='Webi' SI_INSTANCE='false' SI_PARENTID='100' SI_PARENT_CUID='F100' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='100'>
<SI_UNIVERSE SI_TOTAL='1' _1='400'/><SI_FILES SI_NUM_FILES='1' SI_FILE1='r200.wid' SI_PATH='frs://Input/a_200/'/></InfoObject>
<InfoObject SI_ID='201' SI_NAME='Margins' SI_CUID='D201' SI_KIND='FullClient' SI_INSTANCE='false' SI_PARENTID='100' SI_PARENT_CUID='F100' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='100'/>
<InfoObject SI_ID='300' SI_NAME='Revenue' SI_CUID='I300' SI_KIND='Webi' SI_INSTANCE='true' SI_PARENTID='200' SI_PARENT_CUID='W200' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='100' SI_PARENT_FOLDER_CUID='F100' SI_CREATION_TIME='t' SI_INSTANCE_OBJECT='true'>
<SchedulingInfo Status='ceStatusFailure' ErrorMessage='no data' Destination='Inbox'/></InfoObject>
</CI_INFOOBJECTS>
<CI_APPOBJECTS>
<InfoObject SI_ID='95' SI_NAME='Universes' SI_CUID='F95' SI_KIND='Folder' SI_PARENTID='0' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='0'><SI_PATH SI_NUM_FOLDERS='0'/></InfoObject>
<InfoObject SI_ID='96' SI_NAME='Retail' SI_CUID='F96' SI_KIND='Folder' SI_PARENTID='95' SI_PARENT_CUID='F95' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='95'><SI_PATH SI_NUM_FOLDERS='1' SI_FOLDER_NAME1='Universes'/></InfoObject>
<InfoObject SI_ID='400' SI_NAME='eFashion' SI_CUID='UNV400' SI_KIND='Universe' SI_PARENTID='96' SI_PARENT_CUID='F96' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='96'>
<SI_DATACONNECTION SI_TOTAL='1' _1='401'/>
<UniverseStructure Name='eFashion' LongName='eFashion retail' UniqueId='UNV400'>
<ControlOption LimitExecutionTime='true'/><SQLOption SubQueries='true'/>
<Table Id='1' Name='Outlet'/><Table Id='2' Name='Outlet_City' Original='Outlet'/>
<Join Id='1' Expression='Outlet.id=Outlet_City.id' FirstTable='1' SecondTable='2'/>
<Context Name='Sales'/>
<Class Id='1' Name='Store' Show='true'><Object Id='11' Name='City' Select='Outlet.City'/><PredefinedCondition Id='12' Name='Big' Where='Outlet.Size &gt; 10'/>
<Class Id='2' Name='Details'><Object Id='21' Name='Size'/></Class></Class>
</UniverseStructure></InfoObject>
<InfoObject SI_ID='401' SI_NAME='eFashion connection' SI_CUID='C401' SI_KIND='MetaData.DataConnection' SI_PARENTID='95' SI_GUID='g' SI_OWNER='o' SI_OWNERID='12' SI_PARENT_FOLDER='95'/>
</CI_APPOBJECTS>
</Repository>"

End Class
