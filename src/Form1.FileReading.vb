' Loads text from a Word or plain text file and hands it to a new shared speech recognition
' context as adaptation data, and also copies or clears the transcription box and reads a wave
' file header. The browse button fills the filename box, and the begin button picks a reader by
' the file's extension. When the reader returns text, a fresh context is created and sent that
' text, and its Adaptation event reports completion in the status bar. GetWaveHeaderInfo stores
' the file type, channel count, sampling rate and bits per sample in form-level fields for other
' code to use.
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.IO
Imports Infralution.Licensing
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub cmdBrowse_AddFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse_AddFromFile.Click
        ToolStripStatusLabel2.Text = ""
        OpenFileDialog4.DefaultExt = "doc"
        ' FileName is cleared before the dialog opens, so if the user cancels it stays empty and
        ' the filename box keeps its old value.
        OpenFileDialog4.FileName = ""
        OpenFileDialog4.Filter = "Word 97-2003 docs (*.doc)|*.doc|Word 2007 docs (*.docx)|*.docx|Text files (*.txt)|*.txt"
        OpenFileDialog4.ShowDialog()

        If OpenFileDialog4.FileName <> "" Then
            txtFilename_AddFromFile.Text = OpenFileDialog4.FileName
        End If
    End Sub

    Private Sub cmdBegin_AddFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBegin_AddFromFile.Click
        Dim strText As String

        ' LCase lets ".TXT" or ".DOCX" match too. An empty filename or any other extension ends
        ' the handler without telling the user.
        Select Case LCase(Path.GetExtension(txtFilename_AddFromFile.Text))
            Case ".txt"
                strText = GetTextFromTextFile(txtFilename_AddFromFile.Text)
            Case ".doc", ".docx"
                strText = GetTextFromWordFile(txtFilename_AddFromFile.Text)
            Case Else
                Exit Sub
        End Select

        ' GetTextFromTextFile has already told the user when the file can't be found.
        If strText = "" Then
            Exit Sub
        End If

        ' A new context replaces any earlier one on each run, and assigning it to RecoContext ties
        ' its Adaptation event to RecoContext_Adaptation.
        RecoContext = New SpeechLib.SpSharedRecoContext
        RecoContext.SetAdaptationData(strText)
    End Sub

    Private Sub cmdExit_AddFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_AddFromFile.Click
        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

#Region "Streaming Transcription"

    Private Sub RecoContext_Adaptation(ByVal StreamNumber As Long, ByVal StreamPosition As Object) Handles RecoContext.Adaptation
        ToolStripStatusLabel2.Text = "Operation complete...adaptation data added"


    End Sub
    ''' <summary>
    ''' Both chunk IDs are exactly four characters, since "fmt " keeps its trailing space. They are
    ''' compared with the four bytes read at offset 12 of the file.
    ''' </summary>
    Private Const BWF_TYPE As String = "bext"
    Private Const WAV_TYPE As String = "fmt "
    

#Region "Load Types Of Files"

    Private Function GetTextFromWordFile(ByVal p_Filename As String) As String

        Dim objWord As Object

        ToolStripStatusLabel2.Text = "Loading words from Word document..."
        ' Word runs hidden and is quit after the whole document's text is selected and read, or
        ' after the document fails to open.
        objWord = CreateObject("Word.Application", "")
        objWord.Visible = False
        Dim strText As String
        Try
            objWord.Documents.Open(FileName:=p_Filename)
            ' WholeStory selects the document's entire main text, so Range.Text returns all of it
            ' as one string.
            objWord.Selection.WholeStory()
            strText = objWord.Selection.Range.Text
        Finally
            objWord.Quit()
        End Try
        objWord = Nothing


        Return strText

    End Function

    Private Function GetTextFromTextFile(ByVal p_Filename As String) As String

       
        ToolStripStatusLabel2.Text = "Loading words from Text file..."

        Dim objFso = CreateObject("Scripting.FileSystemObject")

        If Not objFso.FileExists(p_Filename) Then
            MsgBox("The specified filename: " & vbCrLf & p_Filename & vbCrLf & "can't be found..." & vbCrLf & vbCrLf & "Please try again...", MsgBoxStyle.Critical, "File Not Found")
            Return ""
        End If

        Dim objReader = objFso.OpenTextFile(p_Filename, ForReading)

        Dim strLine As String
        Dim strTotal As String

        ' Each line is appended with vbCrLf whatever its original line ending was, so a file
        ' holding "a" and "b" on two lines gives "a" & vbCrLf & "b" & vbCrLf.
        While objReader.AtEndOfStream = False
            strLine = objReader.ReadLine()
            strTotal += strLine
            strTotal += vbCrLf

        End While

        objReader.Close()

        Return strTotal

    End Function


