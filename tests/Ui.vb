' Drives Form1 the way a user does and answers the modal windows that it opens.
Imports Xunit

Friend Module Ui

    ' Runs the action and answers each modal window that comes to the top, one step a window, in
    ' order. Returns the captions of the windows answered; a window beyond the steps is closed and
    ' fails the test.
    Function Answering(ByVal action As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim captions As New List(Of String)
        Dim answered As Form = Nothing
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If top Is Nothing OrElse top Is answered Then Return
                                   answered = top
                                   captions.Add(top.Text)
                                   Dim [step] As Action(Of Form) = If(captions.Count <= steps.Length, steps(captions.Count - 1), Sub(d) d.Close())
                                   top.BeginInvoke([step], top)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.True(captions.Count <= steps.Length, "Unexpected window: " & String.Join(", ", captions.Skip(steps.Length)))
        Return captions
    End Function

    ' Opens Form1 as the program does once the licence check has passed, answering the
    ' message boxes that its Load handler shows.
    Function OpenForm1(ParamArray steps() As Action(Of Form)) As MacroBuilder.Form1
        Dim form As New MacroBuilder.Form1()
        Answering(Sub() form.Show(), steps)
        Return form
    End Function

    ' Clicks a button of Form1 as a user does, on its own tab, and answers the windows it opens.
    Function Click(ByVal button As Button, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim page As Control = button.Parent
        Do Until TypeOf page Is TabPage
            page = page.Parent
        Loop
        DirectCast(page.Parent, TabControl).SelectedTab = DirectCast(page, TabPage)
        Return Answering(Sub() button.PerformClick(), steps)
    End Function

    ' Types a path into a file dialog's file name box and accepts it.
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   FindAll(Of ComboBox)(dialog).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   FindAll(Of Button)(dialog).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(dialog) FindAll(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(FindAll(Of T)(child))
        Next
        Return found
    End Function

End Module
