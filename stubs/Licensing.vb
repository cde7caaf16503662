' Stand-in for the Infralution.Licensing library that My/Program.vb checks the licence with.
' No key is ever made or accepted here: GetLicense finds no licence, the evaluation dialog offers
' only Install License and Quit, and the install form refuses every key typed into it.
Imports System.Windows.Forms

Namespace Infralution.Licensing

    Public Class EncryptedLicense
    End Class

    Public Class EncryptedLicenseProvider
        Public Function GetLicense(ByVal licenseParameters As String, ByVal licenseFile As String) As EncryptedLicense
            Return Nothing
        End Function
    End Class

    Public Enum EvaluationDialogResult
        Quit
        Evaluate
        InstallLicense
    End Enum

    Public Class EvaluationDialog
        Inherits Form

        Private _message As New Label()
        Private _result As EvaluationDialogResult

        Public Property TrialDays As Integer
        Public Property ExtendedTrialDays As Integer

        Public Property EvaluationMessage As String
            Get
                Return _message.Text
            End Get
            Set(ByVal value As String)
                _message.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The password is ignored and TrialDays and ExtendedTrialDays are only stored, so no trial
        ''' period is counted or shown and Evaluate is never returned, unlike Infralution's
        ''' evaluation dialog, which tracks the trial.
        ''' </summary>
        Public Sub New(ByVal password As String)
            ClientSize = New Drawing.Size(420, 170)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            _message.SetBounds(12, 12, 396, 100)
            Controls.Add(_message)
            AddButton("Install License", EvaluationDialogResult.InstallLicense, 190)
            AddButton("Quit", EvaluationDialogResult.Quit, 310)
        End Sub

        Private Sub AddButton(ByVal text As String, ByVal result As EvaluationDialogResult, ByVal left As Integer)
            Dim button As New Button()
            button.Text = text
            button.SetBounds(left, 130, 100, 28)
            AddHandler button.Click, Sub()
                                         _result = result
                                         Close()
                                     End Sub
            Controls.Add(button)
        End Sub

        Public Shadows Function ShowDialog() As EvaluationDialogResult
            _result = EvaluationDialogResult.Quit
            MyBase.ShowDialog()
            Return _result
        End Function
    End Class

    Public Class EncryptedLicenseInstallForm
        Inherits Form

        Private _key As New TextBox()

        Public Sub New()
            Text = "Install License"
            ClientSize = New Drawing.Size(360, 110)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            Dim label As New Label()
            label.Text = "Product key:"
            label.SetBounds(12, 15, 80, 20)
            _key.SetBounds(95, 12, 253, 20)
            Dim install As New Button()
            install.Text = "Install"
            install.SetBounds(148, 70, 95, 28)
            AddHandler install.Click, Sub() MessageBox.Show(Me, "The product key '" & _key.Text & "' is not valid.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim cancel As New Button()
            cancel.Text = "Cancel"
            cancel.SetBounds(253, 70, 95, 28)
            cancel.DialogResult = DialogResult.Cancel
            Controls.AddRange(New Control() {label, _key, install, cancel})
            CancelButton = cancel
        End Sub

        ' Refuses every key, so no licence file is saved and no licence is returned.
        Public Shadows Function ShowDialog(ByVal licenseFile As String, ByVal license As EncryptedLicense) As EncryptedLicense
            MyBase.ShowDialog()
            Return Nothing
        End Function
    End Class

End Namespace
