Imports System.IO
Imports System.Threading
Imports MacroBuilder
Imports Xunit

''' <summary>
''' Drives Form1's text macro, command macro, macro editor and exit controls as a user would, then
''' checks the .WSRMac files it writes under My Documents and the captions of the dialogs answered
''' along the way.
''' </summary>
Public Class MacroTests

    Private Shared ReadOnly Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>
    ''' Every test shares this folder on disk. One test deletes it, and the others recreate it
    ''' before opening the form, so each test uses its own macro phrases.
    ''' </summary>
    Private Shared ReadOnly MacroFolder As String = Path.Combine(Documents, "Speech Macros")
    ''' <summary>
    ''' This is the first entry in both context lists. It is also the context each form starts with
    ''' and returns to after a save or a clear.
    ''' </summary>
    Private Const GLOBAL_CONTEXT As String = "Global - All Applications"

    ''' <summary>
    ''' These are the condition lines written for the global context: the macro runs in any
    ''' foreground program except WSRToolkit.exe.
    ''' </summary>
    Private Shared ReadOnly GlobalCondition As String() = {
        "<condition operator=""not"">", "<appIsInForeground processName=""WSRToolkit.exe""/>", "</condition>"}

    Private Shared Function OpenWithMacroFolder() As Form1
        ' Creating the folder first lets the form load without the "Can't Find Speech Macros
        ' Directory" warning that the fallback test answers.
        Directory.CreateDirectory(MacroFolder)
        Return OpenForm1()
    End Function

    ' A program file for the Browse dialogs to pick.
    Private Shared Function ProgramFile(ByVal name As String) As String
        ' Only the path matters, so an empty file is enough. The form takes its file name
        ' (Winword.exe) as a context, or its full path as a program to run.
        Dim program As String = Path.Combine(Documents, "Programs", name)
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.WriteAllText(program, "")
        Return program
    End Function

    Private Shared Function MacroFile(ByVal phrase As String) As String
        ' Callers pass the name the form gives the file, with "/" and "\" already replaced by "_",
        ' as in "fish & chips_peas_beans".
        Return Path.Combine(MacroFolder, phrase & ".WSRMac")
    End Function

    ' The macro's lines after its comment line, which carries the version and the time.
    Private Shared Function MacroBody(ByVal file As String, ByVal kind As String) As String()
        ' Splitting on CRLF alone means a bare LF stays inside a line and fails the comparison.
        ' The first line carries a version and a time that vary, so only its fixed start is
        ' checked.
        Dim lines As String() = IO.File.ReadAllText(file).Split(New String() {vbCrLf}, StringSplitOptions.None)
        ' kind is "Text" or "Command", the word the form puts at the head of the comment for each
        ' tab's macros.
        Assert.StartsWith("<!-- " & kind & " macro created with WSRToolkit (Version: ", lines(0))
        Return lines.Skip(1).ToArray()
    End Function

    ''' <summary>
    ''' Builds the expected file after the comment line. With GlobalCondition and no steps it gives
    ''' 8 lines: two opening tags, three condition lines, listenFor, then two closing tags. Each
    ''' step adds one line before the closing tags.
    ''' </summary>
    Private Shared Function Expected(ByVal condition As String(), ByVal phrase As String, ParamArray steps() As String) As String()
        Return New String() {"<speechMacros>", "<command>"}.Concat(condition).Concat({"<listenFor>" & phrase & "</listenFor>"}) _
            .Concat(steps).Concat({"</command>", "</speechMacros>"}).ToArray()
    End Function

    ''' <summary>
    ''' Fills the Text Macros tab and clicks Save, passing steps on to answer the dialogs the save
    ''' opens. The returned list holds their captions in order.
    ''' </summary>
    Private Shared Function SaveTextMacro(ByVal form As Form1, ByVal phrase As String, ByVal text As String, ParamArray steps() As Action(Of Form)) As List(Of String)
        form.txtWhenISay.Text = phrase
        form.txtInsertThisText.Text = text
        Return Click(form.cmdSave, steps)
    End Function

    <Fact>
    Public Sub LoadListsTheContextsAndUsesTheSpeechMacrosFolder()
        Directory.CreateDirectory(MacroFolder)

        Dim form As Form1 = OpenForm1()

        ' Both tabs get the same list: Global first, then the programs in this order.
        Dim contexts As String() = {GLOBAL_CONTEXT, "Excel.exe", "Firefox.exe", "iexplore.exe", "Winmail.exe", "Notepad.exe", "Outlook.exe", "Winword.exe"}
        Assert.Equal(contexts, form.cboContext_TextMacros.Items.Cast(Of String)())
        Assert.Equal(contexts, form.cboContext_CommandMacros.Items.Cast(Of String)())
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_TextMacros.Text)
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_CommandMacros.Text)
        ' The file's presence shows that a save goes to Speech Macros when the folder exists. The
        ' OK answers the confirmation that follows a save.
        SaveTextMacro(form, "load check", "x", Press("OK"))
        Assert.True(File.Exists(MacroFile("load check")))
        form.Close()
    End Sub

    <Fact>
    Public Sub LoadWithoutTheSpeechMacrosFolderWarnsAndMakesMacroBuilder()
        Dim fallback As String = Path.Combine(Documents, "MacroBuilder")
        ' Both folders are deleted so the warning path runs, and so the fallback folder found
        ' afterwards was made by the form, not left over from an earlier run.
        If Directory.Exists(MacroFolder) Then Directory.Delete(MacroFolder, True)
        If Directory.Exists(fallback) Then Directory.Delete(fallback, True)
        Dim form As New Form1()

        ' The form is shown inside Answering so the warning that appears while it loads is
        ' answered with OK and its caption is recorded.
        Dim captions As List(Of String) = Answering(Sub() form.Show(), Press("OK"))

        Assert.Equal({"Can't Find Speech Macros Directory"}, captions)
        Assert.True(Directory.Exists(fallback))
        SaveTextMacro(form, "fallback", "x", Press("OK"))
        Assert.True(File.Exists(Path.Combine(fallback, "fallback.WSRMac")))
        form.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesTheTextMacroLineByLineAndClearsTheForm()
        Dim form As Form1 = OpenWithMacroFolder()

        ' Each line becomes one sendKeys step, and every line but the last gets {ENTER}. The blank
        ' middle line therefore gives a step of {ENTER} alone.
        SaveTextMacro(form, "sign off", "Best regards," & vbCrLf & vbCrLf & "Ann", Press("OK"))

        Assert.Equal(Expected(GlobalCondition, "sign off", "<sendKeys>Best regards,{ENTER}</sendKeys>", "<sendKeys>{ENTER}</sendKeys>", "<sendKeys>Ann</sendKeys>"),
                     MacroBody(MacroFile("sign off"), "Text"))
        ' After a save the phrase and text boxes are emptied and the context goes back to Global.
        Assert.Equal("", form.txtWhenISay.Text)
        Assert.Equal("", form.txtInsertThisText.Text)
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_TextMacros.Text)

        ' Characters that XML or a file name reserve: the text is escaped, the file name takes "_".
        SaveTextMacro(form, "fish & chips/peas\beans", "1 < 2 > ""0""", Press("OK"))
        ' Only "/" and "\" are replaced in the file name; "&" is kept.
        Dim saved As String = MacroFile("fish & chips_peas_beans")
        ' Inside the file, &, <, > and double quotes become entities, while "/" and "\" stay as
        ' typed in listenFor.
        Assert.Equal(Expected(GlobalCondition, "fish &amp; chips/peas\beans", "<sendKeys>1 &lt; 2 &gt; &quot;0&quot;</sendKeys>"), MacroBody(saved, "Text"))
        ' Reading the file back as XML shows that the escaping returns exactly the phrase that was
        ' typed.
        Assert.Equal("fish & chips/peas\beans", XDocument.Load(saved).Root.Element("command").Element("listenFor").Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub ATextMacroForAProgramFromTheListOrBrowseRunsOnlyInThatProgram()
        Dim program As String = ProgramFile("Winword.exe")
        Dim form As Form1 = OpenWithMacroFolder()

        ' A context picked from the list gives one appIsInForeground line, with a space before "="
        ' as the form writes it, in place of the three global lines.
        form.cboContext_TextMacros.SelectedItem = "Notepad.exe"
        ' A trailing line break puts {ENTER} on the last line but adds no empty step after it.
        SaveTextMacro(form, "notepad line", "one line" & vbCrLf, Press("OK"))
        ' Browse sets the context box to the chosen file's name without its folder.
        Click(form.cmdBrowseContext_TextMacros, ChooseFile(program))
        Assert.Equal("Winword.exe", form.cboContext_TextMacros.Text)
        SaveTextMacro(form, "word line", "text", Press("OK"))

        Assert.Equal(Expected({"<appIsInForeground processName =""Notepad.exe""/>"}, "notepad line", "<sendKeys>one line{ENTER}</sendKeys>"),
                     MacroBody(MacroFile("notepad line"), "Text"))
        Assert.Equal(Expected({"<appIsInForeground processName =""Winword.exe""/>"}, "word line", "<sendKeys>text</sendKeys>"),
                     MacroBody(MacroFile("word line"), "Text"))
        form.Close()
    End Sub

    <Fact>
    Public Sub SaveWarnsOnAnEmptyPhraseAndAsksOnBlankText()
        Dim form As Form1 = OpenWithMacroFolder()

        ' With both boxes empty, the phrase is checked first, and no file named just ".WSRMac"
        ' appears.
        Assert.Equal({"Missing Command Text"}, Click(form.cmdSave, Press("OK")))
        Assert.False(File.Exists(MacroFile("")))

        ' Blank text brings up a dialog with the same caption. No keeps the form filled and writes
        ' nothing.
        Assert.Equal({"Missing Command Text"}, SaveTextMacro(form, "blank macro", "", Press("No")))
        Assert.False(File.Exists(MacroFile("blank macro")))
        Assert.Equal("blank macro", form.txtWhenISay.Text)

        ' Yes saves a macro with no sendKeys steps, and the OK answers the confirmation after the
        ' save.
        SaveTextMacro(form, "blank macro", "", Press("Yes"), Press("OK"))
        Assert.Equal(Expected(GlobalCondition, "blank macro"), MacroBody(MacroFile("blank macro"), "Text"))
        form.Close()
    End Sub

    <Fact>
    Public Sub SavingOverAnExistingMacroAsksAndNoKeepsIt()
        Dim form As Form1 = OpenWithMacroFolder()
        ' The file holds plain text, not XML, so the test can tell whether the form replaced it.
        File.WriteAllText(MacroFile("existing"), "kept")

        ' No on the overwrite question is followed by one more dialog answered with OK, two
        ' captions in all. The old file and the typed phrase are both kept.
        Dim captions As List(Of String) = SaveTextMacro(form, "existing", "new", Press("No"), Press("OK"))

        Assert.Equal("File Exists!", captions(0))
        Assert.Equal(2, captions.Count)
        Assert.Equal("kept", File.ReadAllText(MacroFile("existing")))
        Assert.Equal("existing", form.txtWhenISay.Text)

        SaveTextMacro(form, "existing", "new", Press("Yes"), Press("OK"))
        Assert.Equal(Expected(GlobalCondition, "existing", "<sendKeys>new</sendKeys>"), MacroBody(MacroFile("existing"), "Text"))
        form.Close()
    End Sub

    <Fact>
    Public Sub CancelAsksThenClearsTheTextMacro()
        Dim form As Form1 = OpenWithMacroFolder()
        ' A context other than Global is chosen so the test can see Yes reset it.
        form.cboContext_TextMacros.SelectedItem = "Excel.exe"
        form.txtWhenISay.Text = "phrase"
        form.txtInsertThisText.Text = "text"

        ' No leaves every field as it was.
        Assert.Equal({"Clear Form"}, Click(form.cmdCancel, Press("No")))
        Assert.Equal("phrase", form.txtWhenISay.Text)

        Click(form.cmdCancel, Press("Yes"))
        Assert.Equal("", form.txtWhenISay.Text)
        Assert.Equal("", form.txtInsertThisText.Text)
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_TextMacros.Text)
        form.Close()
    End Sub

    ' Builds one keypress with the builder's controls and adds it to the sequence.
    Private Shared Sub AddKeypress(ByVal form As Form1, ByVal alt As Boolean, ByVal ctrl As Boolean, ByVal shift As Boolean, ByVal key As String, ByVal text As String, ByVal preview As String)
        form.chkALT.Checked = alt
        form.chkCTRL.Checked = ctrl
        form.chkSHIFT.Checked = shift
        form.cboCommandKey.SelectedItem = key
        form.txtFreeformText.Text = text
        ' The preview updates as soon as the controls change, before Add is clicked. It joins the
        ' parts with "+" in the order ALT, CTRL, SHIFT, key, text.
        Assert.Equal(preview, form.txtPreview.Text)
        ' No steps are passed because adding a keypress opens no dialog.
        Click(form.cmdAddKeypress)
    End Sub

    <Fact>
    Public Sub CreateMacroWritesKeysProgramsAndDelaysInListOrder()
        Dim form As Form1 = OpenWithMacroFolder()
        form.txtWhenISay_CommandMacros.Text = "close and wait"
        form.cboContext_CommandMacros.SelectedItem = "Excel.exe"

        AddKeypress(form, True, False, False, "F4", "", "ALT+F4")
        ' The value 1.5 is listed as "WAIT 1.5" and written as a waitFor seconds attribute with
        ' the same decimal.
        form.NumericUpDown1.Value = 1.5D
        Click(form.cmdInsertDelay)
        ' The path is listed after "RUN" and written as the run command with empty params.
        form.txtRunApplication.Text = "/usr/bin/notepad.exe"
        Click(form.cmdAddApplication)
        ' The list keeps the order in which items were added, and the file's steps follow that
        ' order.
        Assert.Equal({"{{ALT}}{F4}", "WAIT 1.5", "RUN /usr/bin/notepad.exe"}, form.lstCommandViewer.Items.Cast(Of String)())
        ' Create Macro confirms with a single dialog captioned MacroBuilder.
        Assert.Equal({"MacroBuilder"}, Click(form.cmdCreateMacro, Press("OK")))

        Assert.Equal(Expected({"<appIsInForeground processName =""Excel.exe""/>"}, "close and wait",
                              "<sendKeys>{{ALT}}{F4}</sendKeys>", "<waitFor seconds=""1.5"" />", "<run command=""/usr/bin/notepad.exe"" params=""""/>"),
                     MacroBody(MacroFile("close and wait"), "Command"))
        ' Once the macro is written, the sequence, phrase and context are reset.
        Assert.Empty(form.lstCommandViewer.Items)
        Assert.Equal("", form.txtWhenISay_CommandMacros.Text)
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_CommandMacros.Text)

        ' Characters that XML or a file name reserve: the text is escaped, the file name takes "_".
        form.txtWhenISay_CommandMacros.Text = "say <hi>/bye"
        ' With no key chosen, the text alone is added as typed, without braces. Its "&" is escaped
        ' only in the file.
        AddKeypress(form, False, False, False, Nothing, "Q&A", "Q&A")
        ' The "&" and the double quotes in the path both become entities in the command attribute.
        form.txtRunApplication.Text = "/opt/R&D/""tool"""
        Click(form.cmdAddApplication)
        Click(form.cmdCreateMacro, Press("OK"))
        ' The phrase's < and > are escaped in listenFor but kept in the file name, where only "/"
        ' becomes "_".
        Assert.Equal(Expected(GlobalCondition, "say &lt;hi&gt;/bye", "<sendKeys>Q&amp;A</sendKeys>", "<run command=""/opt/R&amp;D/&quot;tool&quot;"" params=""""/>"),
                     MacroBody(MacroFile("say <hi>_bye"), "Command"))
        form.Close()
    End Sub

    <Fact>
    Public Sub TheKeypressBuilderEncodesModifiersKeysAndText()
        Dim form As Form1 = OpenWithMacroFolder()

        ' CTRL alone gives {CTRL}. The last named part takes single braces, each earlier modifier
        ' or key takes double braces, and free text follows without braces.
        AddKeypress(form, False, True, False, Nothing, "", "CTRL")
        AddKeypress(form, True, True, True, "F5", "", "ALT+CTRL+SHIFT+F5")
        AddKeypress(form, False, False, True, "TAB", "abc", "SHIFT+TAB+abc")
        AddKeypress(form, False, False, False, "HOME", "", "HOME")
        AddKeypress(form, False, False, False, Nothing, "hello", "hello")
        form.chkALT.Checked = True
        form.txtFreeformText.Text = "x"
        ' After Cancel the preview is empty, and the following Add appends nothing, as the
        ' five-item list below shows.
        Click(form.cmdCancelKeypress)
        Assert.Equal("", form.txtPreview.Text)
        Click(form.cmdAddKeypress)

        Assert.Equal({"{CTRL}", "{{ALT}}{{CTRL}}{{SHIFT}}{F5}", "{{SHIFT}}{{TAB}}abc", "{HOME}", "hello"}, form.lstCommandViewer.Items.Cast(Of String)())
        form.Close()
    End Sub

    <Fact>
    Public Sub TheSequenceListRemovesMovesTheSelectionAndClears()
        Dim form As Form1 = OpenWithMacroFolder()
        For Each seconds As Decimal In {1D, 2D, 3D}
            form.NumericUpDown1.Value = seconds
            Click(form.cmdInsertDelay)
        Next
        ' A fourth click with no new value leaves the list at three items.
        Click(form.cmdInsertDelay)
        Assert.Equal(3, form.lstCommandViewer.Items.Count)

        ' Down leaves index 1 selected. Remove then drops "WAIT 2" and selects the item before it,
        ' index 0. In these asserts Up raises the index and Down lowers it.
        Click(form.cmdDown)
        Assert.Equal(1, form.lstCommandViewer.SelectedIndex)
        Click(form.cmdRemove)
        Assert.Equal({"WAIT 1", "WAIT 3"}, form.lstCommandViewer.Items.Cast(Of String)())
        Assert.Equal(0, form.lstCommandViewer.SelectedIndex)
        Click(form.cmdUp)
        Assert.Equal(1, form.lstCommandViewer.SelectedIndex)
        Click(form.cmdDown)
        Assert.Equal(0, form.lstCommandViewer.SelectedIndex)
        Click(form.cmdClearSequence)
        Assert.Empty(form.lstCommandViewer.Items)
        form.Close()
    End Sub

    <Fact>
    Public Sub CommandMacroPhraseProgramAndContextCanComeFromBrowseAndClearFormAsks()
        Dim program As String = ProgramFile("Outlook.exe")
        Dim form As Form1 = OpenWithMacroFolder()

        ' Browse for a program puts the full path in the run box, so the RUN item carries the
        ' whole path. Browse for a context keeps only the file name.
        Click(form.cmdBrowseApplications, ChooseFile(program))
        Click(form.cmdAddApplication)
        Click(form.cmdBrowseContext_CommandMacros, ChooseFile(program))
        Assert.Equal({"RUN " & program}, form.lstCommandViewer.Items.Cast(Of String)())
        Assert.Equal("Outlook.exe", form.cboContext_CommandMacros.Text)
        ' The sequence and context are set, but with no phrase Create Macro stops at the Missing
        ' Command Text dialog.
        Assert.Equal({"Missing Command Text"}, Click(form.cmdCreateMacro, Press("OK")))

        form.txtWhenISay_CommandMacros.Text = "mail"
        form.txtRunApplication.Text = "typed"
        form.NumericUpDown1.Value = 2D
        ' No on Clear Form leaves the sequence and fields alone.
        Assert.Equal({"Clear Form"}, Click(form.cmdClearForm, Press("No")))
        Assert.Single(form.lstCommandViewer.Items)
        ' Yes empties the sequence, phrase and program box, sets the delay to 0 and resets the
        ' context to Global.
        Click(form.cmdClearForm, Press("Yes"))
        Assert.Empty(form.lstCommandViewer.Items)
        Assert.Equal("", form.txtWhenISay_CommandMacros.Text)
        Assert.Equal("", form.txtRunApplication.Text)
        Assert.Equal(0D, form.NumericUpDown1.Value)
        Assert.Equal(GLOBAL_CONTEXT, form.cboContext_CommandMacros.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub TheMacroEditorOpensAppendsAndSavesAs()
        Dim form As Form1 = OpenWithMacroFolder()
        ' The file is written with LF line ends. The assert below shows that Open appends each of
        ' its lines with CRLF after it.
        File.WriteAllText(MacroFile("to edit"), "<speechMacros>" & vbLf & "</speechMacros>")
        Dim saved As String = Path.Combine(MacroFolder, "edited.WSRMac")
        ' The file is deleted first so the later read sees what this Save As wrote.
        If File.Exists(saved) Then File.Delete(saved)
        ' This text stays after Open, which shows that Open appends rather than replaces.
        form.txtMacroText.Text = "<!-- mine -->" & vbCrLf

        Click(form.cmdOpen, ChooseFile(MacroFile("to edit")))
        Assert.Equal("<!-- mine -->" & vbCrLf & "<speechMacros>" & vbCrLf & "</speechMacros>" & vbCrLf, form.txtMacroText.Text)
        ' Save As shows a file dialog captioned "Save As", then a MacroBuilder confirmation. The
        ' file receives the editor text unchanged.
        Assert.Equal({"Save As", "MacroBuilder"}, Click(form.cmdSaveAs, ChooseFile(saved), Press("OK")))
        Assert.Equal(form.txtMacroText.Text, File.ReadAllText(saved))

        ' No keeps the editor text.
        Assert.Equal({"Clear Macro Text Area"}, Click(form.cmdCancel_MacroEditor, Press("No")))
        Assert.NotEqual("", form.txtMacroText.Text)
        Click(form.cmdCancel_MacroEditor, Press("Yes"))
        Assert.Equal("", form.txtMacroText.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ExitOnEveryTabAsksAndYesEndsTheProgram()
        Directory.CreateDirectory(MacroFolder)
        ' The seven tabs each have their own Exit button, and each button is checked in a fresh
        ' form.
        For Each exitButton As Func(Of Form1, Button) In New Func(Of Form1, Button)() {
                Function(f) f.cmdExit, Function(f) f.cmdExit_CommandMacrosTab, Function(f) f.cmdExit_MacroEditor,
                Function(f) f.cmdExit_TrainFromText, Function(f) f.cmdExit_AddToDictionary,
                Function(f) f.cmdExit_Transcription, Function(f) f.cmdExit_AddFromFile}
            ' The form runs as the program's main form, on a thread of its own, and the program ends
            ' when that thread's message loop does.
            Dim captions As New List(Of String)
            ' Set between the No and Yes clicks, this shows that No keeps the form visible.
            Dim openAfterNo As Boolean
            Dim ui As New Thread(Sub()
                                     Dim form As Form1 = OpenForm1()
                                     ' BeginInvoke queues the clicks until Application.Run has
                                     ' started the message loop, so Yes ends a running loop and
                                     ' lets the thread finish.
                                     form.BeginInvoke(Sub()
                                                          captions.AddRange(Click(exitButton(form), Press("No")))
                                                          openAfterNo = form.Visible
                                                          captions.AddRange(Click(exitButton(form), Press("Yes")))
                                                      End Sub)
                                     Application.Run(form)
                                 End Sub)
            ui.Start()

            ' Join returns True only if the thread ends within 30 seconds, which shows that Yes
            ' ended the program's message loop.
            Assert.True(ui.Join(30000))
            ' Each click brings up one Close Application question.
            Assert.Equal({"Close Application", "Close Application"}, captions)
            Assert.True(openAfterNo)
        Next
    End Sub

End Class
