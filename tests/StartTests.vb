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
               End Sub)
    End Sub

End Class
