' Stand-in for Word.Application, which GetTextFromWordFile makes with CreateObject to read a
' document's text. A .docx's text is read from its XML, a .doc's through Debian's catdoc.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

Namespace Word

    <ProgId("Word.Application")>
    Public Class Application

        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents()
        Public ReadOnly Property Selection As New Selection(Documents)

        ''' <summary>
        ''' Does nothing, unlike Word's Quit, which closes the running application.
        ''' </summary>
        Public Sub Quit()
        End Sub

    End Class

    Public Class Documents

        Friend ActiveText As String = ""

        ' Opens the document as the active one, one line a paragraph.
        Public Sub Open(ByVal FileName As String)
            ' Unlike Word, whose Documents.Open returns a Document and adds it to the collection,
            ' this returns nothing and keeps only the last file's text for WholeStory to copy.
            If Path.GetExtension(FileName).ToLower() = ".docx" Then
                Using archive As ZipArchive = ZipFile.OpenRead(FileName)
                    Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
                    Dim body As XDocument = XDocument.Load(archive.GetEntry("word/document.xml").Open())
                    ActiveText = String.Join(vbCrLf, body.Descendants(w + "p").Select(Function(p) String.Concat(p.Descendants(w + "t").Select(Function(t) t.Value))))
                End Using
            Else
                If Not File.Exists(FileName) Then Throw New FileNotFoundException("The document can't be found", FileName)
                Dim info As New ProcessStartInfo("catdoc", "-w """ & FileName & """")
                info.UseShellExecute = False
                info.RedirectStandardOutput = True
                Using catdoc As Process = Process.Start(info)
                    ActiveText = catdoc.StandardOutput.ReadToEnd()
                    catdoc.WaitForExit()
                End Using
            End If
        End Sub

    End Class

    Public Class Selection

        Private ReadOnly _documents As Documents

        Public ReadOnly Property Range As New Range()

        Friend Sub New(ByVal documents As Documents)
            _documents = documents
        End Sub

        Public Sub WholeStory()
            Range.Text = _documents.ActiveText
        End Sub

    End Class

    Public Class Range
        Public Property Text As String = ""
    End Class

End Namespace
