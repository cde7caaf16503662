' Stand-in for the Windows Script Host objects that the program makes with CreateObject:
' "WScript.Shell" (SpecialFolders) and "Scripting.FileSystemObject" (folders and text files).
' They do the real file work through System.IO.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace WScript

    <ProgId("WScript.Shell")>
    Public Class Shell
        ''' <summary>
        ''' Names must match Environment.SpecialFolder members exactly, so "AppData" throws
        ''' ArgumentException here, though WScript.Shell resolves it.
        ''' </summary>
        Public Function SpecialFolders(ByVal folderName As String) As String
            Return Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), folderName), Environment.SpecialFolder))
        End Function
    End Class

End Namespace

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function FolderExists(ByVal folderSpec As String) As Boolean
            Return Directory.Exists(folderSpec)
        End Function

        Public Sub CreateFolder(ByVal path As String)
            Directory.CreateDirectory(path)
        End Sub

        Public Function FileExists(ByVal fileSpec As String) As Boolean
            Return File.Exists(fileSpec)
        End Function

        ' iomode 1 reads, 2 writes over the file, 8 appends; create makes a missing file.
        Public Function OpenTextFile(ByVal fileName As String, Optional ByVal iomode As Integer = 1, Optional ByVal create As Boolean = False) As TextStream
            If iomode <> 1 AndAlso Not create AndAlso Not File.Exists(fileName) Then
                Throw New FileNotFoundException("File not found", fileName)
            End If
            ' There is no format argument: text is UTF-8 here, where the FileSystemObject defaults
            ' to the ANSI code page.
            If iomode = 1 Then Return New TextStream(New StreamReader(fileName))
            Return New TextStream(New StreamWriter(fileName, iomode = 8))
        End Function

    End Class

    Public Class TextStream

        Private _reader As StreamReader
        Private _writer As StreamWriter

        Friend Sub New(ByVal reader As StreamReader)
            _reader = reader
        End Sub

        Friend Sub New(ByVal writer As StreamWriter)
            _writer = writer
        End Sub

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return _reader.EndOfStream
            End Get
        End Property

        Public Function ReadLine() As String
            Return _reader.ReadLine()
        End Function

        Public Sub Write(ByVal text As String)
            _writer.Write(text)
        End Sub

        Public Sub Close()
            If _reader IsNot Nothing Then _reader.Close()
            If _writer IsNot Nothing Then _writer.Close()
        End Sub

    End Class

End Namespace
