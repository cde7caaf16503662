' Stand-in for SpeechLib, the speech API's shared recognizer, a Windows service that is not to be
' had here. DisplayUI writes one line to standard output in place of the recognizer's own dialog;
' SetAdaptationData writes the text it takes to standard output and raises Adaptation.
Namespace SpeechLib

    Public Class SpSharedRecognizer
        Public Sub DisplayUI(ByVal hWndParent As Long, ByVal title As String, ByVal typeOfUI As String, Optional ByVal extraData As Object = Nothing)
            Console.WriteLine("DisplayUI " & typeOfUI & " """ & title & """: " & CStr(extraData))
        End Sub
    End Class

    Public Class SpSharedRecoContext
        Public Event Adaptation(ByVal StreamNumber As Long, ByVal StreamPosition As Object)

        Private _streamNumber As Long

        Public Sub SetAdaptationData(ByVal adaptationString As String)
            Console.WriteLine("SetAdaptationData: " & adaptationString)
            _streamNumber += 1
            RaiseEvent Adaptation(_streamNumber, adaptationString.Length)
        End Sub
    End Class

End Namespace
