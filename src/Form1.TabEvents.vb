' Event handlers for the form's tabs that build a command macro, edit macro text files, open the
' speech recognizer's training and dictionary dialogs, and transcribe audio files. Keypress
' controls feed BuildPreview, which stores a send-key string in g_strPreview and a readable form
' in txtPreview; add buttons append that string, "RUN" and "WAIT" entries to lstCommandViewer,
' which cmdCreateMacro_Click then saves through CreateCommandMacroFile. Transcription runs
' asynchronously in the engine held in sr: sr_SpeechRecognized appends each phrase and
' sr_RecognizeCompleted re-enables the buttons that cmdBeginTranscription_Click disabled.
Option Explicit On

Imports System.IO
Imports System.ComponentModel
Imports System.Speech
Imports System.Speech.Recognition
Imports System.Speech.Synthesis
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infralution.Licensing
Imports Infralution.Licensing.Reporting
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds both preview forms from the current control state each time it is called. strTemp
    ''' joins the parts with "+", while g_strPreview wraps modifiers in double braces and the
    ''' command key in double braces only when free-form text follows. Example: ALT and CTRL checked
    ''' with command key F4 gives "ALT+CTRL+F4" and "{{ALT}}{{CTRL}}{F4}"; adding free-form "abc"
    ''' gives "{{ALT}}{{CTRL}}{{F4}}abc".
    ''' </summary>
    Private Sub BuildPreview()
        ' The counters and preview are reset so they describe only the controls as they are now,
        ' not earlier calls.
        g_intModifierKeyCount = 0
        g_intCommandKeyCount = 0
        g_intFreeFormCharCount = 0
        g_strPreview = ""

        ' strTemp starts as Nothing, which VB compares as equal to "", so the first part found
        ' takes the Else branches and no leading "+" is written.
        Dim strTemp As String
        If chkALT.Checked Then
            strTemp = "ALT"
            g_strPreview = "{{ALT}}"
            g_intModifierKeyCount += 1
        End If

        If chkCTRL.Checked Then
            g_intModifierKeyCount += 1
            If strTemp <> "" Then
                strTemp = strTemp & "+" & "CTRL"
                g_strPreview = g_strPreview & "{{CTRL}}"
            Else
                strTemp = "CTRL"
                g_strPreview = "{{CTRL}}"
            End If
        End If

        If chkSHIFT.Checked Then
            g_intModifierKeyCount += 1
            If strTemp <> "" Then
                strTemp = strTemp & "+" & "SHIFT"
                g_strPreview = g_strPreview & "{{SHIFT}}"
            Else
                strTemp = "SHIFT"
                g_strPreview = "{{SHIFT}}"
            End If
        End If

        ' The brace count for the command key depends on whether free-form text is present, so it
        ' is decided here rather than in the free-form block.
        If cboCommandKey.Text <> "" Then
            g_intCommandKeyCount += 1
            If strTemp <> "" Then
                strTemp = strTemp & "+" & cboCommandKey.Text
                If txtFreeformText.Text <> "" Then
                    g_strPreview = g_strPreview & "{{" & cboCommandKey.Text & "}}"
                Else
                    g_strPreview = g_strPreview & "{" & cboCommandKey.Text & "}"
                End If
            Else
                If txtFreeformText.Text <> "" Then
                    g_strPreview = "{{" & cboCommandKey.Text & "}}"
                    strTemp = cboCommandKey.Text
                Else
                    g_strPreview = "{" & cboCommandKey.Text & "}"
                    strTemp = cboCommandKey.Text
                End If
            End If
        End If

        If txtFreeformText.Text <> "" Then
            ' Counts characters of the free-form text, not keys, so "abc" sets this to 3.
            g_intFreeFormCharCount = txtFreeformText.Text.Length
            If strTemp <> "" Then
                strTemp = strTemp & "+" & txtFreeformText.Text
                g_strPreview = g_strPreview & txtFreeformText.Text
            Else
                strTemp = txtFreeformText.Text
                g_strPreview = txtFreeformText.Text
            End If
        End If

        txtPreview.Text = strTemp

    End Sub

    Private Sub chkALT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkALT.CheckedChanged
        BuildPreview()
    End Sub

    Private Sub chkCTRL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCTRL.CheckedChanged
        BuildPreview()
    End Sub

    Private Sub chkSHIFT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSHIFT.CheckedChanged
        BuildPreview()
    End Sub

    Private Sub txtFreeformText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFreeformText.TextChanged
        BuildPreview()
    End Sub

    Private Sub cboCommandKey_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCommandKey.GotFocus
        ' Opens the list as soon as the box gains focus so a key can be picked without clicking
        ' the arrow.
        cboCommandKey.DroppedDown = True
    End Sub

    Private Sub cboCommandKey_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCommandKey.LostFocus
        ' An empty key leaves the preview as it was; the next change to another control rebuilds
        ' it.
        If cboCommandKey.Text <> "" Then
            BuildPreview()
        End If
    End Sub

    Private Sub cboCommandKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCommandKey.SelectedIndexChanged
        If cboCommandKey.Text <> "" Then
            BuildPreview()
        End If
    End Sub

    ''' <summary>
    ''' Appends the current send-key string to the sequence and resets the keypress controls;
    ''' nothing is added when no part was chosen.
    ''' </summary>
    Private Sub cmdAddKeypress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddKeypress.Click

        If g_strPreview = "" Then
            Exit Sub
        End If

        ' A lone modifier is sent with single braces, e.g. "{{CTRL}}" becomes "{CTRL}"; any
        ' combination keeps the double braces built by BuildPreview.
        If g_strPreview = "{{CTRL}}" Then
            g_strPreview = "{CTRL}"
        ElseIf g_strPreview = "{{ALT}}" Then
            g_strPreview = "{ALT}"
        ElseIf g_strPreview = "{{SHIFT}}" Then
            g_strPreview = "{SHIFT}"
        End If

        lstCommandViewer.Items.Add(g_strPreview)

        ClearSimulateKeypressArea()

    End Sub

    Private Sub cmdCancelKeypress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelKeypress.Click
        ClearSimulateKeypressArea()
    End Sub

    ''' <summary>
    ''' Unchecking boxes and clearing the text raise their change events, which rerun BuildPreview;
    ''' the final assignment leaves g_strPreview empty whichever of those events fired.
    ''' </summary>
    Private Sub ClearSimulateKeypressArea()
        chkALT.Checked = False
        chkCTRL.Checked = False
        chkSHIFT.Checked = False
        cboCommandKey.Text = ""
        txtFreeformText.Text = ""
        txtPreview.Text = ""
        g_strPreview = ""

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' Both conditions only read the list, so evaluating them together with Or is harmless
        ' here.
        If lstCommandViewer.Items.Count = 0 Or lstCommandViewer.SelectedIndex = -1 Then
            Exit Sub
        End If

        lstCommandViewer.Items.RemoveAt(lstCommandViewer.SelectedIndex)

        ' After a removal the first remaining entry is selected, so repeated clicks keep removing
        ' from the top.
        If lstCommandViewer.Items.Count <> 0 Then
            lstCommandViewer.SelectedIndex = 0
        End If

    End Sub

    Private Sub cmdClearSequence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearSequence.Click
        lstCommandViewer.Items.Clear()
    End Sub

    ''' <summary>
    ''' Moves only the selection, not the entries, and wraps around: with 3 entries, Up from index 0
    ''' selects index 2. With no selection it first selects 0, so it lands on the last entry.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.Click

        If lstCommandViewer.Items.Count = 0 Then Exit Sub
        If lstCommandViewer.SelectedIndex = -1 Then lstCommandViewer.SelectedIndex = 0
        If lstCommandViewer.SelectedIndex = 0 Then
            lstCommandViewer.SelectedIndex = lstCommandViewer.Items.Count - 1
        Else
            lstCommandViewer.SelectedIndex -= 1
        End If

    End Sub

    ''' <summary>
    ''' Mirror of cmdUp_Click: with 3 entries, Down from index 2 selects index 0, and with no
    ''' selection it moves from 0 to 1.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.Click

        If lstCommandViewer.Items.Count = 0 Then Exit Sub
        If lstCommandViewer.SelectedIndex = -1 Then lstCommandViewer.SelectedIndex = 0
        If lstCommandViewer.SelectedIndex = lstCommandViewer.Items.Count - 1 Then
            lstCommandViewer.SelectedIndex = 0
        Else
            lstCommandViewer.SelectedIndex += 1
        End If

    End Sub

    Private Sub cmdCreateMacro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateMacro.Click

        ' The spoken command text is required before any file is written.
        If txtWhenISay_CommandMacros.Text = "" Then
            MsgBox("Please enter text in the 'When I Say' text box", MsgBoxStyle.Exclamation, "Missing Command Text")
            txtWhenISay_CommandMacros.Focus()
            Exit Sub
        End If

        Dim blnSaved As Boolean

        ' CreateCommandMacroFile reports whether the file was saved; the sequence and tab are
        ' cleared only on success, so a failed save keeps the user's work.
        blnSaved = CreateCommandMacroFile()

        If blnSaved Then
            lstCommandViewer.Items.Clear()
            ClearCommandMacrosTab()
            MsgBox("Done!")
        Else
            MsgBox("File Not Saved!")
        End If

    End Sub

    ''' <summary>
    ''' Every exit button on the tabs asks for confirmation with the same prompt before closing the
    ''' application.
    ''' </summary>
    Private Sub cmdExit_CommandMacrosTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_CommandMacrosTab.Click

        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
            MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        ' ShowDialog's result is not checked; resetting FileName to "" first makes a cancelled
        ' dialog leave it empty, which is how cancel is detected below.
        OpenFileDialog1.DefaultExt = "WSRMac"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = g_strSpeechMacroPath
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        Else
            LoadMacroTextbox(OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Reads the file line by line through the late-bound Scripting.FileSystemObject and appends it
    ''' to whatever text is already in the editor, so opening two files joins them.
    ''' </summary>
    Private Sub LoadMacroTextbox(ByVal p_Filename As String)

        Dim objFso As Object
        Dim objFile As Object
        Dim strCurrLine As String

        objFso = CreateObject("Scripting.FileSystemObject")

        If Not objFso.FileExists(p_Filename) Then
            MsgBox("The specified filename: " & vbCrLf & p_Filename & vbCrLf & "can't be found..." & vbCrLf & vbCrLf & "Please try again...", MsgBoxStyle.Critical, "File Not Found")
            Exit Sub
        Else
            objFile = objFso.OpenTextFile(p_Filename, ForReading)
        End If

        Do While Not objFile.AtEndOfStream
            strCurrLine = objFile.ReadLine
            ' Each line is followed by CRLF, so a file without a final line break gains one in the
            ' editor.
            txtMacroText.Text = txtMacroText.Text & strCurrLine
            txtMacroText.Text &= vbCrLf
        Loop

        objFile.Close()

    End Sub

    Private Sub cmdSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveAs.Click

        ' AddExtension adds the WSRMac extension when the typed name has none, and OverwritePrompt
        ' asks before an existing file is replaced.
        SaveFileDialog1.DefaultExt = "WSRMac"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = g_strSpeechMacroPath
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ShowDialog()

        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        Else
            SaveMacroTextbox(SaveFileDialog1.FileName)
        End If

    End Sub

    Private Sub SaveMacroTextbox(ByVal p_Filename As String)

        Dim objFso As Object
        Dim objFile As Object

        objFso = CreateObject("Scripting.FileSystemObject")

        ' ForWriting replaces the file's contents. True creates the file if it does not exist.
        objFile = objFso.OpenTextFile(p_Filename, ForWriting, True)
        ' Write stores the editor text exactly, with no line break added at the end.
        objFile.Write(txtMacroText.Text)
        objFile.Close()

        MsgBox("Done!")

    End Sub

    Private Sub cmdCancel_MacroEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel_MacroEditor.Click

        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Clear Macro Text Area")

        If intResponse = MsgBoxResult.Yes Then

            txtMacroText.Text = ""

        End If

    End Sub

    Private Sub cmdExit_MacroEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_MacroEditor.Click

        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
             MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If

    End Sub

    Private Sub cmdBrowseApplications_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseApplications.Click

        Dim intResult As Integer

        OpenFileDialog2.FileName = ""
        OpenFileDialog2.InitialDirectory = "C:\Program Files"
        ' FilterIndex is 1-based, so 2 preselects the exe filter rather than bat.
        OpenFileDialog2.Filter = "bat files (*.bat)|*.bat|exe files (*.exe)|*.exe|All files (*.*)|*.*"
        OpenFileDialog2.FilterIndex = 2
        intResult = OpenFileDialog2.ShowDialog()

        If intResult = DialogResult.OK Then txtRunApplication.Text = OpenFileDialog2.FileName

    End Sub

    Private Sub cmdCancelApplication_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txtRunApplication.Text = ""
    End Sub

    Private Sub cmdAddApplication_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddApplication.Click
        If txtRunApplication.Text <> "" Then
            ' Sequence entries for programs take the form "RUN " followed by the full path picked
            ' or typed.
            lstCommandViewer.Items.Add("RUN " & txtRunApplication.Text)
            txtRunApplication.Text = ""
        End If
    End Sub

    Private Sub cmdInsertDelay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInsertDelay.Click

        ' A zero delay is not added; any other value becomes an entry such as "WAIT 5" and the
        ' control is reset for the next delay.
        If NumericUpDown1.Value = 0 Then
            Exit Sub
        End If

        lstCommandViewer.Items.Add("WAIT " & NumericUpDown1.Value)
        NumericUpDown1.Value = 0
    End Sub

    Private Sub cmdBrowseContext_CommandMacros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseContext_CommandMacros.Click
        Dim intResult As Integer

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = g_strProgramFilesDirectory
        intResult = OpenFileDialog1.ShowDialog()

        If intResult <> DialogResult.OK Then
            Exit Sub
        End If

        ' SafeFileName keeps only the file name and extension without the folder, and that is what
        ' goes into the context box.
        cboContext_CommandMacros.Text = OpenFileDialog1.SafeFileName
    End Sub

    Private Sub cmdClearForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearForm.Click

        Dim intResponse As Integer
        intResponse = MsgBox("Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Clear Form")

        If intResponse = MsgBoxResult.Yes Then
            ' Clearing resets the context to DEFAULT_CONTEXT_NAME rather than leaving it empty.
            cboContext_CommandMacros.Text = DEFAULT_CONTEXT_NAME
            txtWhenISay_CommandMacros.Text = ""
            ClearSimulateKeypressArea()
            txtRunApplication.Text = ""
            lstCommandViewer.Items.Clear()
            NumericUpDown1.Value = 0
            txtWhenISay_CommandMacros.Focus()
        End If

    End Sub

    Private Sub cmdBeginTraining_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBeginTraining.Click
        If txtTrainFromText.Text = "" Then
            Exit Sub
        End If

        Dim strTemp As String
        ' Selecting everything and reading SelectedText passes the whole box contents as the
        ' training text.
        txtTrainFromText.SelectAll()
        strTemp = txtTrainFromText.SelectedText()
        TrainRecognizerWithText(strTemp)

    End Sub

    ''' <summary>
    ''' Opens the shared recognizer's "UserTraining" dialog with the given text as its data,
    ''' parented to the desktop window; any failure is shown in a message box and the method
    ''' returns.
    ''' </summary>
    Sub TrainRecognizerWithText(ByVal p_TrainingText As String)
        Try
            Dim oneSharedRecognizer As New SpeechLib.SpSharedRecognizer
            oneSharedRecognizer.DisplayUI(GetDesktopWindow(), "Custom Training Text", "UserTraining", p_TrainingText)
        Catch ex As Exception
            MsgBox("There was an error with Train From Text" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "...Program terminating", MsgBoxStyle.Critical, "Train From Text Error")
        End Try
    End Sub


    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtTrainFromText.Clear()
        txtTrainFromText.Focus()
    End Sub


    Private Sub TrainFromText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrainFromText.Enter
        txtTrainFromText.Focus()
    End Sub

    Private Sub cboContext_CommandMacros_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContext_CommandMacros.GotFocus
        ' As with the command key box, each context box opens its list on focus.
        cboContext_CommandMacros.DroppedDown = True
    End Sub

    Private Sub cboContext_TextMacros_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContext_TextMacros.GotFocus
        cboContext_TextMacros.DroppedDown = True
    End Sub

    Private Sub cmdClear_AddToDictionary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear_AddToDictionary.Click
        txtAddToDictionary.Clear()
    End Sub

    ''' <summary>
    ''' Opens the recognizer's add-word dialog once for each non-empty line, each time with a new
    ''' recognizer object. Example: lines "alpha", "", "beta" open two dialogs; an empty box opens
    ''' one dialog with no word. Lines holding only spaces count as non-empty. Any error in the body
    ''' jumps to ERROR_HANDLER.
    ''' </summary>
    Private Sub cmdAddWords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddWords.Click

        Dim strArray() As String
        On Error GoTo ERROR_HANDLER
        '******************************************************************
        Dim blnHasText As Boolean
        Dim i As Integer
        Dim intArraySize As Integer
        Dim oneSharedRecognizer As SpeechLib.SpSharedRecognizer
        Dim strLines() As String = txtAddToDictionary.Lines

        blnHasText = False
        intArraySize = 0

        For i = 0 To strLines.Length - 1
            If strLines(i) <> "" Then
                ' The array grows by one slot per non-empty line, so its length always equals
                ' intArraySize.
                ReDim Preserve strArray(intArraySize)
                strArray(intArraySize) = strLines(i)
                intArraySize += 1
                blnHasText = True
            End If
        Next i

        ' blnHasText is True exactly when strArray was allocated, so the loop never reads an
        ' unallocated array.
        If blnHasText Then
            For i = 0 To strArray.Length - 1
                oneSharedRecognizer = New SpeechLib.SpSharedRecognizer
                oneSharedRecognizer.DisplayUI(GetDesktopWindow(), "Add Individual Words to Dictionary", "AddRemoveWord", strArray(i))
            Next i
        Else
            oneSharedRecognizer = New SpeechLib.SpSharedRecognizer
            oneSharedRecognizer.DisplayUI(GetDesktopWindow(), "Add Individual Words to Dictionary", "AddRemoveWord", "")
        End If

        oneSharedRecognizer = Nothing
        '******************************************************************
        Exit Sub

