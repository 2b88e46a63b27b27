' Stand-ins for the two script objects that CreateObject asks for by ProgId:
' Scripting.FileSystemObject, for text files only, and WScript.Shell, which nothing calls.

Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function CreateTextFile(ByVal FileName As String) As TextStream
            Return New TextStream(New StreamWriter(FileName, False))
        End Function

        ''' <summary>IOMode 1 opens for reading, 2 for writing, 8 for appending.</summary>
        Public Function OpenTextFile(ByVal FileName As String, ByVal IOMode As Integer) As TextStream
            If IOMode = 1 Then Return New TextStream(New StreamReader(FileName))
            ' Any IOMode but 1 writes and creates a missing file, unlike the real
            ' FileSystemObject, which fails on a missing file unless OpenTextFile's create
            ' argument is true.
            Return New TextStream(New StreamWriter(FileName, IOMode = 8))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly reader As TextReader
        Private ReadOnly writer As TextWriter

        Friend Sub New(ByVal reader As TextReader)
            Me.reader = reader
        End Sub

        Friend Sub New(ByVal writer As TextWriter)
            Me.writer = writer
        End Sub

        Public Sub WriteLine(ByVal Text As String)
            writer.WriteLine(Text)
        End Sub

        Public Function ReadLine() As String
            Return reader.ReadLine()
        End Function

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return reader.Peek() < 0
            End Get
        End Property

        Public Sub Close()
            If reader IsNot Nothing Then reader.Close()
            If writer IsNot Nothing Then writer.Close()
        End Sub
    End Class

End Namespace

Namespace IWshRuntimeLibrary

    <ProgId("WScript.Shell")>
    Public Class WshShell
    End Class

End Namespace