#End Region

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click

        sr.RecognizeAsyncCancel()
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ' Copy only takes the current selection, so this check skips just the case of an empty
        ' box.
        If txtTranscription.Text = "" Then
            Exit Sub
        End If

        txtTranscription.Copy()
    End Sub

    Private Sub cmdClear_Transcription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear_Transcription.Click
        txtTranscription.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the header fields of a RIFF file whose first chunk, at offset 12, is either "fmt " or
    ''' "bext". The fmt fields are read in place, not returned.
    ''' </summary>
    Private Sub GetWaveHeaderInfo(ByVal p_Filename As String)

        Dim ChunkId(3) As Byte
        Dim ChunkSize(3) As Byte
        Dim AudioFormat(1) As Byte
        Dim NumChannels(1) As Byte
        Dim SampleRate(3) As Byte
        Dim ByteRate(3) As Byte
        Dim BlockAlign(1) As Byte
        Dim BitsPerSample(1) As Byte

        Try

            Dim fifFile As New System.IO.FileInfo(p_Filename)
            Dim filFile As System.IO.FileStream = fifFile.OpenRead
            Dim intBextSize As Integer
            Dim intFmtPoint As Integer
            Dim intAudioFormat As Integer
            Dim lngByteRate As Long
            Dim intBlockAlign As Integer

            filFile.Position = 12
            filFile.Read(ChunkId, 0, 4)
            g_strFileType = Chr(ChunkId(0)) & Chr(ChunkId(1)) & Chr(ChunkId(2)) & Chr(ChunkId(3))

            filFile.Position = 16
            filFile.Read(ChunkSize, 0, 4)
            ' The chunk size is taken as a 16-bit little-endian value from the first two of the
            ' four size bytes.
            intBextSize = BitConverter.ToInt16(ChunkSize, 0)

            If (g_strFileType = BWF_TYPE) Then
                ' After the size read, Position is 20. With a bext body of 602 bytes, fmt data
                ' starts at 602 + 20 + 8 = 630, which skips the bext body and the next chunk's
                ' 8-byte ID and size.
                intFmtPoint = intBextSize + filFile.Position + 8
            ElseIf (g_strFileType = WAV_TYPE) Then
                ' For a plain wave file, the fmt fields begin right after the fmt chunk's size, at
                ' offset 20.
                intFmtPoint = filFile.Position
            Else
                filFile.Close()
                ' For any other first chunk, g_strFileType is already set but the channel, rate
                ' and bits fields keep their earlier values.
                Exit Sub
            End If

            ' These reads are sequential and must stay in fmt field order: audio format, channels,
            ' sample rate, byte rate, block align, bits per sample.
            filFile.Position = intFmtPoint
            filFile.Read(AudioFormat, 0, 2)
            intAudioFormat = BitConverter.ToInt16(AudioFormat, 0)

            filFile.Read(NumChannels, 0, 2)
            g_intNumberOfChannels = BitConverter.ToInt16(NumChannels, 0)

            filFile.Read(SampleRate, 0, 4)
            g_lngSamplingRate = BitConverter.ToInt32(SampleRate, 0)

            filFile.Read(ByteRate, 0, 4)
            lngByteRate = BitConverter.ToInt32(ByteRate, 0)

            filFile.Read(BlockAlign, 0, 2)
            intBlockAlign = BitConverter.ToInt16(BlockAlign, 0)

            filFile.Read(BitsPerSample, 0, 2)
            g_intBitsPerSample = BitConverter.ToInt16(BitsPerSample, 0)

            filFile.Close()

        Catch ex As Exception

            ' Any read or open failure is reported here, and the global fields may be left partly
            ' updated.
            MsgBox("There was an error reading the header information..." + vbCrLf + _
                    vbCrLf + ex.Message + vbCrLf + vbCrLf + "...transcription terminating", _
                  MsgBoxStyle.Critical, "Transcription Error")

        End Try


    End Sub
#End Region

  
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

End Class
