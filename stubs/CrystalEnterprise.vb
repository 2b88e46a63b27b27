' Stand-in for the CMS and its client libraries (CrystalEnterpriseLib, CrystalInfoStoreLib and
' CrystalPluginMgrLib). There is no CMS here: the CMS name given at logon is the path of a
' repository XML file, and InfoStore.Query evaluates the program's queries over it.
'
' Repository format:
'   <Repository>
'     <CI_INFOOBJECTS> <InfoObject .../> ... </CI_INFOOBJECTS>
'     <CI_SYSTEMOBJECTS> ... </CI_SYSTEMOBJECTS>
'     <CI_APPOBJECTS> ... </CI_APPOBJECTS>
'   </Repository>
' The attributes of an InfoObject are its plain properties, in order (SI_ID, SI_NAME, SI_CUID,
' SI_KIND, SI_PARENTID, SI_PARENT_CUID, SI_INSTANCE, ...). Each child element is a container
' property named by its tag, whose attributes and child elements are its own properties. A
' property whose name is a number is written with a leading underscore: _1 stands for "1".
' Three child elements are not properties:
'   <SecurityInfo> holds <ObjectPrincipal Name="" ID="" Inherited="true|false" Role="ceRoleView"/>;
'   <SchedulingInfo Status="ceStatusSuccess" ErrorMessage="" Destination=""/>;
'   <UniverseStructure> holds a universe's structure, read by the Designer stand-in.
' Query understands SELECT [TOP n] * FROM table [WHERE ...] with =, !=, IN (...), AND, OR and
' parentheses; values are compared as text without regard to case.

Imports System.Text.RegularExpressions

