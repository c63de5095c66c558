''' <summary>
''' Two tests drive MainForm's menu items on the UI module's single STA thread, each after a fresh
''' option file, with the local server from UI.Server answering the web requests. One checks that
''' the service reply fills the translation; the other downloads an original and then checks that a
''' version-999 request keeps the old one.
''' </summary>
Public Class WebTests

    <Fact>
    Sub GetBingTranslation_FillsTheTranslationWithTheServiceReply()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   My.Settings("EACtranslator_net_bing_api_BingService") = UI.Server & "soap.asmx"
                   form.myTranslator.ReadTranslationFile(UI.GermanFile)
                   form.GetbTranslationMenu.PerformClick()
                   Assert.Equal("[de] English", form.TranslationRichTextBox.Text)
                   Assert.Equal("[de] English", form.myTranslator.translationMessages("ID1"))
               End Sub)
    End Sub

    <Fact>
    Sub DownloadOriginal_OpensTheDownloadedFileOrKeepsTheOldOriginal()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start("FtpLocation", UI.Server & "langver/")
                   Dim downloaded As String = IO.Path.Combine(Settings.GetUserDataPath(), "EAC_001.txt")
                   ' The file is deleted first so that the Exists check proves this download wrote
                   ' it.
                   IO.File.Delete(downloaded)
                   ' The answer is queued before the click because the modal open dialog blocks
                   ' PerformClick until the timer answers it.
                   UI.Answer(DialogResult.OK, UI.GermanFile)
                   form.OpenTranslationMenu.PerformClick()
                   form.DownloadGermanToolStripMenuItem.PerformClick()
                   Assert.True(IO.File.Exists(downloaded))
                   Assert.Equal("Deutsch", form.OriginalRichTextBox.Text)

                   form.myTranslator.ReadTranslationFile(UI.MakeFile("    40 = ""Version 9.9 / 999"""))
                   ' This answers whichever modal box the second download raises, so that the
                   ' click returns.
                   UI.Answer(DialogResult.OK)
                   form.DownloadEnglishToolStripMenuItem.PerformClick()
                   Assert.False(IO.File.Exists(IO.Path.Combine(Settings.GetUserDataPath(), "EAC_999.txt")))
                   Assert.Equal("Deutsch", form.OriginalRichTextBox.Text)
               End Sub)
    End Sub

End Class
