' Stand-in for SAPI's COM library SpeechLib, its speech engine and the sound device: only the
' members that Form1 calls. The speech is made by Debian's espeak-ng; the sound device's stand-in
' is the file speaker.wav in the temp folder, written anew for each utterance.
Public Enum SpeechVoiceSpeakFlags
    SVSFlagsAsync = 1
End Enum

Public Enum SpeechAudioFormatType
    SAFT22kHz16BitMono = 22
End Enum

Public Enum SpeechStreamFileMode
    SSFMCreateForWrite = 3
End Enum

''' <summary>A voice: its description is the voice name that espeak-ng takes with -v.</summary>
Public Class SpObjectToken
    Private ReadOnly Name As String
    Public Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub
    Public Function GetDescription() As String
        Return Name
    End Function
End Class

Public Class ISpeechObjectTokens
    Inherits List(Of SpObjectToken)
End Class

Public Class SpAudioFormat
    Public Property Type As SpeechAudioFormatType
End Class

''' <summary>A wave file; espeak-ng's own output is 22 kHz 16-bit mono.</summary>
Public Class SpFileStream
    Public ReadOnly Property Format As New SpAudioFormat
    Friend FileName As String
    Public Sub Open(ByVal FileName As String, ByVal FileMode As SpeechStreamFileMode, ByVal DoEvents As Boolean)
        Me.FileName = FileName
    End Sub
    Public Sub Close()
        FileName = Nothing
    End Sub
End Class

Public Class SpVoice
    Public Property Voice As SpObjectToken
    Public Property AudioOutputStream As SpFileStream
    Public Property Volume As Integer = 100
    Public Property Rate As Integer = 0
    ' Each utterance runs after the one before it, as SAPI queues speech.
    Private Queue As Task = Task.FromResult(0)

    Public Function GetVoices(ByVal RequiredAttributes As String, ByVal OptionalAttributes As String) As ISpeechObjectTokens
        Dim Tokens As New ISpeechObjectTokens
        Dim Lines = Run("--voices", Nothing).Split(ControlChars.Lf)
        For i = 1 To Lines.Length - 1
            Dim Columns = Lines(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' espeak-ng prints a voice name's spaces as underscores.
            If Columns.Length >= 4 Then Tokens.Add(New SpObjectToken(Columns(3).Replace("_"c, " "c)))
        Next
        Return Tokens
    End Function

    Public Sub Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = 0)
        Dim Target = If(AudioOutputStream Is Nothing, Path.Combine(Path.GetTempPath(), "speaker.wav"), AudioOutputStream.FileName)
        ' Rate 0 is espeak-ng's 175 words a minute; each 10 steps doubles or halves it.
        Dim Arguments = String.Format("--stdin -a {0} -s {1} -w ""{2}""", Volume, CInt(175 * 2 ^ (Rate / 10)), Target)
        If Voice IsNot Nothing Then Arguments &= " -v """ & Voice.GetDescription() & """"
        Queue = Queue.ContinueWith(Sub(Previous) Run(Arguments, Text))
        If (Flags And SpeechVoiceSpeakFlags.SVSFlagsAsync) = 0 Then Queue.Wait()
    End Sub

    Private Shared Function Run(ByVal Arguments As String, ByVal Input As String) As String
        Dim Info As New ProcessStartInfo("espeak-ng", Arguments) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using Engine = Process.Start(Info)
            If Input IsNot Nothing Then
                Dim Bytes = Encoding.UTF8.GetBytes(Input)
                Engine.StandardInput.BaseStream.Write(Bytes, 0, Bytes.Length)
            End If
            Engine.StandardInput.Close()
            ' The output ends when espeak-ng exits, after it has closed its wave file.
            Return Engine.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