''' <summary>A list read from 1: Item(1) is the first element, as in the CMS collections.</summary>
Public Class OneBasedList(Of T)
    Inherits List(Of T)

    Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As T
        Get
            Return MyBase.Item(index - 1)
        End Get
    End Property
End Class

Namespace CrystalEnterpriseLib

    Public Class SessionMgr
        ''' <summary>Opens the repository file named by CMSName; throws when it cannot be read.</summary>
        Public Function Logon(ByVal UserName As String, ByVal Password As String, ByVal CMSName As String, ByVal Authentication As String) As EnterpriseSession
            ' UserName, Password and Authentication are ignored, so any credentials open the file.
            ' The real Logon checks them against the CMS.
            Return New EnterpriseSession(New CrystalInfoStoreLib.InfoStore(CrystalInfoStoreLib.InfoStore.LoadRepository(CMSName)))
        End Function
    End Class

    Public Class EnterpriseSession
        Private ReadOnly store As CrystalInfoStoreLib.InfoStore

        Friend Sub New(ByVal store As CrystalInfoStoreLib.InfoStore)
            Me.store = store
        End Sub

        Public Function Service(ByVal ServerName As String, ByVal ServiceName As String) As Object
            ' ServerName is ignored, and InfoStore is the only service here. A real session also
            ' offers other services, such as PluginManager.
            If String.Equals(ServiceName, "InfoStore", StringComparison.OrdinalIgnoreCase) Then Return store
            Throw New ArgumentException("No service " & ServiceName)
        End Function

        ''' <summary>
        ''' This does nothing. The real Logoff ends the session on the CMS.
        ''' </summary>
        Public Sub Logoff()
        End Sub
    End Class

End Namespace

Namespace CrystalPluginMgrLib

    Public Enum CeRole
        ceRoleNoAccess
        ceRoleView
        ceRoleSchedule
        ceRoleViewOnDemand
        ceRoleFullControl
        ceRoleAdvanced
    End Enum

End Namespace

Namespace CrystalInfoStoreLib

    Public Enum CeScheduleStatus
        ceStatusRunning
        ceStatusSuccess
        ceStatusFailure
        ceStatusPaused
        ceStatusPending
    End Enum

    Public Class InfoStore
        Private ReadOnly repository As XmlDocument

        Friend Sub New(ByVal repository As XmlDocument)
            Me.repository = repository
        End Sub

        Friend Shared Function LoadRepository(ByVal path As String) As XmlDocument
            Dim doc As New XmlDocument
            doc.Load(path)
            Return doc
        End Function

        ''' <summary>Every InfoObject of the table named in the query that its WHERE clause keeps.</summary>
        Public Function Query(ByVal Statement As String) As InfoObjects
            ' Only SELECT * is understood here. The CMS query language also accepts a list of
            ' property names, LIKE, ORDER BY and comparisons such as <, but this stub throws on
            ' them.
            Dim m As Match = Regex.Match(Statement, "^\s*SELECT\s+(?:TOP\s+(\d+)\s+)?\*\s+FROM\s+(\w+)(?:\s+WHERE\s+(.+))?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Throw New ArgumentException("Query not understood: " & Statement)
            Dim table As XmlElement = repository.DocumentElement.Item(m.Groups(2).Value.ToUpperInvariant)
            If table Is Nothing Then Throw New ArgumentException("No table " & m.Groups(2).Value)
            Dim where As New WhereClause(m.Groups(3).Value)
            Dim result As New InfoObjects
            For Each element As XmlElement In table.SelectNodes("InfoObject")
                If m.Groups(1).Success AndAlso result.Count >= CInt(m.Groups(1).Value) Then Exit For
                Dim obj As New InfoObject(element)
                If where.Matches(obj.Properties) Then result.Add(obj)
            Next
            Return result
        End Function
    End Class

    ''' <summary>A WHERE clause, read again for each object it is asked about.</summary>
    Friend Class WhereClause
        Private ReadOnly tokens As New List(Of String)
        Private pos As Integer
        Private props As Properties

        Public Sub New(ByVal text As String)
            For Each t As Match In Regex.Matches(text, "'(?:[^']|'')*'|!=|<>|[=(),]|[^\s=!<>(),']+")
                tokens.Add(t.Value)
            Next
        End Sub

        Public Function Matches(ByVal properties As Properties) As Boolean
            If tokens.Count = 0 Then Return True
            props = properties
            pos = 0
            Dim result As Boolean = AnyOf()
            If pos <> tokens.Count Then Throw New ArgumentException("Query not understood near " & tokens(Math.Min(pos, tokens.Count - 1)))
            Return result
        End Function

        Private Function Accept(ByVal word As String) As Boolean
            If pos < tokens.Count AndAlso String.Equals(tokens(pos), word, StringComparison.OrdinalIgnoreCase) Then
                pos += 1
                Return True
            End If
            Return False
        End Function

        Private Function [Next]() As String
            If pos >= tokens.Count Then Throw New ArgumentException("Query ends too soon")
            pos += 1
            Return tokens(pos - 1)
        End Function

        Private Function AnyOf() As Boolean
            Dim result As Boolean = AllOf()
            While Accept("OR")
                result = AllOf() Or result
            End While
            Return result
        End Function

        Private Function AllOf() As Boolean
            Dim result As Boolean = Test()
            While Accept("AND")
                result = Test() And result
            End While
            Return result
        End Function

        Private Function Test() As Boolean
            If Accept("(") Then
                Dim inner As Boolean = AnyOf()
                If Not Accept(")") Then Throw New ArgumentException("Missing )")
                Return inner
            End If
            Dim name As String = [Next]()
            Dim found As [Property] = props.Find(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            Dim value As String = If(found Is Nothing OrElse found.Container, Nothing, CStr(found.Value))
            Dim op As String = [Next]()
            If op.Equals("IN", StringComparison.OrdinalIgnoreCase) Then
                If Not Accept("(") Then Throw New ArgumentException("Missing ( after IN")
                Dim result As Boolean = False
                Do
                    result = Same(value, [Next]()) Or result
                Loop While Accept(",")
                If Not Accept(")") Then Throw New ArgumentException("Missing )")
                Return result
            End If
            Dim operand As String = [Next]()
            Select Case op
                Case "="
                    Return Same(value, operand)
                Case "!=", "<>"
                    Return value IsNot Nothing AndAlso Not Same(value, operand)
            End Select
            Throw New ArgumentException("Operator not understood: " & op)
        End Function

        Private Shared Function Same(ByVal value As String, ByVal literal As String) As Boolean
            If literal.StartsWith("'") Then literal = literal.Substring(1, literal.Length - 2).Replace("''", "'")
            Return value IsNot Nothing AndAlso String.Equals(value, literal, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class InfoObjects
        Inherits OneBasedList(Of InfoObject)
    End Class

    Public Class InfoObject
        Public ReadOnly Property Properties As Properties
        Public ReadOnly Property SecurityInfo As SecurityInfo
        Public ReadOnly Property SchedulingInfo As SchedulingInfo

        Friend Sub New(ByVal element As XmlElement)
            Properties = New Properties(element)
            SecurityInfo = New SecurityInfo(element.Item("SecurityInfo"))
            Dim scheduling As XmlElement = element.Item("SchedulingInfo")
            If scheduling IsNot Nothing Then SchedulingInfo = New SchedulingInfo(scheduling)
        End Sub

        Private Function Text(ByVal name As String) As String
            Dim found As [Property] = Properties.Find(Function(p) p.Name = name)
            Return If(found Is Nothing, "", CStr(found.Value))
        End Function

        Public ReadOnly Property Title As String
            Get
                Return Text("SI_NAME")
            End Get
        End Property

        Public ReadOnly Property ID As Integer
            Get
                Return CInt(Text("SI_ID"))
            End Get
        End Property

        Public ReadOnly Property CUID As String
            Get
                Return Text("SI_CUID")
            End Get
        End Property

        Public ReadOnly Property Kind As String
            Get
                Return Text("SI_KIND")
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return Text("SI_DESCRIPTION")
            End Get
        End Property

        Public ReadOnly Property ParentID As Integer
            Get
                Return CInt(Val(Text("SI_PARENTID")))
            End Get
        End Property

        Public ReadOnly Property ParentCUID As String
            Get
                Return Text("SI_PARENT_CUID")
            End Get
        End Property
    End Class

    ''' <summary>The properties of an object or a container: by position from 1, or by name.</summary>
    Public Class Properties
        Inherits OneBasedList(Of [Property])

        Private Shared ReadOnly NotProperties As String() = {"SecurityInfo", "SchedulingInfo", "UniverseStructure"}

        Friend Sub New(ByVal element As XmlElement)
            For Each attribute As XmlAttribute In element.Attributes
                Add(New [Property](PropertyName(attribute.Name), attribute.Value, Nothing))
            Next
            For Each child As XmlNode In element.ChildNodes
                If TypeOf child Is XmlElement AndAlso Array.IndexOf(NotProperties, child.Name) < 0 Then
                    Add(New [Property](PropertyName(child.Name), Nothing, New Properties(CType(child, XmlElement))))
                End If
            Next
        End Sub

        Private Shared Function PropertyName(ByVal xmlName As String) As String
            Return If(Regex.IsMatch(xmlName, "^_\d+$"), xmlName.Substring(1), xmlName)
        End Function

        ''' <summary>The property of that name, in any case; a missing one throws, as on the CMS.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As [Property]
            Get
                Dim found As [Property] = Find(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New KeyNotFoundException("No property " & name)
                Return found
            End Get
        End Property
    End Class

    Public Class [Property]
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
        Public ReadOnly Property Properties As Properties

        Friend Sub New(ByVal name As String, ByVal value As Object, ByVal properties As Properties)
            Me.Name = name
            Me.Value = value
            Me.Properties = properties
        End Sub

        Public ReadOnly Property Container As Boolean
            Get
                Return Properties IsNot Nothing
            End Get
        End Property
    End Class

    Public Class SecurityInfo
        Public ReadOnly Property ObjectPrincipals As New ObjectPrincipals

        Friend Sub New(ByVal element As XmlElement)
            If element Is Nothing Then Return
            For Each principal As XmlElement In element.SelectNodes("ObjectPrincipal")
                ObjectPrincipals.Add(New ObjectPrincipal(principal))
            Next
        End Sub
    End Class

    Public Class ObjectPrincipals
        Inherits OneBasedList(Of ObjectPrincipal)
    End Class

    Public Class ObjectPrincipal
        Public ReadOnly Property Name As String
        Public ReadOnly Property ID As Integer
        Public ReadOnly Property Inherited As Boolean
        Public ReadOnly Property Role As CrystalPluginMgrLib.CeRole

        Friend Sub New(ByVal element As XmlElement)
            Name = element.GetAttribute("Name")
            ID = CInt(element.GetAttribute("ID"))
            Inherited = CBool(element.GetAttribute("Inherited"))
            Role = CType([Enum].Parse(GetType(CrystalPluginMgrLib.CeRole), element.GetAttribute("Role")), CrystalPluginMgrLib.CeRole)
        End Sub
    End Class

    Public Class SchedulingInfo
        Public ReadOnly Property Status As CeScheduleStatus
        Public ReadOnly Property ErrorMessage As String
        Public ReadOnly Property Destination As Destination

        Friend Sub New(ByVal element As XmlElement)
            Status = CType([Enum].Parse(GetType(CeScheduleStatus), element.GetAttribute("Status")), CeScheduleStatus)
            ErrorMessage = element.GetAttribute("ErrorMessage")
            Destination = New Destination(element.GetAttribute("Destination"))
        End Sub
    End Class

    Public Class Destination
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

End Namespace
