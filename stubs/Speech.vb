' Stand-in for System.Speech recognition, which Mono does not have. The audio is turned into the
' 16 kHz, 16-bit mono samples that Debian's pocketsphinx takes and piped to pocketsphinx_continuous
' (en-us model), and each phrase it returns is raised as SpeechRecognized on the thread that
' called RecognizeAsync.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports System.Speech.AudioFormat
Imports System.Threading

Namespace System.Speech.AudioFormat

    Public Enum AudioBitsPerSample
        Eight = 8
        Sixteen = 16
    End Enum

    Public Enum AudioChannel
        Mono = 1
        Stereo = 2
    End Enum

    Public Class SpeechAudioFormatInfo
        Friend ReadOnly SamplesPerSecond As Integer
        Friend ReadOnly BitsPerSample As Integer
        Friend ReadOnly ChannelCount As Integer

        Public Sub New(ByVal samplesPerSecond As Integer, ByVal bitsPerSample As AudioBitsPerSample, ByVal channel As AudioChannel)
            Me.SamplesPerSecond = samplesPerSecond
            Me.BitsPerSample = bitsPerSample
            ChannelCount = channel
        End Sub
    End Class

End Namespace

Namespace System.Speech.Recognition

    ''' <summary>
    ''' Only Multiple exists here, while System.Speech also has Single, which stops after one
    ''' phrase.
    ''' </summary>
    Public Enum RecognizeMode
        Multiple
    End Enum

    <Flags>
    Public Enum DisplayAttributes
        OneTrailingSpace = 4
        TwoTrailingSpaces = 8
        ConsumeLeadingSpaces = 16
    End Enum

    Public Class DictationGrammar
    End Class

    Public Class RecognizedWordUnit
        ''' <summary>
        ''' Every word reports OneTrailingSpace, while System.Speech sets display attributes per
        ''' word.
        ''' </summary>
        Public ReadOnly Property DisplayAttributes As DisplayAttributes = DisplayAttributes.OneTrailingSpace
    End Class

    Public Class RecognitionResult
        Public ReadOnly Property Text As String
        Public ReadOnly Property Words As ReadOnlyCollection(Of RecognizedWordUnit)

        Friend Sub New(ByVal phrase As String)
            Text = phrase
            ' Each space-separated piece gets a word unit with no text or confidence, both of
            ' which System.Speech's RecognizedWordUnit carries.
            Words = New ReadOnlyCollection(Of RecognizedWordUnit)(phrase.Split(" "c).Select(Function(w) New RecognizedWordUnit()).ToList())
        End Sub
    End Class

    Public Class SpeechRecognizedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Result As RecognitionResult

        Friend Sub New(ByVal result As RecognitionResult)
            Me.Result = result
        End Sub
    End Class

    Public Class SpeechRecognitionEngine
        Implements IDisposable

        Public Event SpeechRecognized As EventHandler(Of SpeechRecognizedEventArgs)
        ''' <summary>
        ''' This is a plain EventHandler raised with EventArgs.Empty, so handlers get no Cancelled,
        ''' Error or Result as System.Speech's RecognizeCompletedEventArgs gives them.
        ''' </summary>
        Public Event RecognizeCompleted As EventHandler

        Private _input As Stream
        Private _format As SpeechAudioFormatInfo
        Private _decoder As Process

        ' Dictation is the only grammar that pocketsphinx is run with.
        Public Sub LoadGrammar(ByVal grammar As DictationGrammar)
        End Sub

        Public Sub SetInputToAudioStream(ByVal audioSource As Stream, ByVal audioFormat As SpeechAudioFormatInfo)
            _input = audioSource
            _format = audioFormat
        End Sub

        ' Takes the format from the file's fmt chunk and the audio from its data chunk.
        Public Sub SetInputToWaveFile(ByVal path As String)
            Using reader As New BinaryReader(File.OpenRead(path))
                reader.BaseStream.Position = 12
                Do
                    Dim id As String = Text.Encoding.ASCII.GetString(reader.ReadBytes(4))
                    Dim size As Integer = reader.ReadInt32()
                    Dim chunk As Byte() = reader.ReadBytes(size + (size And 1))
                    If id = "fmt " Then
                        _format = New SpeechAudioFormatInfo(BitConverter.ToInt32(chunk, 4), BitConverter.ToInt16(chunk, 14), BitConverter.ToInt16(chunk, 2))
                    ElseIf id = "data" Then
                        _input = New MemoryStream(chunk, 0, size)
                        Exit Do
                    End If
                Loop
            End Using
        End Sub

        Public Sub RecognizeAsync(ByVal mode As RecognizeMode)
            Dim operation As AsyncOperation = AsyncOperationManager.CreateOperation(Nothing)
            Dim samples As Byte() = ToDecoderSamples()
            Dim info As New ProcessStartInfo("pocketsphinx_continuous", "-infile /dev/stdin -logfn /dev/null")
            info.UseShellExecute = False
            info.RedirectStandardInput = True
            info.RedirectStandardOutput = True
            _decoder = Process.Start(info)
            Dim decoder As Process = _decoder
            Dim feeder As New Thread(Sub()
                                         Try
                                             decoder.StandardInput.BaseStream.Write(samples, 0, samples.Length)
                                             decoder.StandardInput.Close()
                                         Catch ex As IOException
                                             ' The decoder was stopped before it took all the audio.
                                         End Try
                                     End Sub)
            Dim listener As New Thread(Sub()
                                           Dim phrase As String = decoder.StandardOutput.ReadLine()
                                           Do While phrase IsNot Nothing
                                               If phrase.Trim() <> "" Then
                                                   Dim args As New SpeechRecognizedEventArgs(New RecognitionResult(phrase.Trim()))
                                                   operation.Post(Sub() RaiseEvent SpeechRecognized(Me, args), Nothing)
                                               End If
                                               phrase = decoder.StandardOutput.ReadLine()
                                           Loop
                                           decoder.WaitForExit()
                                           operation.PostOperationCompleted(Sub() RaiseEvent RecognizeCompleted(Me, EventArgs.Empty), Nothing)
                                       End Sub)
            feeder.Start()
            listener.Start()
        End Sub

        ''' <summary>
        ''' Called before RecognizeAsync, _decoder is Nothing and this throws
        ''' NullReferenceException, while System.Speech's engine ignores a cancel with nothing
        ''' running.
        ''' </summary>
        Public Sub RecognizeAsyncCancel()
            Try
                _decoder.Kill()
            Catch ex As InvalidOperationException
                ' The decoder has already ended.
            End Try
        End Sub

        ' Releases the decoder process of the last recognition.
        Public Sub Dispose() Implements IDisposable.Dispose
            If _decoder IsNot Nothing Then _decoder.Dispose()
        End Sub

        ' Mixes the channels down and resamples to 16 kHz by linear interpolation.
        Private Function ToDecoderSamples() As Byte()
            Dim audio As New MemoryStream()
            _input.CopyTo(audio)
            Dim data As Byte() = audio.ToArray()
            Dim sampleBytes As Integer = _format.BitsPerSample \ 8
            Dim frameBytes As Integer = sampleBytes * _format.ChannelCount
            Dim frames As Integer = data.Length \ frameBytes
            Dim mono(frames) As Double
            For i As Integer = 0 To frames - 1
                For c As Integer = 0 To _format.ChannelCount - 1
                    Dim p As Integer = i * frameBytes + c * sampleBytes
                    mono(i) += If(sampleBytes = 1, (data(p) - 128) * 256, BitConverter.ToInt16(data, p)) / _format.ChannelCount
                Next
            Next
            If frames > 0 Then mono(frames) = mono(frames - 1)
            Dim count As Integer = CInt(CLng(frames) * 16000 \ _format.SamplesPerSecond)
            Dim samples(count * 2 - 1) As Byte
            For j As Integer = 0 To count - 1
                Dim t As Double = j * CDbl(_format.SamplesPerSecond) / 16000
                Dim i As Integer = CInt(Math.Floor(t))
                Dim value As Short = CShort(Math.Round(mono(i) + (mono(i + 1) - mono(i)) * (t - i)))
                BitConverter.GetBytes(value).CopyTo(samples, j * 2)
            Next
            Return samples
        End Function

    End Class

End Namespace
