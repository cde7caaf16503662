Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

	'===============================================================================================================================================
	'*                        Program Levelmodule - Declared Variables                                                           Date created: 05/03/2008 *
	'===============================================================================================================================================


#Region " System Startup "

    Private Sub SetSystemValues()

        Dim WshShell, fso
        WshShell = CreateObject("WScript.Shell")
        fso = CreateObject("Scripting.FileSystemObject")

        g_strSpeechMacroPath = WshShell.SpecialFolders("MyDocuments") & "\Speech Macros\"

        Try

            ' If the Speech Macros folder is missing, macros go to a MacroBuilder folder under My
            ' Documents, which is created if needed. Every later save uses whichever path is set
            ' here, and it always ends with a backslash.
            If Not fso.FolderExists(g_strSpeechMacroPath) Then
                MsgBox("It appears that the Windows Speech Recognition Macros application is not installed..." _
                + vbCrLf & vbCrLf + "...Please choose 'OK' to close this window, " _
                + "On the next screen choose 'Exit' to exit this application then download " _
                + "and install WSR Speech Macros from Microsoft at:" _
                + vbCrLf & vbCrLf _
                + "http://www.microsoft.com/downloads/details.aspx?FamilyID=fad62198-220c-4717-b044-829ae4f7c125&displaylang=en", MsgBoxStyle.Exclamation, "Can't Find Speech Macros Directory")

                g_strSpeechMacroPath = WshShell.SpecialFolders("MyDocuments") & "\MacroBuilder\"

                If Not fso.FolderExists(g_strSpeechMacroPath) Then
                    fso.CreateFolder(g_strSpeechMacroPath)
                End If
            End If
        Catch ex As Exception
            MsgBox("There was an error creating the Speech Macros directory..." + vbCrLf + ex.Message + vbCrLf + vbCrLf + "...Program terminating", MsgBoxStyle.Critical, _
                   "File Creation Error")
            Application.Exit()

        End Try

        Try
            ' The trailing backslash lets later code append "WSRMacros\WSRMacros.exe" and the
            ' browse dialog start in this folder.
            g_strProgramFilesDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\"
        Catch ex As Exception
            g_strProgramFilesDirectory = "C:\Program Files\"
        End Try

        g_strProductVersion = Application.ProductVersion

        ' Both context boxes start on the global choice, which the save code compares against
        ' DEFAULT_CONTEXT_NAME. Any other text is written as a process name.
        cboContext_TextMacros.Text = DEFAULT_CONTEXT_NAME
        cboContext_CommandMacros.Text = DEFAULT_CONTEXT_NAME

        cboContext_TextMacros.Items.Add(DEFAULT_CONTEXT_NAME)
        cboContext_TextMacros.Items.Add("Excel.exe")
        cboContext_TextMacros.Items.Add("Firefox.exe")
        cboContext_TextMacros.Items.Add("iexplore.exe")
        cboContext_TextMacros.Items.Add("Winmail.exe")
        cboContext_TextMacros.Items.Add("Notepad.exe")
        cboContext_TextMacros.Items.Add("Outlook.exe")
        cboContext_TextMacros.Items.Add("Winword.exe")

        cboContext_CommandMacros.Items.Add(DEFAULT_CONTEXT_NAME)
        cboContext_CommandMacros.Items.Add("Excel.exe")
        cboContext_CommandMacros.Items.Add("Firefox.exe")
        cboContext_CommandMacros.Items.Add("iexplore.exe")
        cboContext_CommandMacros.Items.Add("Winmail.exe")
        cboContext_CommandMacros.Items.Add("Notepad.exe")
        cboContext_CommandMacros.Items.Add("Outlook.exe")
        cboContext_CommandMacros.Items.Add("Winword.exe")
    End Sub

#End Region

#Region " WSR Macros Startup "

    Private Sub LoadWSRMacros()

        ' Errors from enumerating processes or from Shell, such as a missing executable, are
        ' ignored and the sub simply returns.
        On Error Resume Next

        Dim p() As Process = System.Diagnostics.Process.GetProcesses()
        Dim i As Integer
        Dim IsLoaded As Boolean

        IsLoaded = False

        ' ProcessName carries no ".exe" and the comparison is exact and case-sensitive. WSRMacros
        ' is started only when no matching process exists, to avoid a second instance.
        For i = 0 To p.Length - 1
            If p(i).ProcessName = "WSRMacros" Then
                IsLoaded = True
            End If
        Next

        If IsLoaded = False Then
            Shell(g_strProgramFilesDirectory & "WSRMacros\WSRMacros.exe", AppWinStyle.MinimizedFocus)
        End If

        On Error GoTo 0

    End Sub