ERROR_HANDLER:
        MsgBox("There was an error with Add To Dictionary..." & vbCrLf & Err.Description & vbCrLf & vbCrLf & "...execution halting", MsgBoxStyle.Critical, "Add Words To Dictionary")
    End Sub

    Private Sub cmdExit_TrainFromText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_TrainFromText.Click
        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub cmdExit_AddToDictionary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_AddToDictionary.Click
        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Disables the controls that must not run while the engine reads the file, starts recognition
    ''' and returns at once; sr_RecognizeCompleted or the error paths re-enable them.
    ''' </summary>
    Private Sub cmdBeginTranscription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBeginTranscription.Click

        If txtFilename.Text = "" Then
            Exit Sub
        End If

        cmdBeginTranscription.Enabled = False
        cmdStop.Enabled = True
        cmdCopy.Enabled = False
        cmdClear_Transcription.Enabled = False
        cmdExit_Transcription.Enabled = False
        ToolStripStatusLabel1.Text = "Transcription in Progress..."

        ' The branch below depends on g_strFileType, and the BWF branch on g_lngSamplingRate,
        ' g_intBitsPerSample and g_intNumberOfChannels, all read after this call.
        GetWaveHeaderInfo(txtFilename.Text)

        ' The engine of the previous transcription, which has finished, is released first.
        If sr IsNot Nothing Then sr.Dispose()

        If g_strFileType = BWF_TYPE Then

            Dim fs As FileStream = Nothing
            Try

                sr = New SpeechRecognitionEngine
                AddHandler sr.SpeechRecognized, AddressOf sr_SpeechRecognized
                AddHandler sr.RecognizeCompleted, AddressOf sr_RecognizeCompleted
                sr.LoadGrammar(New DictationGrammar)

                ' For BWF files the stream is given an explicit format built from the header
                ' values instead of being opened as a wave file. The engine reads it until the
                ' recognition is complete, and it is closed then.
                fs = New FileStream(txtFilename.Text, FileMode.Open, FileAccess.Read, FileShare.Read)
                ' A second RecognizeCompleted handler closes this stream once the engine has
                ' finished with it.
                AddHandler sr.RecognizeCompleted, Sub() fs.Close()
                Dim formatInfo As Speech.AudioFormat.SpeechAudioFormatInfo
                ' The casts map raw numbers onto the library's enums, e.g. 16 bits and 2 channels
                ' become Sixteen and Stereo; the values used must be members of those enums.
                formatInfo = New Speech.AudioFormat.SpeechAudioFormatInfo(g_lngSamplingRate, CType(g_intBitsPerSample, System.Speech.AudioFormat.AudioBitsPerSample), CType(g_intNumberOfChannels, System.Speech.AudioFormat.AudioChannel))

                sr.SetInputToAudioStream(fs, formatInfo)
                ' Multiple mode keeps recognizing until the input ends, raising SpeechRecognized
                ' for each phrase and then RecognizeCompleted.
                sr.RecognizeAsync(RecognizeMode.Multiple)

            Catch ex As Exception
                ' On failure the stream is closed here because no RecognizeCompleted event will
                ' arrive to close it.
                If fs IsNot Nothing Then fs.Close()
                ToolStripStatusLabel1.Text = "Transcription Error"
                MsgBox("There was an error trying to transcribe this (BWF TYPE) file..." & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "...transcription terminating", MsgBoxStyle.Critical, "Transcription Error")
                cmdBeginTranscription.Enabled = True
                cmdStop.Enabled = False
                cmdCopy.Enabled = True
                cmdClear_Transcription.Enabled = True
                cmdExit_Transcription.Enabled = True
            End Try

        ElseIf g_strFileType = WAV_TYPE Then

            Try

                sr = New SpeechRecognitionEngine
                AddHandler sr.SpeechRecognized, AddressOf sr_SpeechRecognized
                AddHandler sr.RecognizeCompleted, AddressOf sr_RecognizeCompleted
                sr.LoadGrammar(New DictationGrammar)
                ' Plain wave files are opened by the engine itself, so no stream or format has to
                ' be managed here.
                sr.SetInputToWaveFile(txtFilename.Text)
                sr.RecognizeAsync(RecognizeMode.Multiple)

            Catch ex As Exception
                ToolStripStatusLabel1.Text = "Transcription Error"
                MsgBox("There was an error trying to transcribe this file..." & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "...transcription terminating", MsgBoxStyle.Critical, "Transcription Error")
                cmdBeginTranscription.Enabled = True
                cmdStop.Enabled = False
                cmdCopy.Enabled = True
                cmdClear_Transcription.Enabled = True
                cmdExit_Transcription.Enabled = True
            End Try

        Else

            ' Any other file type from the header read is refused and the buttons are restored
            ' straight away.
            ToolStripStatusLabel1.Text = "Transcription Error"
            MsgBox("There was an error trying to transcribe this file..." & vbCrLf & vbCrLf & "The file format is unrecognized" & vbCrLf & vbCrLf & "...transcription terminating", MsgBoxStyle.Critical, "Transcription Error")
            cmdBeginTranscription.Enabled = True
            cmdStop.Enabled = False
            cmdCopy.Enabled = True
            cmdClear_Transcription.Enabled = True
            cmdExit_Transcription.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Appends each recognized phrase without a leading space; spacing comes from the trailing
    ''' flags of the previous phrase. Example: "hello" with OneTrailingSpace becomes "hello ", so
    ''' the next phrase "world" gives "hello world".
    ''' </summary>
    Public Sub sr_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)

        ' With ConsumeLeadingSpaces, trailing whitespace already in the box is removed before this
        ' phrase is added.
        If (e.Result.Words.First.DisplayAttributes And DisplayAttributes.ConsumeLeadingSpaces) = DisplayAttributes.ConsumeLeadingSpaces Then
            txtTranscription.Text = txtTranscription.Text.TrimEnd()
        End If

        txtTranscription.Text &= e.Result.Text
        ' The trailing spaces are taken from the last word of the phrase.
        If (e.Result.Words.Last.DisplayAttributes And DisplayAttributes.OneTrailingSpace) = DisplayAttributes.OneTrailingSpace Then
            txtTranscription.Text &= " "
        End If
        ' Checked separately from the single-space flag, so each flag adds its own spaces.
        If (e.Result.Words.Last.DisplayAttributes And DisplayAttributes.TwoTrailingSpaces) = DisplayAttributes.TwoTrailingSpaces Then
            txtTranscription.Text &= "  "
        End If

    End Sub

    ''' <summary>
    ''' Declared with Object for the event data so it can handle RecognizeCompleted; it selects the
    ''' whole transcription so it is ready to copy and restores the buttons disabled at the start.
    ''' </summary>
    Public Sub sr_RecognizeCompleted(ByVal sender As Object, ByVal e As Object)
        txtTranscription.SelectAll()
        ToolStripStatusLabel1.Text = "Transcription Complete..."
        cmdBeginTranscription.Enabled = True
        cmdStop.Enabled = False
        cmdCopy.Enabled = True
        cmdClear_Transcription.Enabled = True
        cmdExit_Transcription.Enabled = True
        txtTranscription.Focus()
    End Sub

    Private Sub cmdExit_Transcription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit_Transcription.Click
        Dim intResponse As Integer = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", _
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Application")

        If intResponse = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub cmdBrowse_Transcription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse_Transcription.Click

        ' The previous status is cleared; a cancelled dialog returns an empty name, so the earlier
        ' filename stays in place.
        ToolStripStatusLabel1.Text = ""
        OpenFileDialog3.DefaultExt = "wav"
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.Filter = "wave files (*.wav)|*.wav"
        OpenFileDialog3.ShowDialog()

        If OpenFileDialog3.FileName <> "" Then
            txtFilename.Text = OpenFileDialog3.FileName
        End If
    End Sub

End Class
