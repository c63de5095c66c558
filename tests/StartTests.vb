''' <summary>
''' Checks where MainForm looks for the original at start: with the host's install path it opens the
''' first English file in that path's Languages folder at message 1, and with an install path
''' lacking that folder it falls back to Documents with no original loaded.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Start_OpensTheFirstEnglishFileOfTheHostLanguagesFolder()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   Assert.Equal(IO.Path.Combine(UI.Stubs, "host") & "/Languages", form.defaultFolder)
                   Assert.Equal("English", form.OriginalRichTextBox.Text)
                   Assert.Equal("1", form.MsgNrTextBox.Text)
                   Assert.Equal("General", form.SectionLbl.Text)
                   Assert.NotNull(form.Icon)

                   ' An install path without a Languages folder: the start falls back to Documents,
                   ' with no original, where typing and Ctrl+PgDn do nothing.
                   form.Close()
                   ' A Guid-named folder made just now is empty, so no Languages folder can exist
                   ' under it; the path is stored with a trailing slash.
                   Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\AWSoftware\EAC", "InstallPath", IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName & "/")
                   form = My.Forms.MainForm
                   form.Show()
                   Assert.Equal(My.Computer.FileSystem.SpecialDirectories.MyDocuments, form.defaultFolder)
                   form.TranslationRichTextBox.Text = "typed"
                   UI.CallPrivate(form, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.PageDown))
                   Assert.Equal(0, form.myTranslator.translationMessages.Count)
               End Sub)
    End Sub

End Class
