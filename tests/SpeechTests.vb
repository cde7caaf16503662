Imports System.IO
Imports System.IO.Compression
Imports MacroBuilder
Imports Xunit

''' <summary>
''' Exercises Form1's training, dictionary, transcription and add-from-file tabs. The SpeechLib
''' recognizer classes here print what they receive to standard output, and wave files made with
''' espeak-ng are transcribed.
''' </summary>
Public Class SpeechTests

    ''' <summary>
    ''' Input files go under My Documents\Inputs, which Input creates on first use.
    ''' </summary>
    Private Shared ReadOnly Inputs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Inputs")

    ' What the recognizer stand-ins write to standard output while the action runs.
    Private Shared Function RecognizerOutput(ByVal action As Action) As String
        Dim output As New StringWriter()
        Dim standard As TextWriter = Console.Out
        ' Console.Out is swapped only for the action and restored in Finally, so a failing click
        ' doesn't leave later output captured.
        Console.SetOut(output)
        Try
            action()
        Finally
            Console.SetOut(standard)
        End Try
        Return output.ToString()
    End Function

    Private Shared Function Input(ByVal name As String) As String
        Directory.CreateDirectory(Inputs)
        Return Path.Combine(Inputs, name)
    End Function

    ' Speaks the words into a wave file with espeak-ng.
    Private Shared Function Spoken(ByVal name As String, ByVal words As String) As String
        Dim file As String = Input(name)
        ' "-s 130" sets 130 words a minute and "-w" writes a wave file instead of playing the
        ' speech. WaitForExit makes sure the file is complete before the form reads it.
        Process.Start("espeak-ng", "-v en-us -s 130 -w """ & file & """ """ & words & """").WaitForExit()
        Return file
    End Function

    ''' <summary>
    ''' Polls done every 20 ms while DoEvents keeps the form's messages handled. After the timeout
    ''' the final Assert fails instead of hanging.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim timeout As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until done() OrElse DateTime.Now > timeout
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(done())
    End Sub

    ''' <summary>
    ''' Begin is disabled while a transcription runs and enabled again when it ends, so its Enabled
    ''' flag signals completion.
    ''' </summary>
    Private Shared Function Transcribe(ByVal form As Form1, ByVal wave As String) As String
        Click(form.cmdBrowse_Transcription, ChooseFile(wave))
        Assert.Equal(wave, form.txtFilename.Text)
        Click(form.cmdBeginTranscription)
        Assert.False(form.cmdBeginTranscription.Enabled)
        WaitFor(Function() form.cmdBeginTranscription.Enabled)
        Return form.txtTranscription.Text
    End Function

    ''' <summary>
    ''' In the idle state Begin, Copy, Clear and Exit are enabled and Stop is disabled.
    ''' </summary>
    Private Shared Sub AssertButtonsAsBefore(ByVal form As Form1)
        Assert.Equal({True, False, True, True, True}, {form.cmdBeginTranscription.Enabled, form.cmdStop.Enabled, form.cmdCopy.Enabled,
                                                      form.cmdClear_Transcription.Enabled, form.cmdExit_Transcription.Enabled})
    End Sub

    <Fact>
    Public Sub BeginTrainingHandsTheWholeTextToTheTrainingWindow()
        ' Press("OK") is handed to OpenForm1 to answer a dialog expected while the form opens.
        Dim form As Form1 = OpenForm1(Press("OK"))
        form.txtTrainFromText.Text = "Read this line." & vbCrLf & "And this one."

        ' The whole box, CRLFs kept, goes to DisplayUI as extra data. The final vbLf is the line
        ' end WriteLine adds.
        Assert.Equal("DisplayUI UserTraining ""Custom Training Text"": Read this line." & vbCrLf & "And this one." & vbLf,
                     RecognizerOutput(Sub() Click(form.cmdBeginTraining)))

        Click(form.cmdClear)
        Assert.Equal("", form.txtTrainFromText.Text)
        ' With the box cleared, Begin Training opens no window at all.
        Assert.Equal("", RecognizerOutput(Sub() Click(form.cmdBeginTraining)))
        form.Close()
    End Sub

    <Fact>
    Public Sub AddWordsOpensTheAddWordWindowForEachLineOrOnceEmpty()
        Dim form As Form1 = OpenForm1(Press("OK"))
        Const WINDOW As String = "DisplayUI AddRemoveWord ""Add Individual Words to Dictionary"": "
        form.txtAddToDictionary.Text = "Quorra" & vbCrLf & vbCrLf & "Zyxel router"

        ' Each non-empty line opens the add-word window once and blank lines are skipped, so three
        ' lines give two calls.
        Assert.Equal(WINDOW & "Quorra" & vbLf & WINDOW & "Zyxel router" & vbLf, RecognizerOutput(Sub() Click(form.cmdAddWords)))

        form.txtAddToDictionary.Text = vbCrLf & vbCrLf
        ' Text made only of line breaks still opens the window once, with empty extra data.
        Assert.Equal(WINDOW & vbLf, RecognizerOutput(Sub() Click(form.cmdAddWords)))
        Click(form.cmdClear_AddToDictionary)
        Assert.Equal("", form.txtAddToDictionary.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub TranscriptionWritesTheSpokenWordsOfAWaveFile()
        Dim form As Form1 = OpenForm1(Press("OK"))

        Dim text As String = Transcribe(form, Spoken("morning.wav", "please call me tomorrow morning"))

        ' The trailing space in the expected text means the last recognized word is followed by a
        ' space too.
        Assert.Contains("tomorrow morning ", text)
        Assert.Equal("Transcription Complete...", form.ToolStripStatusLabel1.Text)
        AssertButtonsAsBefore(form)
        form.Close()
    End Sub

    <Fact>
    Public Sub ABroadcastWaveIsTranscribedAndAnUnknownFileIsRefused()
        Dim form As Form1 = OpenForm1(Press("OK"))
        ' A broadcast wave file: a bext chunk of 602 bytes before the fmt chunk of a plain one.
        Dim plain As Byte() = File.ReadAllBytes(Spoken("numbers.wav", "one two three four five"))
        Dim broadcast As String = Input("numbers-bwf.wav")
        Using output As New BinaryWriter(File.Create(broadcast))
            ' The first 12 bytes are the RIFF header ("RIFF", the size, "WAVE"), and the bext
            ' chunk goes right after them.
            output.Write(plain, 0, 12)
            output.Write(Text.Encoding.ASCII.GetBytes("bext"))
            ' BinaryWriter writes the Integer 602 as the four-byte little-endian chunk size. New
            ' Byte(601) then supplies the 602 zero bytes of the body.
            output.Write(602)
            output.Write(New Byte(601) {})
            ' The rest of the plain file follows unchanged, from its fmt chunk on.
            output.Write(plain, 12, plain.Length - 12)
        End Using

        Assert.Contains("three four", Transcribe(form, broadcast))
        Assert.Equal("Transcription Complete...", form.ToolStripStatusLabel1.Text)

        Dim unknown As String = Input("notes.wav")
        ' The file has a .wav name but holds text, so it can't be read as audio and the form
        ' reports Transcription Error.
        File.WriteAllText(unknown, "These are not the sounds you are looking for.")
        Click(form.cmdBrowse_Transcription, ChooseFile(unknown))
        Assert.Equal({"Transcription Error"}, Click(form.cmdBeginTranscription, Press("OK")))
        Assert.Equal("Transcription Error", form.ToolStripStatusLabel1.Text)
        AssertButtonsAsBefore(form)
        form.Close()
    End Sub

    <Fact>
    Public Sub StopCancelsATranscriptionAndCopyAndClearActOnTheText()
        Dim form As Form1 = OpenForm1(Press("OK"))
        ' Speech that pocketsphinx takes several seconds to transcribe in full.
        Dim wave As String = Spoken("long.wav", String.Join(" ", Enumerable.Repeat("the weather is nice today and the sun is shining", 12)))
        Click(form.cmdBrowse_Transcription, ChooseFile(wave))

        Click(form.cmdBeginTranscription)
        ' Stop right after Begin must end the run within 2 seconds, far sooner than a full
        ' transcription, and the status still reads "Transcription Complete...".
        Click(form.cmdStop)
        WaitFor(Function() form.cmdBeginTranscription.Enabled, 2)
        Assert.Equal("Transcription Complete...", form.ToolStripStatusLabel1.Text)
        AssertButtonsAsBefore(form)

        form.txtTranscription.Text = "copied words and more"
        ' Select(0, 12) picks "copied words", and Copy puts only the selection on the clipboard.
        form.txtTranscription.Select(0, 12)
        Click(form.cmdCopy)
        Assert.Equal("copied words", Clipboard.GetText())
        Click(form.cmdClear_Transcription)
        Assert.Equal("", form.txtTranscription.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub AddFromFileHandsATextFilesTextToTheRecognizer()
        Dim form As Form1 = OpenForm1(Press("OK"))
        Dim notes As String = Input("notes.txt")
        File.WriteAllText(notes, "Quarterly figures" & vbLf & "look good")

        Click(form.cmdBrowse_AddFromFile, ChooseFile(notes))
        Assert.Equal(notes, form.txtFilename_AddFromFile.Text)
        ' LF line ends in the file come back as CRLF, with one after the last line too, followed
        ' by WriteLine's LF.
        Assert.Equal("SetAdaptationData: Quarterly figures" & vbCrLf & "look good" & vbCrLf & vbLf,
                     RecognizerOutput(Sub() Click(form.cmdBegin_AddFromFile)))
        ' ToolStripStatusLabel2 carries the add-from-file status.
        Assert.Equal("Operation complete...adaptation data added", form.ToolStripStatusLabel2.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub AddFromFileReadsWordDocumentsAndSkipsMissingOrUnnamedFiles()
        Dim form As Form1 = OpenForm1(Press("OK"))
        Dim docx As String = Input("letter.docx")
        If File.Exists(docx) Then File.Delete(docx)
        ' The .docx is a zip holding only word/document.xml, which is the one entry the Word class
        ' in this program reads.
        Using archive As ZipArchive = ZipFile.Open(docx, ZipArchiveMode.Create)
            Using writer As New StreamWriter(archive.CreateEntry("word/document.xml").Open())
                writer.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body>" &
                             "<w:p><w:r><w:t>Dear </w:t></w:r><w:r><w:t>Sir,</w:t></w:r></w:p><w:p><w:r><w:t>Kind regards</w:t></w:r></w:p></w:body></w:document>")
            End Using
        End Using
        ' Word also keeps rich text under .doc, which catdoc reads as it reads Word's own format.
        Dim doc As String = Input("memo.doc")
        ' This is RTF text saved under a .doc name, which catdoc reads.
        File.WriteAllText(doc, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 Meeting moved to Friday.\par}")

        form.txtFilename_AddFromFile.Text = docx
        ' The runs "Dear " and "Sir," join as written within a paragraph, and paragraphs are
        ' separated by CRLF with none after the last.
        Assert.Equal("SetAdaptationData: Dear Sir," & vbCrLf & "Kind regards" & vbLf, RecognizerOutput(Sub() Click(form.cmdBegin_AddFromFile)))
        form.txtFilename_AddFromFile.Text = doc
        ' Contains is used because only the sentence itself, not the rest of catdoc's output, is
        ' checked.
        Assert.Contains("SetAdaptationData: Meeting moved to Friday.", RecognizerOutput(Sub() Click(form.cmdBegin_AddFromFile)))
        Assert.Equal("Operation complete...adaptation data added", form.ToolStripStatusLabel2.Text)

        ' A named but missing file shows File Not Found and hands nothing to the recognizer.
        form.txtFilename_AddFromFile.Text = Input("missing.txt")
        Dim captions As List(Of String) = Nothing
        Assert.Equal("", RecognizerOutput(Sub() captions = Click(form.cmdBegin_AddFromFile, Press("OK"))))
        Assert.Equal({"File Not Found"}, captions)
        form.txtFilename_AddFromFile.Text = ""
        form.ToolStripStatusLabel2.Text = ""
        ' An empty file name does nothing: no dialog, no recognizer call, and the status label
        ' stays as cleared.
        Assert.Equal("", RecognizerOutput(Sub() Click(form.cmdBegin_AddFromFile)))
        Assert.Equal("", form.ToolStripStatusLabel2.Text)
        form.Close()
    End Sub

End Class
