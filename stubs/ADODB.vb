' Stand-in for ADODB: each call is handed on to System.Data.Odbc, so the ODBC data source named in
' the connection string (DSN=...;UID=...;PWD=...) answers for real.

Imports System.Data.Odbc

Namespace ADODB

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend ReadOnly Odbc As New OdbcConnection

        Public Property ConnectionString As String
            Get
                Return Odbc.ConnectionString
            End Get
            Set(ByVal value As String)
                Odbc.ConnectionString = value
            End Set
        End Property

        Public Sub Open()
            Odbc.Open()
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Odbc.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ''' <summary>Runs the statement; the Recordset holds the first row it returns, if any.</summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            Using command As New OdbcCommand(CommandText, Odbc)
                Return New Recordset(command)
            End Using
        End Function

        Public Sub Close()
            Odbc.Close()
        End Sub
    End Class

    Public Class Recordset
        ''' <summary>
        ''' Unlike the Fields collection in ADO, this list cannot look up a field by name. A field
        ''' can be reached only by its position, counted from 0.
        ''' </summary>
        Public ReadOnly Property Fields As New Fields

        Friend Sub New(ByVal command As OdbcCommand)
            Using reader As OdbcDataReader = command.ExecuteReader()
                If reader.FieldCount > 0 AndAlso reader.Read() Then
                    For i As Integer = 0 To reader.FieldCount - 1
                        Fields.Add(New Field(reader.GetName(i), reader.GetValue(i)))
                    Next
                End If
            End Using
        End Sub
    End Class

    ''' <summary>The fields of the current row, from 0 as in ADO.</summary>
    Public Class Fields
        Inherits List(Of Field)

        ''' <summary>The values are read when the statement runs, so there is nothing to refresh.</summary>
        Public Sub Refresh()
        End Sub
    End Class

    Public Class Field
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>Runs CommandText with the parameters, in order, for its ? markers.</summary>
        Public Sub Execute()
            Using command As New OdbcCommand(CommandText, ActiveConnection.Odbc)
                For Each p As Parameter In Parameters
                    ' The Type and Direction of each parameter are ignored here, and every
                    ' parameter is bound as NVarChar input. ADO binds each parameter with the type
                    ' it declares.
                    command.Parameters.Add(p.Name, OdbcType.NVarChar, p.Size).Value = If(p.Value, DBNull.Value)
                Next
                ' In ADO, Command.Execute returns a Recordset. This one returns nothing, because
                ' it runs the statement through ExecuteNonQuery.
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal p As Parameter)
            Add(p)
        End Sub
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

End Namespace
