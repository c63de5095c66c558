<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TranslationRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GetbTranslationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetTranslationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearMessageMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OriginalRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.myOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.mySaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.MsgNrLbl = New System.Windows.Forms.Label()
        Me.MsgNrTextBox = New System.Windows.Forms.TextBox()
        Me.MsgTrackBar = New System.Windows.Forms.TrackBar()
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeftStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MiddleStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RightStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.IndicatorLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainFormMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FilesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenOriginalMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadOriginalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadEnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadGermanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenTranslationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationMenuNextBlank = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationMenuPrevBlank = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationMenuNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationMenuPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationMenuLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckDifferencesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PreviousBlankButton = New System.Windows.Forms.ToolStripButton()
        Me.PreviousButton = New System.Windows.Forms.ToolStripButton()
        Me.NextButton = New System.Windows.Forms.ToolStripButton()
        Me.NextBlankButton = New System.Windows.Forms.ToolStripButton()
        Me.GoBackButton = New System.Windows.Forms.ToolStripButton()
        Me.SectionTitleLbl = New System.Windows.Forms.Label()
        Me.SectionLbl = New System.Windows.Forms.Label()
        Me.TextContextMenuStrip.SuspendLayout()
        CType(Me.MsgTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainStatusStrip.SuspendLayout()
        Me.StatusContextMenuStrip.SuspendLayout()
        Me.MainFormMenuStrip.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TranslationRichTextBox
        '
        Me.TranslationRichTextBox.ContextMenuStrip = Me.TextContextMenuStrip
        Me.TranslationRichTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TranslationRichTextBox.Location = New System.Drawing.Point(275, 129)
        Me.TranslationRichTextBox.Name = "TranslationRichTextBox"
        Me.TranslationRichTextBox.Size = New System.Drawing.Size(260, 180)
        Me.TranslationRichTextBox.TabIndex = 1
        Me.TranslationRichTextBox.Text = ""
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetbTranslationMenu, Me.GetTranslationMenu, Me.ToolStripSeparator2, Me.ClearMessageMenu})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        Me.TextContextMenuStrip.Size = New System.Drawing.Size(218, 76)
        '
        'GetbTranslationMenu
        '
        Me.GetbTranslationMenu.Image = My.Resources.Resources.bing
        Me.GetbTranslationMenu.Name = "GetbTranslationMenu"
        Me.GetbTranslationMenu.Size = New System.Drawing.Size(217, 22)
        Me.GetbTranslationMenu.Text = "Get translation from Bing"
        '
        'GetTranslationMenu
        '
        Me.GetTranslationMenu.Image = My.Resources.Resources.google
        Me.GetTranslationMenu.Name = "GetTranslationMenu"
        Me.GetTranslationMenu.Size = New System.Drawing.Size(217, 22)
        Me.GetTranslationMenu.Text = "Get translation from Google"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(214, 6)
        '
        'ClearMessageMenu
        '
        Me.ClearMessageMenu.Name = "ClearMessageMenu"
        Me.ClearMessageMenu.Size = New System.Drawing.Size(217, 22)
        Me.ClearMessageMenu.Text = "Clear message"
        '
        'OriginalRichTextBox
        '
        Me.OriginalRichTextBox.ContextMenuStrip = Me.TextContextMenuStrip
        Me.OriginalRichTextBox.Location = New System.Drawing.Point(10, 129)
        Me.OriginalRichTextBox.Name = "OriginalRichTextBox"
        Me.OriginalRichTextBox.ReadOnly = True
        Me.OriginalRichTextBox.Size = New System.Drawing.Size(260, 180)
        Me.OriginalRichTextBox.TabIndex = 2
        Me.OriginalRichTextBox.Text = ""
        '
        'myOpenFileDialog
        '
        Me.myOpenFileDialog.DefaultExt = "txt"
        Me.myOpenFileDialog.Filter = "Text files (*.txt)|*.txt"
        '
        'mySaveFileDialog
        '
        Me.mySaveFileDialog.DefaultExt = "txt"
        Me.mySaveFileDialog.Filter = "Text files (*.txt)|*.txt"
        '
        'MsgNrLbl
        '
        Me.MsgNrLbl.AutoSize = True
        Me.MsgNrLbl.Location = New System.Drawing.Point(12, 95)
        Me.MsgNrLbl.Name = "MsgNrLbl"
        Me.MsgNrLbl.Size = New System.Drawing.Size(94, 13)
        Me.MsgNrLbl.TabIndex = 7
        Me.MsgNrLbl.Text = "Message number :"
        '
        'MsgNrTextBox
        '
        Me.MsgNrTextBox.CausesValidation = False
        Me.MsgNrTextBox.Location = New System.Drawing.Point(112, 91)
        Me.MsgNrTextBox.MaxLength = 6
        Me.MsgNrTextBox.Name = "MsgNrTextBox"
        Me.MsgNrTextBox.Size = New System.Drawing.Size(82, 20)
        Me.MsgNrTextBox.TabIndex = 8
        '
        'MsgTrackBar
        '
        Me.MsgTrackBar.Location = New System.Drawing.Point(195, 88)
        Me.MsgTrackBar.Maximum = 0
        Me.MsgTrackBar.Name = "MsgTrackBar"
        Me.MsgTrackBar.Size = New System.Drawing.Size(340, 45)
        Me.MsgTrackBar.TabIndex = 9
        Me.MsgTrackBar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.ContextMenuStrip = Me.StatusContextMenuStrip
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeftStatusLabel, Me.MiddleStatusLabel, Me.RightStatusLabel, Me.IndicatorLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 324)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        Me.MainStatusStrip.ShowItemToolTips = True
        Me.MainStatusStrip.Size = New System.Drawing.Size(547, 22)
        Me.MainStatusStrip.TabIndex = 12
        '
        'StatusContextMenuStrip
        '
        Me.StatusContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenu})
        Me.StatusContextMenuStrip.Name = "StatusContextMenuStrip"
        Me.StatusContextMenuStrip.ShowImageMargin = False
        Me.StatusContextMenuStrip.Size = New System.Drawing.Size(163, 26)
        '
        'CopyMenu
        '
        Me.CopyMenu.Name = "CopyMenu"
        Me.CopyMenu.Size = New System.Drawing.Size(162, 22)
        Me.CopyMenu.Text = "Copy to the message"
        Me.CopyMenu.Visible = False
        '
        'LeftStatusLabel
        '
        Me.LeftStatusLabel.Name = "LeftStatusLabel"
        Me.LeftStatusLabel.Size = New System.Drawing.Size(0, 17)
        Me.LeftStatusLabel.ToolTipText = "Test"
        '
        'MiddleStatusLabel
        '
        Me.MiddleStatusLabel.Name = "MiddleStatusLabel"
        Me.MiddleStatusLabel.Size = New System.Drawing.Size(516, 17)
        Me.MiddleStatusLabel.Spring = True
        '
        'RightStatusLabel
        '
        Me.RightStatusLabel.Name = "RightStatusLabel"
        Me.RightStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'IndicatorLabel
        '
        Me.IndicatorLabel.Image = My.Resources.Resources._1292099932_bullet_green
        Me.IndicatorLabel.Name = "IndicatorLabel"
        Me.IndicatorLabel.Size = New System.Drawing.Size(16, 17)
        '
        'MainFormMenuStrip
        '
        Me.MainFormMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesMenu, Me.NavigationToolStripMenuItem, Me.ToolsMenu, Me.HelpToolStripMenuItem})
        Me.MainFormMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainFormMenuStrip.Name = "MainFormMenuStrip"
        Me.MainFormMenuStrip.Size = New System.Drawing.Size(547, 24)
        Me.MainFormMenuStrip.TabIndex = 13
        '
        'FilesMenu
        '
        Me.FilesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenOriginalMenu, Me.DownloadOriginalToolStripMenuItem, Me.OpenTranslationMenu, Me.FileToolStripSeparator, Me.SaveMenu, Me.SaveAsMenu, Me.ToolStripSeparator1, Me.QuitToolStripMenuItem})
        Me.FilesMenu.Name = "FilesMenu"
        Me.FilesMenu.Size = New System.Drawing.Size(40, 20)
        Me.FilesMenu.Text = "Files"
        '
        'OpenOriginalMenu
        '
        Me.OpenOriginalMenu.Name = "OpenOriginalMenu"
        Me.OpenOriginalMenu.Size = New System.Drawing.Size(219, 22)
        Me.OpenOriginalMenu.Text = "Open as original"
        '
        'DownloadOriginalToolStripMenuItem
        '
        Me.DownloadOriginalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadEnglishToolStripMenuItem, Me.DownloadGermanToolStripMenuItem})
        Me.DownloadOriginalToolStripMenuItem.Enabled = False
        Me.DownloadOriginalToolStripMenuItem.Image = My.Resources.Resources.page_white_get
        Me.DownloadOriginalToolStripMenuItem.Name = "DownloadOriginalToolStripMenuItem"
        Me.DownloadOriginalToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DownloadOriginalToolStripMenuItem.Text = "Download original file"
        '
        'DownloadEnglishToolStripMenuItem
        '
        Me.DownloadEnglishToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DownloadEnglishToolStripMenuItem.Name = "DownloadEnglishToolStripMenuItem"
        Me.DownloadEnglishToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.DownloadEnglishToolStripMenuItem.Text = "English"
        '
        'DownloadGermanToolStripMenuItem
        '
        Me.DownloadGermanToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DownloadGermanToolStripMenuItem.Name = "DownloadGermanToolStripMenuItem"
        Me.DownloadGermanToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.DownloadGermanToolStripMenuItem.Text = "German"
        '
        'OpenTranslationMenu
        '
        Me.OpenTranslationMenu.Name = "OpenTranslationMenu"
        Me.OpenTranslationMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenTranslationMenu.Size = New System.Drawing.Size(219, 22)
        Me.OpenTranslationMenu.Text = "Open as translation"
        '
        'FileToolStripSeparator
        '
        Me.FileToolStripSeparator.Name = "FileToolStripSeparator"
        Me.FileToolStripSeparator.Size = New System.Drawing.Size(216, 6)
        '
        'SaveMenu
        '
        Me.SaveMenu.Name = "SaveMenu"
        Me.SaveMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenu.Size = New System.Drawing.Size(219, 22)
        Me.SaveMenu.Text = "Save"
        '
        'SaveAsMenu
        '
        Me.SaveAsMenu.Name = "SaveAsMenu"
        Me.SaveAsMenu.Size = New System.Drawing.Size(219, 22)
        Me.SaveAsMenu.Text = "Save as..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(216, 6)
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.QuitToolStripMenuItem.Text = "Quit"
        '
        'NavigationToolStripMenuItem
        '
        Me.NavigationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NavigationMenuNextBlank, Me.NavigationMenuPrevBlank, Me.NavigationMenuNext, Me.NavigationMenuPrev, Me.NavigationMenuLast})
        Me.NavigationToolStripMenuItem.Name = "NavigationToolStripMenuItem"
        Me.NavigationToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.NavigationToolStripMenuItem.Text = "Navigation"
        '
        'NavigationMenuNextBlank
        '
        Me.NavigationMenuNextBlank.Image = My.Resources.Resources.resultset_last
        Me.NavigationMenuNextBlank.Name = "NavigationMenuNextBlank"
        Me.NavigationMenuNextBlank.ShortcutKeyDisplayString = "Ctrl+PgDn"
        Me.NavigationMenuNextBlank.Size = New System.Drawing.Size(304, 22)
        Me.NavigationMenuNextBlank.Text = "Go to the next blank message"
        '
        'NavigationMenuPrevBlank
        '
        Me.NavigationMenuPrevBlank.Image = My.Resources.Resources.resultset_first
        Me.NavigationMenuPrevBlank.Name = "NavigationMenuPrevBlank"
        Me.NavigationMenuPrevBlank.ShortcutKeyDisplayString = "Ctrl+PgUp"
        Me.NavigationMenuPrevBlank.Size = New System.Drawing.Size(304, 22)
        Me.NavigationMenuPrevBlank.Text = "Go to the previous blank message"
        '
        'NavigationMenuNext
        '
        Me.NavigationMenuNext.Image = My.Resources.Resources.resultset_next
        Me.NavigationMenuNext.Name = "NavigationMenuNext"
        Me.NavigationMenuNext.ShortcutKeyDisplayString = "PgDn"
        Me.NavigationMenuNext.Size = New System.Drawing.Size(304, 22)
        Me.NavigationMenuNext.Text = "Go to the next message"
        '
        'NavigationMenuPrev
        '
        Me.NavigationMenuPrev.Image = My.Resources.Resources.resultset_previous
        Me.NavigationMenuPrev.Name = "NavigationMenuPrev"
        Me.NavigationMenuPrev.ShortcutKeyDisplayString = "PgUp"
        Me.NavigationMenuPrev.Size = New System.Drawing.Size(304, 22)
        Me.NavigationMenuPrev.Text = "Go to the previous massage"
        '
        'NavigationMenuLast
        '
        Me.NavigationMenuLast.Image = My.Resources.Resources.arrow_undo
        Me.NavigationMenuLast.Name = "NavigationMenuLast"
        Me.NavigationMenuLast.ShortcutKeyDisplayString = "Home"
        Me.NavigationMenuLast.Size = New System.Drawing.Size(304, 22)
        Me.NavigationMenuLast.Text = "Go to the last modification"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionMenu, Me.ResetMenu, Me.CheckDifferencesMenu})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(44, 20)
        Me.ToolsMenu.Text = "Tools"
        '
        'OptionMenu
        '
        Me.OptionMenu.Name = "OptionMenu"
        Me.OptionMenu.Size = New System.Drawing.Size(171, 22)
        Me.OptionMenu.Text = "Option"
        '
        'ResetMenu
        '
        Me.ResetMenu.Name = "ResetMenu"
        Me.ResetMenu.Size = New System.Drawing.Size(171, 22)
        Me.ResetMenu.Text = "Delete option file"
        '
        'CheckDifferencesMenu
        '
        Me.CheckDifferencesMenu.Name = "CheckDifferencesMenu"
        Me.CheckDifferencesMenu.Size = New System.Drawing.Size(171, 22)
        Me.CheckDifferencesMenu.Text = "Check differences"
        Me.CheckDifferencesMenu.Visible = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenu, Me.AboutMenu})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpMenu
        '
        Me.HelpMenu.Image = My.Resources.Resources.help
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(175, 22)
        Me.HelpMenu.Text = "EACtranslator help"
        '
        'AboutMenu
        '
        Me.AboutMenu.Name = "AboutMenu"
        Me.AboutMenu.Size = New System.Drawing.Size(175, 22)
        Me.AboutMenu.Text = "About"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviousBlankButton, Me.PreviousButton, Me.NextButton, Me.NextBlankButton, Me.GoBackButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(547, 25)
        Me.MainToolStrip.TabIndex = 14
        '
        'PreviousBlankButton
        '
        Me.PreviousBlankButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousBlankButton.Image = My.Resources.Resources.resultset_first
        Me.PreviousBlankButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousBlankButton.Name = "PreviousBlankButton"
        Me.PreviousBlankButton.Size = New System.Drawing.Size(23, 22)
        Me.PreviousBlankButton.ToolTipText = "Go to the previous blank field (Ctrl+Page Up)"
        '
        'PreviousButton
        '
        Me.PreviousButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousButton.Image = My.Resources.Resources.resultset_previous
        Me.PreviousButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(23, 22)
        Me.PreviousButton.ToolTipText = "Go to the previous field (Page Up)"
        '
        'NextButton
        '
        Me.NextButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextButton.Image = My.Resources.Resources.resultset_next
        Me.NextButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(23, 22)
        Me.NextButton.ToolTipText = "Go to the next button (Page Down)"
        '
        'NextBlankButton
        '
        Me.NextBlankButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextBlankButton.Image = My.Resources.Resources.resultset_last
        Me.NextBlankButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NextBlankButton.Name = "NextBlankButton"
        Me.NextBlankButton.Size = New System.Drawing.Size(23, 22)
        Me.NextBlankButton.ToolTipText = "Go to the next blank field (Ctrl+Page Down)"
        '
        'GoBackButton
        '
        Me.GoBackButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GoBackButton.Image = My.Resources.Resources.arrow_undo
        Me.GoBackButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GoBackButton.Name = "GoBackButton"
        Me.GoBackButton.Size = New System.Drawing.Size(23, 22)
        Me.GoBackButton.ToolTipText = "Go to the last modification (Home)"
        '
        'SectionTitleLbl
        '
        Me.SectionTitleLbl.AutoSize = True
        Me.SectionTitleLbl.Location = New System.Drawing.Point(12, 69)
        Me.SectionTitleLbl.Name = "SectionTitleLbl"
        Me.SectionTitleLbl.Size = New System.Drawing.Size(78, 13)
        Me.SectionTitleLbl.TabIndex = 15
        Me.SectionTitleLbl.Text = "Section name :"
        '
        'SectionLbl
        '
        Me.SectionLbl.AutoSize = True
        Me.SectionLbl.Location = New System.Drawing.Point(109, 69)
        Me.SectionLbl.Name = "SectionLbl"
        Me.SectionLbl.Size = New System.Drawing.Size(0, 13)
        Me.SectionLbl.TabIndex = 16
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 346)
        Me.Controls.Add(Me.SectionLbl)
        Me.Controls.Add(Me.SectionTitleLbl)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.MainFormMenuStrip)
        Me.Controls.Add(Me.MsgNrTextBox)
        Me.Controls.Add(Me.MsgNrLbl)
        Me.Controls.Add(Me.OriginalRichTextBox)
        Me.Controls.Add(Me.TranslationRichTextBox)
        Me.Controls.Add(Me.MsgTrackBar)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(555, 380)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EACtranslator"
        Me.TextContextMenuStrip.ResumeLayout(False)
        CType(Me.MsgTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.StatusContextMenuStrip.ResumeLayout(False)
        Me.MainFormMenuStrip.ResumeLayout(False)
        Me.MainFormMenuStrip.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TranslationRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents OriginalRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents myOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mySaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MsgNrLbl As System.Windows.Forms.Label
    Friend WithEvents MsgNrTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MsgTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MainFormMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FilesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenOriginalMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenTranslationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PreviousBlankButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PreviousButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextBlankButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IndicatorLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RightStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LeftStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MiddleStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DownloadOriginalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationMenuPrevBlank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationMenuNextBlank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationMenuNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigationMenuPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GetTranslationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearMessageMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetbTranslationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectionTitleLbl As System.Windows.Forms.Label
    Friend WithEvents SectionLbl As System.Windows.Forms.Label
    Friend WithEvents DownloadEnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadGermanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoBackButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationMenuLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckDifferencesMenu As System.Windows.Forms.ToolStripMenuItem

End Class
