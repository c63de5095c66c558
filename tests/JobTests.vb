''' <summary>
''' One test a job, reached the way the user reaches it, on MainForm started as the program does.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' A copy of the host's English file, to be opened as the translation.
    ''' </summary>
    Private Shared Function TranslationCopy() As String
        ' A Guid in the name gives each call its own temporary copy, so saves made while testing
        ' never touch the file it was copied from or a copy made by another test.
        Dim fileName As String = IO.Path.Combine(IO.Path.GetTempPath(), "Translation" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.Copy(UI.HostEnglish, fileName)
        Return fileName
    End Function

    <Fact>
    Sub WarningBox_ShownAtStartUntilTurnedOff()
        UI.Run(Sub()
                   UI.OnDialog(Sub(dialog)
                                   Dim warning As WarningBox = Assert.IsType(Of WarningBox)(dialog)
                                   ' Ticking HideCheckBox before OK is what makes WarningBox store
                                   ' "No" for ShowWarning; OK alone stores nothing.
                                   warning.HideCheckBox.Checked = True
                                   warning.ButtonOK.PerformClick()
                               End Sub)
                   UI.Start("ShowWarning", "")
                   Assert.Equal(0, UI.Pending)
                   Assert.Equal("No", Settings.GetSetting(Settings.settingKey.ShowWarning))

                   ' Assigning Nothing to My.Forms.MainForm disposes that instance, and the next
                   ' read of the property builds a new one, so the Show below runs a whole start
                   ' again with "No" already stored.
                   My.Forms.MainForm = Nothing
                   Dim shownAgain As Boolean = False
                   UI.OnDialog(Sub(dialog)
                                   shownAgain = True
                                   dialog.Close()
                               End Sub)
                   My.Forms.MainForm.Show()
                   ' shownAgain stays False only if the fresh start opened no dialog at all.
                   Assert.False(shownAgain)
               End Sub)
    End Sub

    <Fact>
    Sub OpenAsOriginal_WarnsOnANonEnglishNameAndShowsTheFirstMessage()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' The fixed name Original.txt is not an English name, the case the form warns
                   ' about; copying with True replaces a copy left from an earlier run.
                   Dim original As String = IO.Path.Combine(IO.Path.GetTempPath(), "Original.txt")
                   IO.File.Copy(UI.HostEnglish, original, True)
                   UI.Answer(DialogResult.OK, original)
                   UI.Answer(DialogResult.OK)
                   form.OpenOriginalMenu.PerformClick()
                   Assert.Equal(0, UI.Pending)
                   Assert.Equal("English", form.OriginalRichTextBox.Text)
                   Assert.Equal("General", form.SectionLbl.Text)
                   ' A maximum of 9 gives ten positions, one per message of the file, from 0 for
                   ' message 1 to 9 for message 40.
                   Assert.Equal(9, form.MsgTrackBar.Maximum)
                   Assert.True(form.OpenTranslationMenu.Enabled)

                   UI.GoToMessage(form, "11")
                   With form.OriginalRichTextBox
                       ' CD is one of the restricted words taken from the original's banners, and
                       ' message 11 shows it in bold red while its first four characters stay
                       ' plain.
                       .Select(.Text.IndexOf("CD"), 2)
                       Assert.Equal(Color.Red, .SelectionColor)
                       Assert.True(.SelectionFont.Bold)
                       .Select(0, 4)
                       Assert.False(.SelectionFont.Bold)
                   End With
                   ' The section label follows the message shown, and message 11 falls under Main
                   ' window.
                   Assert.Equal("Main window", form.SectionLbl.Text)
               End Sub)
    End Sub

    <Fact>
    Sub OpenAsTranslation_ShowsItAndOffersTheOriginalsVersion()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   UI.Answer(DialogResult.OK, UI.GermanFile)
                   form.OpenTranslationMenu.PerformClick()
                   Assert.Equal(0, UI.Pending)
                   Assert.Equal("Deutsch", form.TranslationRichTextBox.Text)
                   ' The window title ends with the name of the open translation file.
                   Assert.EndsWith(" - EAC_German_001.txt", form.Text)
                   Assert.True(form.DownloadOriginalToolStripMenuItem.Enabled)

                   ' This translation carries version 0.9 / 000 in message 40, not the original's
                   ' 1.0 / 001; accepting the offer replaces it with the original's version, while
                   ' message 1 keeps Alt.
                   UI.Answer(DialogResult.OK, UI.MakeFile("     1 = ""Alt""", "    40 = ""Version 0.9 / 000"""))
                   UI.Answer(DialogResult.Yes)
                   form.OpenTranslationMenu.PerformClick()
                   Assert.Equal(0, UI.Pending)
                   Assert.Equal("Alt", form.TranslationRichTextBox.Text)
                   Assert.Equal("Version 1.0 / 001", form.myTranslator.translationMessages("ID40"))
               End Sub)
    End Sub

    <Fact>
    Sub Editing_StoresTheTextAndShowsItsLengthAndTheOriginalsSpaces()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   UI.GoToMessage(form, "10")
                   form.TranslationRichTextBox.Text = "Datei"
                   ' Each edit of the box goes straight into translationMessages under ID plus the
                   ' message number, with no save needed.
                   Assert.Equal("Datei", form.myTranslator.translationMessages("ID10"))
                   ' Length is shown as translation over original in percent, cut to a whole
                   ' number: Datei has 5 characters against 9 in the original Open file, 5/9 =
                   ' 55.5, shown as 55%.
                   Assert.Equal("55%", form.RightStatusLabel.Text)
                   Assert.Equal("_1292099932_bullet_green", form.IndicatorLabel.Image.Tag)

                   UI.GoToMessage(form, "12")
                   Assert.Equal("2 space(s) before the message. 1 space(s) after the message. ", form.LeftStatusLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Sub Navigation_MovesByEveryMeansTheUserHas()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' Messages 1 to 4, 10 and 40 get text here, so 11 to 14 are the blanks the
                   ' blank steps move between.
                   form.myTranslator.ReadTranslationFile(UI.MakeFile("     1 = ""a""", "     2 = ""b""", "     3 = ""c""", "     4 = ""d""", "    10 = ""e""", "    40 = ""f"""))
                   Dim press As Action(Of Keys) = Sub(key) UI.CallPrivate(form, "OnKeyDown", New KeyEventArgs(key))
                   Dim steps As New List(Of Action) From {
                       Sub() press(Keys.PageDown), Sub() form.NextButton.PerformClick(), Sub() form.NavigationMenuNext.PerformClick(),
                       Sub() press(Keys.PageUp), Sub() form.PreviousButton.PerformClick(), Sub() form.NavigationMenuPrev.PerformClick(),
                       Sub() press(Keys.Control Or Keys.PageDown), Sub() form.NextBlankButton.PerformClick(), Sub() form.NavigationMenuNextBlank.PerformClick(),
                       Sub() press(Keys.Control Or Keys.PageUp), Sub() form.PreviousBlankButton.PerformClick(), Sub() form.NavigationMenuPrevBlank.PerformClick(),
                       Sub() UI.CallPrivate(form.TranslationRichTextBox, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)),
                       Sub() UI.CallPrivate(form.TranslationRichTextBox, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))}
                   Dim visited As New List(Of String)
                   For Each stepTaken As Action In steps
                       stepTaken()
                       visited.Add(form.MsgNrTextBox.Text)
                   Next
                   ' Traced from message 1: three forward steps reach 4, three back steps return
                   ' to 1, Ctrl+PgDn skips the filled 10 to the blank 11, two more reach 13, two
                   ' back reach 11, the third finds no blank before 11 and stays, and the wheel
                   ' goes to 12 and back to 11.
                   Assert.Equal({"2", "3", "4", "3", "2", "1", "11", "12", "13", "12", "11", "11", "12", "11"}, visited)

                   form.MsgTrackBar.Value = 9
                   ' Setting Value alone does not raise Scroll, so OnScroll is called as a user's
                   ' drag would; position 9 is message 40.
                   UI.CallPrivate(form.MsgTrackBar, "OnScroll", EventArgs.Empty)
                   Assert.Equal("40", form.MsgNrTextBox.Text)

                   UI.GoToMessage(form, "12")
                   form.TranslationRichTextBox.Text = "edited"
                   form.NavigationMenuNext.PerformClick()
                   form.NavigationMenuNext.PerformClick()
                   ' From 14, two messages past the edit, Home brings the form back to 12, the
                   ' message whose text was changed.
                   press(Keys.Home)
                   Assert.Equal("12", form.MsgNrTextBox.Text)
                   form.NextButton.PerformClick()
                   ' GoBack returns to the message shown before the last move, 12 after Next went
                   ' to 13.
                   form.GoBackButton.PerformClick()
                   Assert.Equal("12", form.MsgNrTextBox.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SaveAndSaveAs_WriteTheTranslationInTheOriginalsLayout()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   Dim translation As String = TranslationCopy()
                   UI.Answer(DialogResult.OK, translation)
                   form.OpenTranslationMenu.PerformClick()
                   form.TranslationRichTextBox.Text = "Deutsch"
                   form.SaveMenu.PerformClick()
                   Dim saved() As String = IO.File.ReadAllLines(translation)
                   ' Index 14 holds message 1 because the fourteen lines above it are written as
                   ' in the original, and so is the last line.
                   Assert.Equal("     1 = ""Deutsch""", saved(14))
                   Dim original() As String = IO.File.ReadAllLines(UI.HostEnglish)
                   Assert.Equal(original.Take(14), saved.Take(14))
                   Assert.Equal(original.Last(), saved.Last())

                   Dim proposed As String = Nothing
                   Dim newName As String = translation & ".new"
                   ' The handler reads the name the Save As dialog proposes, puts a new one next
                   ' to the translation in its place and accepts.
                   UI.OnDialog(Sub(dialog)
                                   proposed = UI.FileNameBox(dialog).Text
                                   UI.FileNameBox(dialog).Text = newName
                                   dialog.AcceptButton.PerformClick()
                               End Sub)
                   form.SaveAsMenu.PerformClick()
                   ' The proposed name is English, not the open file's Guid-based name, and the
                   ' file written under the new name matches the saved one line for line.
                   Assert.Equal("English", proposed)
                   Assert.Equal(saved, IO.File.ReadAllLines(newName))
                   Assert.EndsWith(" - " & IO.Path.GetFileName(newName), form.Text)
               End Sub)
    End Sub

    <Fact>
    Sub Closing_AsksOnlyWithUnsavedEditsAndKeepsTheLastFolder()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' With no edits the form closes without asking anything.
                   form.Close()
                   Assert.True(form.IsDisposed)

                   Dim lastFolder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
                   ' The new folder gets a copy named English.txt, an original the start can open
                   ' from that folder.
                   IO.File.Copy(UI.HostEnglish, IO.Path.Combine(lastFolder, "English.txt"))
                   form = UI.Start("UseLastFolder", "True", "DefaultFolder", lastFolder)
                   form.TranslationRichTextBox.Text = "edited"
                   UI.Answer(DialogResult.Cancel)
                   form.QuitToolStripMenuItem.PerformClick()
                   Assert.Equal(0, UI.Pending)
                   ' Cancel on the unsaved-edit question keeps the form open with its edit.
                   Assert.False(form.IsDisposed)

                   Dim translation As String = TranslationCopy()
                   UI.Answer(DialogResult.OK, translation)
                   form.OpenTranslationMenu.PerformClick()
                   form.TranslationRichTextBox.Text = "Deutsch"
                   UI.Answer(DialogResult.Yes)
                   ' Yes saves the edit into the open translation before closing, as the file's
                   ' lines then show.
                   form.Close()
                   Assert.True(form.IsDisposed)
                   Assert.Contains("     1 = ""Deutsch""", IO.File.ReadAllLines(translation))
                   ' With UseLastFolder on, closing stores the folder of the translation last
                   ' opened as DefaultFolder.
                   Assert.Equal(IO.Path.GetDirectoryName(translation), Settings.GetSetting(Settings.settingKey.DefaultFolder))
               End Sub)
    End Sub

    <Fact>
    Sub Options_OkStoresAndAppliesThemCancelChangesNothing()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   UI.OnDialog(Sub(dialog)
                                   Dim options As OptionForm = Assert.IsType(Of OptionForm)(dialog)
                                   ' SelectedItem is set as a string, the kind of item the size
                                   ' list holds; OK writes each option to the option file and
                                   ' applies it to the open form.
                                   options.SizeComboBox.SelectedItem = "12"
                                   options.LengthTextBox.Text = "80"
                                   options.FTPTextBox.Text = "http://127.0.0.1/files/"
                                   options.FolderCheckBox.Checked = True
                                   options.ButtonOK.PerformClick()
                               End Sub)
                   form.OptionMenu.PerformClick()
                   Assert.Equal(12, form.TranslationRichTextBox.Font.Size)
                   Assert.Equal(80, form.myTranslator.MessageLength)
                   Assert.Equal("http://127.0.0.1/files/", form.ftpURL)
                   Assert.True(form.useLastFolder)
                   Assert.Equal("12", Settings.GetSetting(Settings.settingKey.FontSize))
                   Assert.Equal("80", Settings.GetSetting(Settings.settingKey.MessageLength))
                   Assert.Equal("True", Settings.GetSetting(Settings.settingKey.UseLastFolder))

                   UI.OnDialog(Sub(dialog)
                                   Dim options As OptionForm = CType(dialog, OptionForm)
                                   options.SizeComboBox.SelectedItem = "16"
                                   options.LengthTextBox.Text = "90"
                                   options.ButtonCancel.PerformClick()
                               End Sub)
                   form.OptionMenu.PerformClick()
                   ' Cancel leaves the form and the stored MessageLength at the values OK set
                   ' before.
                   Assert.Equal(12, form.TranslationRichTextBox.Font.Size)
                   Assert.Equal(80, form.myTranslator.MessageLength)
                   Assert.Equal("80", Settings.GetSetting(Settings.settingKey.MessageLength))

                   ' A stored font that is not installed is kept when OK is pressed.
                   form.Close()
                   form = UI.Start("FontName", "NoSuchFont")
                   UI.OnDialog(Sub(dialog) CType(dialog, OptionForm).ButtonOK.PerformClick())
                   ' A font name that is not installed stays stored after OK, and the size stored
                   ' with it is 8.
                   form.OptionMenu.PerformClick()
                   Assert.Equal("NoSuchFont", Settings.GetSetting(Settings.settingKey.FontName))
                   Assert.Equal("8", Settings.GetSetting(Settings.settingKey.FontSize))
               End Sub)
    End Sub

    <Fact>
    Sub DeleteOptionFile_DeletesItAndReadsTheDefaults()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start("FontSize", "12")
                   ' Deleting the option file brings the defaults back at once: ShowWarning reads
                   ' empty and the font size drops from the stored 12 to 8.
                   form.ResetMenu.PerformClick()
                   Assert.Equal("Option file deleted.", form.LeftStatusLabel.Text)
                   Assert.Equal(String.Empty, Settings.GetSetting(Settings.settingKey.ShowWarning))
                   Assert.Equal(8, form.OriginalRichTextBox.Font.Size)
               End Sub)
    End Sub

    <Fact>
    Sub ClearMessage_EmptiesTheTranslation()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   form.TranslationRichTextBox.Text = "Deutsch"
                   form.ClearMessageMenu.PerformClick()
                   Assert.Equal("", form.TranslationRichTextBox.Text)
                   Assert.Equal("", form.myTranslator.translationMessages("ID1"))
               End Sub)
    End Sub

    <Fact>
    Sub SpecialMessages_OfferTheLanguageIdAndARandomIdToCopy()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   UI.GoToMessage(form, "3")
                   ' Message 3 offers the culture's LCID as four uppercase hex digits, e.g. 1033
                   ' gives 0409, and Copy stores it as the translation.
                   Dim languageId As String = My.Application.Culture.LCID.ToString("X4")
                   Assert.Equal("Your local language id is : " & languageId, form.LeftStatusLabel.Text)
                   form.CopyMenu.PerformClick()
                   Assert.Equal(languageId, form.myTranslator.translationMessages("ID3"))

                   UI.GoToMessage(form, "4")
                   form.CopyMenu.PerformClick()
                   ' Message 4 is offered eight random uppercase hex digits, shown at the end of
                   ' the status text; Copy puts them in the box.
                   Assert.Matches("^[0-9A-F]{8}$", form.TranslationRichTextBox.Text)
                   Assert.EndsWith(form.TranslationRichTextBox.Text, form.LeftStatusLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Sub About_ShowsTheTitleAndVersion()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   Dim shown As AboutBox = Nothing
                   UI.OnDialog(Sub(dialog)
                                   shown = Assert.IsType(Of AboutBox)(dialog)
                                   Assert.Equal(My.Application.Info.Title, shown.TitleLabel.Text)
                                   Assert.Equal("Version 1.0.0.0", shown.VersionLabel.Text)
                                   ' Setting DialogResult closes the modal About box, so the menu
                                   ' click can return.
                                   dialog.DialogResult = DialogResult.OK
                               End Sub)
                   form.AboutMenu.PerformClick()
                   Assert.NotNull(shown)
               End Sub)
    End Sub

End Class
