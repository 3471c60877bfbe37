' Speaks text from the text box or the clipboard through one shared SpVoice, or renders it to a
' WAVE file picked in a save dialog. The voice list box, the two bars and the font list change
' that same voice object or the text box font. Form1_Load fills ListVoiceTokens and the voice list
' box in the same order, so a list index selects its token. The load must run before any voice
' selection handler reads that list.
Option Explicit On
Option Strict On
Imports SpeechLib
Imports System.Drawing
Imports System.Windows.Forms

Public Class Form1
#Region " Form Code "
    Private WithEvents Voice As New SpVoice
    ''' <summary>
    ''' Kept in the same order as ListBoxVoices items, so SelectedIndex indexes it directly.
    ''' </summary>
    Private ListVoiceTokens As ISpeechObjectTokens
    Private Sub Speak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpeak.Click, MenuSpeakTextBox.Click
        ' In VB, a string compared with Nothing counts as empty, so empty text is skipped.
        If TextBox.Text <> Nothing Then
            ' The async flag makes the call return at once, so the form stays responsive while
            ' speaking.
            Voice.Speak(TextBox.Text, SpeechVoiceSpeakFlags.SVSFlagsAsync)
        End If
        ' Returns keyboard focus to the text box after a button or menu click.
        TextBox.Focus()
    End Sub
    Private Sub SaveToWave(ByVal SpeechText As String)
        If ComDlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sp_FileStream As New SpFileStream
            ' The format is set before Open so the file is created as 22 kHz 16-bit mono.
            sp_FileStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitMono
            sp_FileStream.Open(ComDlgSave.FileName, SpeechStreamFileMode.SSFMCreateForWrite, False)
            ' Sends the voice's output into the file instead of the speakers.
            Me.Voice.AudioOutputStream = sp_FileStream
            ' Without the async flag this call returns only after all speech is in the stream, so it
            ' must come before Close.
            Voice.Speak(SpeechText)
            sp_FileStream.Close()
            sp_FileStream = Nothing
            ' Clearing the stream sends later speech to the default audio output again.
            Voice.AudioOutputStream = Nothing
        End If
    End Sub
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click, MenuSave.Click
        If TextBox.Text <> Nothing Then
            SaveToWave(TextBox.Text)
        End If
        TextBox.Focus()
    End Sub
    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub
    Private Sub SpeakClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakClipboardToolStripMenuItem.Click
        If My.Computer.Clipboard.ContainsText = True Then
            Voice.Speak(My.Computer.Clipboard.GetText, SpeechVoiceSpeakFlags.SVSFlagsAsync)
        End If
    End Sub
    Private Sub MenuSaveClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveClipboard.Click
        If My.Computer.Clipboard.ContainsText = True Then
            SaveToWave(My.Computer.Clipboard.GetText)
        End If
        TextBox.Focus()
    End Sub
    Private Sub VolumeBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BarVolume.MouseDown
        ' The click position becomes a percentage of the bar width; for example, x=50 on a
        ' 200-pixel bar gives 25.
        BarVolume.Value = CInt(e.X * 100 / BarVolume.Width)
        Voice.Volume = BarVolume.Value
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono's tool strip hands no mouse-down from a hosted bar on to its item.
        AddHandler BarVolume.Control.MouseDown, AddressOf VolumeBar_MouseDown
        AddHandler BarRate.Control.MouseDown, AddressOf BarRate_MouseDown
        ListVoiceTokens = Voice.GetVoices("", "") ' Get a list of voices
        Dim i As Integer
        For i = 0 To ListVoiceTokens.Count - 1
            ListBoxVoices.Items.Add(ListVoiceTokens.Item(i).GetDescription) ' Add a menu item for each voice.
        Next
        ListBoxVoices.SelectedIndex = 0
        Voice.Voice = ListVoiceTokens.Item(ListBoxVoices.SelectedIndex) ' Select the first voice for speaking.
        For Each fnt As FontFamily In FontFamily.Families
            ListBoxFonts.Items.Add(fnt.Name)
        Next
    End Sub
    Private Sub ListVoices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxVoices.SelectedIndexChanged
        Voice.Voice = ListVoiceTokens.Item(ListBoxVoices.SelectedIndex)
    End Sub
    Private Sub BarRate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BarRate.MouseDown
        ' Maps the click position to 0 to 20; for example, x=150 on a 200-pixel bar gives 15.
        BarRate.Value = CInt(e.X / BarRate.Width * 20)
        ' Shifts 0 to 20 into the voice rate range of -10 to 10, so 15 gives a rate of 5.
        Voice.Rate = BarRate.Value - 10
    End Sub
    Private Sub ListBoxFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFonts.SelectedIndexChanged
        ' Every font is shown at a fixed size of 12 points.
        TextBox.Font = New Drawing.Font(ListBoxFonts.Items(ListBoxFonts.SelectedIndex).ToString, 12)
        Voice.Voice = ListVoiceTokens.Item(ListBoxVoices.SelectedIndex)
    End Sub
#End Region
End Class
