Imports Infralution.Licensing

Namespace My
Partial Class MyApplication

    ' This is the Licensing master signature - the rest of the data for it is completed at runtime                         
    ' by Infralution.Licensing                                                                                              
    Private Const LICENSE_PARAMETERS As String =
      "<EncryptedLicenseParameters>" +
      "  <ProductName>WSRToolkit</ProductName>" +
      "  <RSAKeyValue>" +
      "    <Modulus>wOqruG8Bhu2+TnXcN0PsUraSv3RE/mZosD/xXMFb/IfwmGxxrToYORofrEhD56kHyZcD/BcXw2Wa8OAhdnk8TFmoCkxVO2C/9nDDULQhJRp9jBk7Dsrgb+eHIfZEQXzzBXcWmXCuNRa394f9y/RlzgQLNGR2BIQd93JpxbUyQDU=</Modulus>" +
      "    <Exponent>AQAB</Exponent>" +
      "  </RSAKeyValue>" +
      "  <DesignSignature>Lb8GMn9iZzvEiuJA8R4cV9u14erCMpAg8AjXIUW2dwv57xdm6Sh2jNJV4Ofps/I8uqJn2j/d4c8PJWjPLHu9sJSGMfpnVl1fJasKGQXcogJ+hOjANo0eDJf6oFKFX/ZnL4Ja8PHg9K1V7fqW9PWBRBgHiTelJ87xJ0+eLHn8N9s=</DesignSignature>" +
      "  <RuntimeSignature>HRadrddQl4fhObyPN38jrb19kyawIrT7Nod2WkSpnfIvNqeVk79HfCby6JgMoPg4x7+oaPh23SoOuPuLOQySCv3Lg6cfHID2l+79H+abb6dIe0TFVSaU+UbDA/jq5lrHl3qCywwEgGq9+S1PFQ3KbZ6ivY5hyfd8pGw5oX89KXc=</RuntimeSignature>" +
      "  <KeyStrength>7</KeyStrength>" +
      "</EncryptedLicenseParameters>"

    ' The location to store the saved license file. This is just one example of a location which
    ' works for most versions of windows but will not survive permission changes.  The best location will
    ' depend on your application requirements.                                                               
    Private Shared _licenseFile As String = System.Environment.GetFolderPath(
        Environment.SpecialFolder.CommonApplicationData) + "\LicensedApp\LicensedApp.lic"

    ' This is our saved license                                                                              
    Private Shared _license As EncryptedLicense

    ' Check the license on startup                                                                          
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        ' prepare the provider to decode the licence                                                        
        Dim provider As New EncryptedLicenseProvider()
        _license = provider.GetLicense(LICENSE_PARAMETERS, _licenseFile)

        ' This method relies on a local encrypted license file - if this is not found then                  
        ' the evaluation dialog is shown until a license is installed or the user leaves it.                      
        While _license Is Nothing
            Dim dialog As New EvaluationDialog("MyEvaluationPassword")
            dialog.TrialDays = 0
            dialog.ExtendedTrialDays = 0
            dialog.EvaluationMessage = "Thank you for purchasing the WSR Toolkit. To continue, please click the 'Install License' button and enter the product key provided with your purchase."
            dialog.Text = "Windows™ Speech Recognition Toolkit - Full Product License"

            Dim result As EvaluationDialogResult = dialog.ShowDialog()
            Select Case result
                Case EvaluationDialogResult.Quit
                    e.Cancel = True
                    Exit While
                Case EvaluationDialogResult.Evaluate
                    Exit While
                Case EvaluationDialogResult.InstallLicense
                    ' if the user chooses to install a license then show the installer form -                       
                    ' this will automatically save a file for the install when approved.                            
                    Dim licenseForm As New EncryptedLicenseInstallForm()
                    _license = licenseForm.ShowDialog(_licenseFile, _license)
            End Select
        End While

    End Sub
End Class
End Namespace
