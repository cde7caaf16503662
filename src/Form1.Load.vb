Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers in this class can receive recognition events from this
    ''' context through Handles clauses. A shared context uses the same recognizer that Windows
    ''' Speech Recognition and other programs use, not a private in-process engine. It is Public, so
    ''' code outside the form can also reach it.
    ''' </summary>
    Public WithEvents RecoContext As SpeechLib.SpSharedRecoContext

    ' First Time Loading Form1.vb
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is cleared on every load before the two calls below, so both of them see it as
        ' False.
        g_blnStaticCounterReset = False

        ' Set System Values
        SetSystemValues()

        ' Load All Saved WSR Macros
        LoadWSRMacros()

    End Sub
End Class
