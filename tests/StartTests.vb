Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test drives real modal windows found through the process-wide Application.OpenForms, so
''' the assembly turns off parallel test runs.
''' </summary>
Public Class StartTests

    Const LICENCE_DIALOG As String = "Windows™ Speech Recognition Toolkit - Full Product License"

    ' Runs MyApplication's own Startup handler, answering its dialogs with the steps given.
    Private Shared Function Start(ByVal e As StartupEventArgs, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim app As New Global.MacroBuilder.My.MyApplication()
        ' The Startup handler is non-public, so it is looked up by name; if it were renamed,
        ' handler would be Nothing and the Invoke below would throw.
        Dim handler As MethodInfo = app.GetType().GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The application object is passed as both target and sender, so the handler sees the same
        ' e that the tests read back.
        Return Answering(Sub() handler.Invoke(app, New Object() {app, e}), steps)
    End Function

    <Fact>
    Public Sub QuitAtTheLicenceDialogCancelsTheStart()
        Dim e As New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))

        Dim captions As List(Of String) = Start(e, Press("Quit"))

        ' Only the licence dialog may appear before Quit ends the start.
        Assert.Equal(New String() {LICENCE_DIALOG}, captions)
        Assert.True(e.Cancel)
    End Sub

    <Fact>
    Public Sub ARefusedKeyLeadsBackToTheLicenceDialog()
        Dim e As New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))

        Dim captions As List(Of String) = Start(e,
            Press("Install License"),
            Sub(keyForm)
                FindAll(Of TextBox)(keyForm).Single().Text = "ABCDE-12345-FGHIJ"
                Press("Install")(keyForm)
            End Sub,
            Press("OK"),
            Press("Cancel"),
            Press("Quit"))

        ' The windows answered with OK and with Cancel also carry the caption "Install License".
        Assert.Equal(New String() {LICENCE_DIALOG, "Install License", "Install License", "Install License", LICENCE_DIALOG}, captions)
        Assert.True(e.Cancel)
    End Sub

    <Fact>
    Public Sub Form1OpensWithEveryTabsHelpText()
        ' Form1's Load shows exactly one window, answered with OK.
        Dim form As MacroBuilder.Form1 = OpenForm1(Press("OK"))

        For Each help As Control In New Control() {form.rtfHelp_TextMacros, form.txtTrainFromText_Help, form.txtTrainFromText,
                                                   form.txtAddingWords_Help, form.txtTranscribeFromWaveFile_Help, form.TxtAddFromFile_Help}
            Assert.NotEqual("", help.Text)
        Next
        Assert.NotNull(form.Icon)
        ' Form1 is left open by OpenForm1, so closing it keeps it out of later tests'
        ' Application.OpenForms search.
        form.Close()
    End Sub

End Class