#End Region

#Region " On Click Events "

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal E As System.EventArgs) Handles cmdBrowseContext_TextMacros.Click

        ' Function that is used to show a file selection dialog.

        ' =====================================================================================
        ' Open Dialog Box Code
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = g_strProgramFilesDirectory
        Dim intResult As Integer
        intResult = OpenFileDialog1.ShowDialog()

        If intResult <> DialogResult.OK Then

            Exit Sub

        Else
            ' SafeFileName holds only the file name without its folder, which is the form the
            ' appIsInForeground processName expects.
            cboContext_TextMacros.Text = OpenFileDialog1.SafeFileName
        End If

        ' =====================================================================================

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Dim intResult As Integer

        intResult = MsgBox("Are you sure?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Clear Form")

        If intResult = MsgBoxResult.Yes Then
            ClearForm()
        End If

    End Sub

    ''' <summary>
    ''' Resets only the text macro tab and returns focus to the phrase box.
    ''' </summary>
    Private Sub ClearForm()

        cboContext_TextMacros.Text = DEFAULT_CONTEXT_NAME
        txtWhenISay.Text = ""
        txtInsertThisText.Text = ""

        txtWhenISay.Focus()

    End Sub

    ''' <summary>
    ''' Resets the command macro tab, including the keypress area, and returns focus to its phrase
    ''' box.
    ''' </summary>
    Private Sub ClearCommandMacrosTab()

        cboContext_CommandMacros.Text = DEFAULT_CONTEXT_NAME
        txtWhenISay_CommandMacros.Text = ""

        ClearSimulateKeypressArea()

        txtWhenISay_CommandMacros.Focus()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim intResult As Integer

        If txtWhenISay.Text = "" Then
            MsgBox("Please enter text in the 'When I Say' text box", MsgBoxStyle.Exclamation, "Missing Command Text")
            txtWhenISay.Focus()
            Exit Sub
        End If

        ' A blank insert text is allowed after confirmation and produces a macro with no sendKeys
        ' steps.
        If txtInsertThisText.Text = "" Then
            intResult = MsgBox("The 'Insert The Text' area is blank, are you sure you wish to create a blank macro?" + vbCrLf + vbCrLf + "Click 'Yes' if you would like to continue, click 'No' to correct", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Missing Command Text")

            If intResult = MsgBoxResult.No Then
                txtInsertThisText.Focus()
                Exit Sub
            End If

        End If

        ' The phrase is passed both as the listenFor text and as the file name. The form is
        ' cleared only after a successful write.
        If CreateTextMacroFile(txtWhenISay.Text, txtInsertThisText.Text, txtWhenISay.Text) = True Then
            MsgBox("Done!")

            ClearForm()

            Exit Sub
        Else
            MsgBox("File Not Saved!")
            Exit Sub
        End If

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        Dim intResult As Integer

        intResult = MsgBox("Are You Sure?" & vbCrLf & vbCrLf & "Any unsaved information will be lost", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Close Application")

        If intResult = MsgBoxResult.Yes Then
            ' Exit happens only on Yes. Nothing is saved first.
            Application.Exit()
        End If

    End Sub

#End Region

#Region " File Save Subs "

    ''' <summary>
    ''' Writes a text macro to g_strSpeechMacroPath. It returns False only when the user declines to
    ''' overwrite an existing file, and otherwise True after closing the file. The typed text is
    ''' read from txtInsertThisText.Lines.
    ''' </summary>
    Private Function CreateTextMacroFile(ByVal p_WhenISay As String, ByVal p_InsertThisString As String, ByVal p_Filename As String) As Boolean

        ' Purpose of this function is to take the supplied information to it and to write the appropriate macro 
        ' to file in the Speech Macros directory to be read buy the MacroEngine class.

        Dim astrLines() As String = txtInsertThisText.Lines
        Dim strFilename As String
        Dim fso As Object
        Dim f1 As Object
        Dim i As Integer
        Dim intResult As Integer

        ' The spoken phrase doubles as the file name. For example, "open notepad" gives
        ' g_strSpeechMacroPath & "open notepad.WSRMac", and "either/or" gives "either_or.WSRMac".
        strFilename = g_strSpeechMacroPath & GetMacroFileName(p_Filename) & ".WSRMac"

        fso = CreateObject("Scripting.FileSystemObject")

        ' =====================================================================================
        ' Check if file exists, if so prompt to overwrite the file.

        If fso.FileExists(strFilename) Then

            intResult = MsgBox("The specified filename: " & vbCrLf & vbCrLf & strFilename & vbCrLf & vbCrLf & "already exists..." & vbCrLf _
                            & vbCrLf & "Are you sure you wish to overwrite it?", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "File Exists!")

            ' Only a No answer stops the save. The file is then opened for writing with create
            ' set, so any existing contents are replaced.
            If intResult = MsgBoxResult.No Then
                Return False
            End If

        End If

        ' =====================================================================================

        f1 = fso.OpenTextFile(strFilename, ForWriting, True)

        Try

            ' =====================================================================================
            ' Create the file to be written to.

            f1.Write("<!-- Text macro created with WSRToolkit (Version: " & g_strProductVersion & ") " & Now & " -->" & vbCrLf)
            f1.Write("<speechMacros>" & vbCrLf)
            f1.Write("<command>" & vbCrLf)

            ' =====================================================================================
            ' If doing the system default application, then put anti program check in.  The anti 
            ' program check ensures that the command doesn't perform an action when commands are being 
            ' created or WSR Toolkit is in the foreground (no edit loops), as WSRToolkit will be
            ' the 'global' application in this toolkit version.

            If cboContext_TextMacros.Text <> DEFAULT_CONTEXT_NAME Then

                ' if a macro is going to be written that affects a specific macro, write the macro so
                ' that it only works if the application is in the foreground.
                f1.Write("<appIsInForeground processName =" & Chr(34) & System.Security.SecurityElement.Escape(cboContext_TextMacros.Text) & Chr(34) & "/>" & vbCrLf)

            Else

                ' Global macros get a "not" condition so they never fire while WSRToolkit.exe is in
                ' the foreground. Without it, saying a phrase while building macros would trigger that
                ' macro.
                f1.Write("<condition operator=" & Chr(34) & "not" & Chr(34) & ">" & vbCrLf)
                f1.Write("<appIsInForeground processName=" & Chr(34) & "WSRToolkit.exe" & Chr(34) & "/>" & vbCrLf)
                f1.Write("</condition>" & vbCrLf)

            End If

            ' =====================================================================================

            f1.Write("<listenFor>" & System.Security.SecurityElement.Escape(p_WhenISay) & "</listenFor>" & vbCrLf)

            For i = 0 To astrLines.Length - 1

                ' Every line except the last is followed by {ENTER}, so the macro adds no newline
                ' after the final line. For example, lines "a", "" and "b" write "a{ENTER}", "{ENTER}"
                ' and then "b". An empty last element writes nothing.
                If i < (astrLines.Length - 1) Then

                    ' if the line isnt blank, then write it out with a 'go to the next line', if the line is
                    ' blank, then just write a 'go to the next line' line out
                    If astrLines(i) = "" Then
                        f1.Write("<sendKeys>{ENTER}</sendKeys>" & vbCrLf)
                    Else
                        f1.Write("<sendKeys>" & System.Security.SecurityElement.Escape(astrLines(i)) & "{ENTER}</sendKeys>" & vbCrLf)
                    End If
                Else
                    If astrLines(i) <> "" Then
                        f1.Write("<sendKeys>" & System.Security.SecurityElement.Escape(astrLines(i)) & "</sendKeys>" & vbCrLf)
                    End If
                End If

            Next

            f1.Write("</command>" & vbCrLf)
            f1.Write("</speechMacros>")
        Finally
            f1.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes a command macro whose steps follow lstCommandViewer in list order. It returns False
    ''' only when overwrite is declined.
    ''' </summary>
    Private Function CreateCommandMacroFile() As Boolean

        ' Purpose of this function is to take the supplied information to it and to write the appropriate macro 
        ' to file in the Speech Macros directory to be read buy the MacroEngine class.

        Dim strFilename As String = g_strSpeechMacroPath & GetMacroFileName(txtWhenISay_CommandMacros.Text) & ".WSRMac"
        Dim fso As Object
        Dim f1 As Object
        Dim i As Integer
        Dim intResult As Integer
        Dim strText As String
        Dim strWaitSeconds As String

        fso = CreateObject("Scripting.FileSystemObject")

        ' =====================================================================================
        ' Check if file exists, if so prompt to overwrite the file.

        If fso.FileExists(strFilename) Then

            intResult = MsgBox("The specified filename: " & vbCrLf & vbCrLf & strFilename & vbCrLf & vbCrLf & "already exists..." & vbCrLf _
                            & vbCrLf & "Are you sure you wish to overwrite it?", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "File Exists!")

            If intResult = MsgBoxResult.No Then
                Return False
            End If

        End If

        ' =====================================================================================

        f1 = fso.OpenTextFile(strFilename, ForWriting, True)

        Try

            ' =====================================================================================
            ' Create the file to be written to.

            f1.Write("<!-- Command macro created with WSRToolkit (Version: " & g_strProductVersion & ") " & Now & " -->" & vbCrLf)
            f1.Write("<speechMacros>" & vbCrLf)
            f1.Write("<command>" & vbCrLf)

            ' =====================================================================================
            ' If doing the system default application, then put anti program check in.  The anti 
            ' program check ensures that the command doesn't perform an action when commands are being 
            ' created or WSR Toolkit is in the foreground (no edit loops), as WSRToolkit will be
            ' the 'global' application in this toolkit version.

            If cboContext_CommandMacros.Text <> DEFAULT_CONTEXT_NAME Then

                ' if a macro is going to be written that affects a specific macro, write the macro so
                ' that it only works if the application is in the foreground.
                f1.Write("<appIsInForeground processName =" & Chr(34) & System.Security.SecurityElement.Escape(cboContext_CommandMacros.Text) & Chr(34) & "/>" & vbCrLf)

            Else

                f1.Write("<condition operator=" & Chr(34) & "not" & Chr(34) & ">" & vbCrLf)
                f1.Write("<appIsInForeground processName=" & Chr(34) & "WSRToolkit.exe" & Chr(34) & "/>" & vbCrLf)
                f1.Write("</condition>" & vbCrLf)

            End If

            ' =====================================================================================

            f1.Write("<listenFor>" & System.Security.SecurityElement.Escape(txtWhenISay_CommandMacros.Text) & "</listenFor>" & vbCrLf)

            For i = 0 To lstCommandViewer.Items.Count - 1

                ' Checks run in order: RUN first, then WAIT, and anything else is sent as keystrokes.
                ' InStr matches the prefix anywhere in the item, and only its first occurrence is
                ' removed. For example, "RUN notepad.exe" gives command "notepad.exe".
                If InStr(CStr(lstCommandViewer.Items(i)), "RUN ") <> 0 Then

                    strText = Replace(CStr(lstCommandViewer.Items(i)), "RUN ", "", 1, 1)

                    ' The params attribute is always written empty.
                    f1.Write("<run command=" & Chr(34) & System.Security.SecurityElement.Escape(strText) & Chr(34) & " params=" & Chr(34) & Chr(34) & "/>" & vbCrLf)

                ElseIf InStr(CStr(lstCommandViewer.Items(i)), "WAIT ") <> 0 Then

                    ' "WAIT 2" gives seconds="2". The remaining text is written as it appears in the
                    ' list, with the characters that XML reserves escaped.
                    strWaitSeconds = Replace(CStr(lstCommandViewer.Items(i)), "WAIT ", "", 1, 1)

                    f1.Write("<waitFor seconds=" & Chr(34) & System.Security.SecurityElement.Escape(strWaitSeconds) & Chr(34) & " />" & vbCrLf)

                Else

                    ' The list item text becomes the keystroke string, with the characters that XML
                    ' reserves escaped, so "Q&A" is written as "Q&amp;A".
                    f1.Write("<sendKeys>" & System.Security.SecurityElement.Escape(CStr(lstCommandViewer.Items(i))) & "</sendKeys>" & vbCrLf)

                End If

            Next

            f1.Write("</command>" & vbCrLf)
            f1.Write("</speechMacros>")
        Finally
            f1.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Puts "_" in place of each character that a file name can't hold, the backslash included, so
    ''' that every macro is saved in the macro folder itself.
    ''' </summary>
    Private Function GetMacroFileName(ByVal p_Phrase As String) As String
        Return String.Join("_", p_Phrase.Split(Path.GetInvalidFileNameChars().Concat("\").ToArray()))
    End Function

#End Region

#Region " Load Subs "

    Private Sub LoadCommandKeyComboBox()

        ' Fills the command key combo box with the key names read from the key command list file.

        Dim strFilename As String = "C:\Key Commands Clean.txt"
        Dim fso As Object = CreateObject("Scripting.FileSystemObject")
        Dim f1 As Object
        Dim strLine As String

        ' Without the file, the combo box keeps the keys that the designer gave it.
        If Not fso.FileExists(strFilename) Then
            Exit Sub
        End If

        ' Each line, including blank ones, becomes one combo box item in file order.
        f1 = fso.OpenTextFile(strFilename, ForReading)

        Do Until f1.AtEndOfStream
            strLine = f1.ReadLine
            cboCommandKey.Items.Add(strLine)
        Loop

        f1.Close()

    End Sub

#End Region

End Class
