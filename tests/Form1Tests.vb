' Drives Form1 through its own controls; speech comes out of the SpeechLib stand-in as wave files.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' SpVoice.Speak writes here whenever no AudioOutputStream is set, so the file's presence shows
    ''' that something was spoken to the speaker rather than saved.
    ''' </summary>
    Private ReadOnly Speaker As String = Path.Combine(Path.GetTempPath(), "speaker.wav")
    Private ReadOnly Saved As String = Path.Combine(Path.GetTempPath(), "tts-test.wav")
    Private ReadOnly Form As New Form1

    Public Sub New()
        ' Each test starts with neither wave file present, so a test can judge by whether a file
        ' exists; File.Delete does nothing when the file is absent.
        File.Delete(Speaker)
        File.Delete(Saved)
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    ' Waits until espeak-ng has finished the file: its RIFF size then matches its length.
    Private Shared Function WaitForWave(ByVal FileName As String) As Byte()
        ' Polls 300 times at 100 ms, about 30 seconds in all, before giving up with a
        ' TimeoutException that names the file.
        For i = 1 To 300
            If File.Exists(FileName) Then
                Dim Bytes = File.ReadAllBytes(FileName)
                ' Bytes 4 to 7 of a RIFF file hold its length minus 8, so a 10044-byte file counts
                ' as finished once that field reads 10036; requiring more than 44 bytes demands
                ' data past the standard header.
                If Bytes.Length > 44 AndAlso BitConverter.ToInt32(Bytes, 4) = Bytes.Length - 8 Then Return Bytes
            End If
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException(FileName)
    End Function

    Private Function SpeakTextBox(ByVal Text As String) As Byte()
        ' Without this delete, WaitForWave could return the previous utterance's finished file at
        ' once.
        File.Delete(Speaker)
        Form.TextBox.Text = Text
        Form.ButtonSpeak.PerformClick()
        Return WaitForWave(Speaker)
    End Function

    Private Shared Function Peak(ByVal Wave As Byte()) As Integer
        Dim Max = 0
        ' Starts past the 44-byte header and reads 16-bit samples up to Length - 2, so the last
        ' read stays inside the array; CInt comes before Abs because Math.Abs of Int16.MinValue
        ' would overflow.
        For i = 44 To Wave.Length - 2 Step 2
            Max = Math.Max(Max, Math.Abs(CInt(BitConverter.ToInt16(Wave, i))))
        Next
        Return Max
    End Function

    ' Clicks the item, answering the save dialog it opens with OK or Cancel; returns whether one opened.
    Private Function ClickWithDialog(ByVal Item As ToolStripItem, ByVal Accept As Boolean) As Boolean
        Dim Opened = False
        ' PerformClick blocks while the modal dialog runs, so the answer must come from a timer
        ' that ticks inside the dialog's message loop.
        Dim Answer As New Timer With {.Interval = 200}
        AddHandler Answer.Tick, Sub()
                                    Dim Dialog = Application.OpenForms(Application.OpenForms.Count - 1)
                                    ' While the newest open form is still the main window, nothing
                                    ' has opened yet and the timer keeps ticking.
                                    If Dialog Is Form Then Return
                                    Answer.Stop()
                                    Opened = True
                                    If Accept Then Dialog.AcceptButton.PerformClick() Else Dialog.CancelButton.PerformClick()
                                End Sub
        ' The dialog starts with this name, so accepting it saves to Saved.
        Form.ComDlgSave.FileName = Saved
        Answer.Start()
        Item.PerformClick()
        Answer.Dispose()
        ' If no dialog ever opened, the handler never ran and Opened stays False.
        Return Opened
    End Function

    Private Shared Sub ClickBar(ByVal Bar As ToolStripProgressBar, ByVal X As Integer)
        ' A real click reaches the hosted bar control, as under Mono.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Bar.Control, {New MouseEventArgs(MouseButtons.Left, 1, X, 5, 0)})
    End Sub

    <Fact>
    Public Sub J1_StartOpensTheWindowWithVoicesAndFonts()
        ' Starts the built program under mono; the program must still be running after 5 seconds,
        ' showing that it did not fail at start-up.
        Dim Program = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TexttoSpeechMinimalist.exe") & """")
        Assert.False(Program.WaitForExit(5000))
        Program.Kill()
        Assert.Equal({"File", "Speak"}, Form.MenuStrip.Items.Cast(Of ToolStripItem).Select(Function(Item) Item.Text))
        Assert.Equal(6, Form.ToolStrip.Items.Count)
        Assert.True(Form.ListBoxVoices.Items.Count > 1)
        Assert.Equal(0, Form.ListBoxVoices.SelectedIndex)
        Assert.Equal(Drawing.FontFamily.Families.Length, Form.ListBoxFonts.Items.Count)
    End Sub

    <Fact>
    Public Sub J2_SpeakWritesTheTextBoxSpeech()
        ' More than 10000 bytes means real audio: at 22050 samples a second and 2 bytes each, that
        ' is about 0.23 seconds.
        Assert.True(SpeakTextBox("Hello world").Length > 10000)
    End Sub

    <Fact>
    Public Sub J3_SaveWritesA22kHz16BitMonoWaveThenSpeechGoesBackToTheSpeaker()
        Form.TextBox.Text = "Saved to a file"
        Assert.True(ClickWithDialog(Form.ButtonSave, True))
        Dim Wave = File.ReadAllBytes(Saved)
        ' The header must give 1 channel at offset 22, 22050 Hz at 24 and 16 bits per sample at
        ' 34.
        Assert.Equal(1, BitConverter.ToInt16(Wave, 22))
        Assert.Equal(22050, BitConverter.ToInt32(Wave, 24))
        Assert.Equal(16, BitConverter.ToInt16(Wave, 34))
        Assert.True(Wave.Length > 10000)
        ' The save must not also reach speaker.wav, and the next Speak call must write speaker.wav
        ' again.
        Assert.False(File.Exists(Speaker))
        SpeakTextBox("Back to the speaker")
    End Sub

    <Fact>
    Public Sub J4_SpeakClipboardSpeaksItsText()
        Clipboard.SetText("From the clipboard")
        Form.SpeakClipboardToolStripMenuItem.PerformClick()
        Assert.True(WaitForWave(Speaker).Length > 10000)
    End Sub

    <Fact>
    Public Sub J5_SaveClipboardWritesItsSpeech()
        Clipboard.SetText("Clipboard to a file")
        Assert.True(ClickWithDialog(Form.MenuSaveClipboard, True))
        Assert.True(File.ReadAllBytes(Saved).Length > 10000)
    End Sub

    <Fact>
    Public Sub J6_VolumeBarClickSetsAQuieterVolume()
        Dim Loud = Peak(SpeakTextBox("Volume"))
        ' A click a quarter of the way along must give the bar a Value of 25, and the next
        ' utterance must peak below half its earlier loudness.
        ClickBar(Form.BarVolume, Form.BarVolume.Width \ 4)
        Assert.Equal(25, Form.BarVolume.Value)
        Assert.True(Peak(SpeakTextBox("Volume")) < Loud * 0.5)
    End Sub

    <Fact>
    Public Sub J7_RateBarClickSetsTheRate()
        Dim Normal = SpeakTextBox("The rate of speech").Length
        ' A click at full width must make speech faster and so the file shorter; a click at 0 must
        ' make it slower and the file longer.
        ClickBar(Form.BarRate, Form.BarRate.Width)
        Assert.Equal(20, Form.BarRate.Value)
        Assert.True(SpeakTextBox("The rate of speech").Length < Normal * 0.7)
        ClickBar(Form.BarRate, 0)
        Assert.True(SpeakTextBox("The rate of speech").Length > Normal * 1.4)
    End Sub

    <Fact>
    Public Sub J8_AnotherVoiceSpeaksOtherwise()
        Dim First = SpeakTextBox("Which voice")
        Form.ListBoxVoices.SelectedIndex = Form.ListBoxVoices.Items.IndexOf("English (America)")
        ' The same text spoken by the other voice must give different wave bytes.
        Assert.NotEqual(First, SpeakTextBox("Which voice"))
    End Sub

    <Fact>
    Public Sub J9_FontBoxSetsTheTextBoxFont()
        Form.ListBoxFonts.SelectedIndex = Form.ListBoxFonts.Items.Count - 1
        Assert.Equal(Form.ListBoxFonts.Text, Form.TextBox.Font.Name)
        Assert.Equal(12, Form.TextBox.Font.Size)
    End Sub

    <Fact>
    Public Sub J10_ExitClosesTheWindow()
        Form.MenuExit.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub EmptyTextAndClipboardSpeakNothingAndOpenNoDialog()
        ' With nothing to speak, no dialog may open; the 2-second wait gives any queued espeak-ng
        ' run time to write speaker.wav before its absence is checked.
        Form.TextBox.Text = ""
        Clipboard.Clear()
        Form.ButtonSpeak.PerformClick()
        Form.SpeakClipboardToolStripMenuItem.PerformClick()
        Assert.False(ClickWithDialog(Form.ButtonSave, False))
        Assert.False(ClickWithDialog(Form.MenuSaveClipboard, False))
        Threading.Thread.Sleep(2000)
        Assert.False(File.Exists(Speaker))
    End Sub

    <Fact>
    Public Sub CancelledSaveWritesNothing()
        Form.TextBox.Text = "Not saved"
        ' The dialog does open, but cancelling it must leave no file.
        Assert.True(ClickWithDialog(Form.ButtonSave, False))
        Assert.False(File.Exists(Saved))
    End Sub
End Class
