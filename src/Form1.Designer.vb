<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ComDlgSave = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ButtonSpeak = New System.Windows.Forms.ToolStripButton
        Me.ButtonSave = New System.Windows.Forms.ToolStripButton
        Me.BarVolume = New System.Windows.Forms.ToolStripProgressBar
        Me.ListBoxVoices = New System.Windows.Forms.ToolStripComboBox
        Me.BarRate = New System.Windows.Forms.ToolStripProgressBar
        Me.ListBoxFonts = New System.Windows.Forms.ToolStripComboBox
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSpeakTextBox = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeakClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.ToolTipSpeak = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComDlgSave
        '
        Me.ComDlgSave.DefaultExt = "wav"
        Me.ComDlgSave.FileName = "MyTextToSpeech"
        Me.ComDlgSave.Filter = "Wave File | *.wav"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonSpeak, Me.ButtonSave, Me.BarVolume, Me.ListBoxVoices, Me.BarRate, Me.ListBoxFonts})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(572, 25)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 3
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'ButtonSpeak
        '
        Me.ButtonSpeak.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonSpeak.Image = CType(resources.GetObject("ButtonSpeak.Image"), System.Drawing.Image)
        Me.ButtonSpeak.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSpeak.Name = "ButtonSpeak"
        Me.ButtonSpeak.Size = New System.Drawing.Size(23, 22)
        Me.ButtonSpeak.Text = "Speak"
        '
        'ButtonSave
        '
        Me.ButtonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(23, 22)
        Me.ButtonSave.Text = "Save to Wave"
        '
        'BarVolume
        '
        Me.BarVolume.Name = "BarVolume"
        Me.BarVolume.Size = New System.Drawing.Size(100, 22)
        Me.BarVolume.Step = 1
        Me.BarVolume.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.BarVolume.ToolTipText = "Volume"
        Me.BarVolume.Value = 100
        '
        'ListBoxVoices
        '
        Me.ListBoxVoices.Name = "ListBoxVoices"
        Me.ListBoxVoices.Size = New System.Drawing.Size(121, 25)
        '
        'BarRate
        '
        Me.BarRate.Maximum = 21
        Me.BarRate.Name = "BarRate"
        Me.BarRate.Size = New System.Drawing.Size(100, 22)
        Me.BarRate.Step = 1
        Me.BarRate.ToolTipText = "Rate of Speech"
        Me.BarRate.Value = 11
        '
        'ListBoxFonts
        '
        Me.ListBoxFonts.Name = "ListBoxFonts"
        Me.ListBoxFonts.Size = New System.Drawing.Size(121, 25)
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.SpeakToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(572, 24)
        Me.MenuStrip.TabIndex = 4
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSave, Me.MenuSaveClipboard, Me.MenuExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(35, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuSave
        '
        Me.MenuSave.Name = "MenuSave"
        Me.MenuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSave.Size = New System.Drawing.Size(246, 22)
        Me.MenuSave.Text = "Save to Wav..."
        '
        'MenuSaveClipboard
        '
        Me.MenuSaveClipboard.Name = "MenuSaveClipboard"
        Me.MenuSaveClipboard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.MenuSaveClipboard.Size = New System.Drawing.Size(246, 22)
        Me.MenuSaveClipboard.Text = "Save Clipboard to Wav..."
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(208, 22)
        Me.MenuExit.Text = "Exit"
        '
        'SpeakToolStripMenuItem
        '
        Me.SpeakToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSpeakTextBox, Me.SpeakClipboardToolStripMenuItem})
        Me.SpeakToolStripMenuItem.Name = "SpeakToolStripMenuItem"
        Me.SpeakToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.SpeakToolStripMenuItem.Text = "Speak"
        '
        'MenuSpeakTextBox
        '
        Me.MenuSpeakTextBox.Name = "MenuSpeakTextBox"
        Me.MenuSpeakTextBox.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSpeakTextBox.Size = New System.Drawing.Size(230, 22)
        Me.MenuSpeakTextBox.Text = "Speak Text Box"
        '
        'SpeakClipboardToolStripMenuItem
        '
        Me.SpeakClipboardToolStripMenuItem.Name = "SpeakClipboardToolStripMenuItem"
        Me.SpeakClipboardToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.SpeakClipboardToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SpeakClipboardToolStripMenuItem.Text = "Speak Clipboard"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(572, 246)
        Me.Panel1.TabIndex = 5
        '
        'TextBox
        '
        Me.TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox.Location = New System.Drawing.Point(0, 0)
        Me.TextBox.Multiline = True
        Me.TextBox.Name = "TextBox"
        Me.TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox.Size = New System.Drawing.Size(572, 246)
        Me.TextBox.TabIndex = 1
        '
        'ToolTipSpeak
        '
        Me.ToolTipSpeak.IsBalloon = True
        Me.ToolTipSpeak.ToolTipTitle = "Clipboard Contents"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 295)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(2, 0)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "Form1"
        Me.Text = "CYVEDEX Speech v0.2a"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComDlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonSpeak As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents MenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSpeakTextBox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarVolume As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolTipSpeak As System.Windows.Forms.ToolTip
    Friend WithEvents ListBoxVoices As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents BarRate As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ListBoxFonts As System.Windows.Forms.ToolStripComboBox

End Class
