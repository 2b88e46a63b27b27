' Stand-in for Designer, the universe design program. Logon opens the same repository file as
' the CMS stand-in (see CrystalEnterprise.vb); Universes.OpenFromEnterprise finds the universe by
' its folder's SI_CUID and its name among the CI_APPOBJECTS and reads its <UniverseStructure>:
'   <UniverseStructure Name="" LongName="" UniqueId="" Author="" Comments="" Connection=""
'                      CreationDate="" ModificationDate="" Modifier="" RevisionNumber="">
'     <ControlOption LimitExecutionTime="" LimitExecutionTimeValue="" ... />  (attributes named as the members)
'     <SQLOption ComplexOperators="" ... />
'     <Table Id="" Name="" Original="name of the table it is an alias of" IsDerived="" Weight=""
'            SqlOfDerivedTable="" SqlOfDerivedTableWithAlias="" />
'     <Join Id="" Expression="" FirstTable="table Id" SecondTable="table Id" OuterJoin="" ShortCut="" />
'     <Context Name="" Description="" />
'     <Class Id="" Name="" Description="" Show="">
'       <Object Id="" Name="" Description="" SecurityAccessLevel="" Select="" Where="" Show=""
'               AggregateFunction="" Qualification="" />
'       <PredefinedCondition Id="" Name="" Description="" Where="" Show="" />
'       <Class ...> sub-classes </Class>
'     </Class>
'   </UniverseStructure>

Namespace Designer

    Public Class Application
        Private repository As XmlDocument

        ''' <summary>
        ''' Visible and Interactive only store the value they are given, and no window is shown or
        ''' hidden. In Designer they control the application's window and its prompts.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property Interactive As Boolean

        Public Sub Logon(ByVal UserName As String, ByVal Password As String, ByVal CMSName As String, ByVal Authentication As String)
            ' UserName, Password and Authentication are ignored, and CMSName is read as the path
            ' of the repository file. Designer's Logon authenticates against the CMS.
            repository = CrystalInfoStoreLib.InfoStore.LoadRepository(CMSName)
        End Sub

        Public ReadOnly Property Universes As Universes
            Get
                Return New Universes(repository)
            End Get
        End Property

        Public Sub Quit()
            ' This only forgets the repository, so a later read of Universes throws. Designer's
            ' Quit closes the application.
            repository = Nothing
        End Sub
    End Class

    Public Class Universes
        Private ReadOnly repository As XmlDocument

        Friend Sub New(ByVal repository As XmlDocument)
            If repository Is Nothing Then Throw New InvalidOperationException("Not logged on")
            Me.repository = repository
        End Sub

        Public Function OpenFromEnterprise(ByVal Folder As String, ByVal Name As String) As Universe
            For Each element As XmlElement In repository.SelectNodes("/Repository/CI_APPOBJECTS/InfoObject[@SI_KIND='Universe']")
                If element.GetAttribute("SI_NAME") = Name AndAlso element.GetAttribute("SI_PARENT_CUID") = Folder AndAlso element.Item("UniverseStructure") IsNot Nothing Then
                    Return New Universe(element.Item("UniverseStructure"))
                End If
            Next
            Throw New ArgumentException("No universe " & Name & " in folder " & Folder)
        End Function
    End Class

    ''' <summary>What the elements of a universe share: their attributes read by name.</summary>
    Public MustInherit Class UniverseItem
        Protected ReadOnly Element As XmlElement

        Protected Sub New(ByVal element As XmlElement)
            Me.Element = element
        End Sub

        ''' <summary>
        ''' Every value comes from the repository XML and no setter exists, so nothing can be
        ''' changed through these classes. In Designer, most of these properties can also be set.
        ''' </summary>
        Protected Function Text(ByVal name As String) As String
            Return Element.GetAttribute(name)
        End Function

        Protected Function Flag(ByVal name As String) As Boolean
            Return String.Equals(Element.GetAttribute(name), "true", StringComparison.OrdinalIgnoreCase)
        End Function

        Protected Function Items(Of T)(ByVal tag As String, ByVal make As Func(Of XmlElement, T)) As OneBasedList(Of T)
            Dim list As New OneBasedList(Of T)
            For Each child As XmlElement In Element.SelectNodes(tag)
                list.Add(make(child))
            Next
            Return list
        End Function
    End Class

    Public Class Universe
        Inherits UniverseItem

        Public ReadOnly Property Tables As OneBasedList(Of Table)
        Public ReadOnly Property Joins As OneBasedList(Of Join)

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
            Tables = Items("Table", Function(e) New Table(e))
            For Each table As Table In Tables
                table.OriginalTable = Tables.Find(Function(t) t.Name = table.Original)
            Next
            Joins = Items("Join", Function(e) New Join(e, Tables))
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Text("Name")
            End Get
        End Property
        Public ReadOnly Property LongName As String
            Get
                Return Text("LongName")
            End Get
        End Property
        Public ReadOnly Property UniqueId As String
            Get
                Return Text("UniqueId")
            End Get
        End Property
        Public ReadOnly Property Author As String
            Get
                Return Text("Author")
            End Get
        End Property
        Public ReadOnly Property Comments As String
            Get
                Return Text("Comments")
            End Get
        End Property
        Public ReadOnly Property Connection As String
            Get
                Return Text("Connection")
            End Get
        End Property
        Public ReadOnly Property CreationDate As String
            Get
                Return Text("CreationDate")
            End Get
        End Property
        Public ReadOnly Property ModificationDate As String
            Get
                Return Text("ModificationDate")
            End Get
        End Property
        Public ReadOnly Property Modifier As String
            Get
                Return Text("Modifier")
            End Get
        End Property
        Public ReadOnly Property RevisionNumber As String
            Get
                Return Text("RevisionNumber")
            End Get
        End Property

        Public ReadOnly Property ControlOption As ControlOption
            Get
                Return New ControlOption(Element.Item("ControlOption"))
            End Get
        End Property

        Public ReadOnly Property SQLOption As SQLOption
            Get
                Return New SQLOption(Element.Item("SQLOption"))
            End Get
        End Property

        Public ReadOnly Property Contexts As OneBasedList(Of Context)
            Get
                Return Items("Context", Function(e) New Context(e))
            End Get
        End Property

        Public ReadOnly Property Classes As OneBasedList(Of [Class])
            Get
                Return Items("Class", Function(e) New [Class](e))
            End Get
        End Property

        ''' <summary>Nothing is changed, so there is nothing to save.</summary>
        Public Sub Save()
        End Sub

        ''' <summary>
        ''' This does nothing. In Designer, Close closes the open universe.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class ControlOption
        Inherits UniverseItem

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property LimitExecutionTime As Boolean
            Get
                Return Flag("LimitExecutionTime")
            End Get
        End Property
        Public ReadOnly Property LimitExecutionTimeValue As String
            Get
                Return Text("LimitExecutionTimeValue")
            End Get
        End Property
        Public ReadOnly Property LimitSizeofResultSet As Boolean
            Get
                Return Flag("LimitSizeofResultSet")
            End Get
        End Property
        Public ReadOnly Property LimitSizeofResultSetValue As String
            Get
                Return Text("LimitSizeofResultSetValue")
            End Get
        End Property
        Public ReadOnly Property WarnIfCostEstimateExceeded As Boolean
            Get
                Return Flag("WarnIfCostEstimateExceeded")
            End Get
        End Property
        Public ReadOnly Property CostEstimateExceededValue As String
            Get
                Return Text("CostEstimateExceededValue")
            End Get
        End Property
        Public ReadOnly Property LimitSizeOfLongTextObject As Boolean
            Get
                Return Flag("LimitSizeOfLongTextObject")
            End Get
        End Property
        Public ReadOnly Property LimitSizeOfLongTextObjectValue As String
            Get
                Return Text("LimitSizeOfLongTextObjectValue")
            End Get
        End Property
    End Class

    Public Class SQLOption
        Inherits UniverseItem

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property ComplexOperators As Boolean
            Get
                Return Flag("ComplexOperators")
            End Get
        End Property
        Public ReadOnly Property MultipleSQLForContext As Boolean
            Get
                Return Flag("MultipleSQLForContext")
            End Get
        End Property
        Public ReadOnly Property MultipleSQLForMeasure As Boolean
            Get
                Return Flag("MultipleSQLForMeasure")
            End Get
        End Property
        Public ReadOnly Property SelectMultipleContexts As Boolean
            Get
                Return Flag("SelectMultipleContexts")
            End Get
        End Property
        Public ReadOnly Property SubQueries As Boolean
            Get
                Return Flag("SubQueries")
            End Get
        End Property
        Public ReadOnly Property PreventCartesianProducts As Boolean
            Get
                Return Flag("PreventCartesianProducts")
            End Get
        End Property
    End Class

    Public Class Table
        Inherits UniverseItem

        ''' <summary>The table this one is an alias of; Nothing for a table that is not an alias.</summary>
        Public Property OriginalTable As Table

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Friend ReadOnly Property Original As String
            Get
                Return Text("Original")
            End Get
        End Property
        Public ReadOnly Property IsAlias As Boolean
            Get
                Return OriginalTable IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property Id As String
            Get
                Return Text("Id")
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return Text("Name")
            End Get
        End Property
        Public ReadOnly Property IsDerived As Boolean
            Get
                Return Flag("IsDerived")
            End Get
        End Property
        Public ReadOnly Property SqlOfDerivedTable As String
            Get
                Return Text("SqlOfDerivedTable")
            End Get
        End Property
        Public ReadOnly Property SqlOfDerivedTableWithAlias As String
            Get
                Return Text("SqlOfDerivedTableWithAlias")
            End Get
        End Property
        Public ReadOnly Property Weight As String
            Get
                Return Text("Weight")
            End Get
        End Property
    End Class

    Public Class Join
        Inherits UniverseItem

        Public ReadOnly Property FirstTable As Table
        Public ReadOnly Property SecondTable As Table

        Friend Sub New(ByVal element As XmlElement, ByVal tables As List(Of Table))
            MyBase.New(element)
            FirstTable = tables.Find(Function(t) t.Id = Text("FirstTable"))
            SecondTable = tables.Find(Function(t) t.Id = Text("SecondTable"))
        End Sub

        Public ReadOnly Property Id As String
            Get
                Return Text("Id")
            End Get
        End Property
        Public ReadOnly Property Expression As String
            Get
                Return Text("Expression")
            End Get
        End Property
        Public ReadOnly Property OuterJoin As Boolean
            Get
                Return Flag("OuterJoin")
            End Get
        End Property
        Public ReadOnly Property ShortCut As Boolean
            Get
                Return Flag("ShortCut")
            End Get
        End Property
    End Class

    Public Class Context
        Inherits UniverseEntry

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub
    End Class

    ''' <summary>What contexts, classes, objects and conditions share.</summary>
    Public MustInherit Class UniverseEntry
        Inherits UniverseItem

        Protected Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property Id As String
            Get
                Return Text("Id")
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return Text("Name")
            End Get
        End Property
        Public ReadOnly Property Description As String
            Get
                Return Text("Description")
            End Get
        End Property
        Public ReadOnly Property Show As Boolean
            Get
                Return Flag("Show")
            End Get
        End Property
    End Class

    Public Class [Class]
        Inherits UniverseEntry

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property Objects As OneBasedList(Of [Object])
            Get
                Return Items("Object", Function(e) New [Object](e))
            End Get
        End Property

        Public ReadOnly Property PredefinedConditions As OneBasedList(Of PredefinedCondition)
            Get
                Return Items("PredefinedCondition", Function(e) New PredefinedCondition(e))
            End Get
        End Property

        Public ReadOnly Property Classes As OneBasedList(Of [Class])
            Get
                Return Items("Class", Function(e) New [Class](e))
            End Get
        End Property
    End Class

    Public Class [Object]
        Inherits UniverseEntry

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property SecurityAccessLevel As String
            Get
                Return Text("SecurityAccessLevel")
            End Get
        End Property
        Public ReadOnly Property [Select] As String
            Get
                Return Text("Select")
            End Get
        End Property
        Public ReadOnly Property Where As String
            Get
                Return Text("Where")
            End Get
        End Property
        Public ReadOnly Property AggregateFunction As String
            Get
                Return Text("AggregateFunction")
            End Get
        End Property
        Public ReadOnly Property Qualification As String
            Get
                Return Text("Qualification")
            End Get
        End Property
    End Class

    Public Class PredefinedCondition
        Inherits UniverseEntry

        Friend Sub New(ByVal element As XmlElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property Where As String
            Get
                Return Text("Where")
            End Get
        End Property
    End Class

End Namespace
