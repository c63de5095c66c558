''' <summary>
''' The rules of MainForm that the jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Sub BlankNavigation_StopsAtTheEndsOfTheFile()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' Only messages 1 and 40 are blank here, so Previous blank from 1 finds nothing
                   ' and stays, and Next blank from 14 lands on 40, then stays there.
                   form.myTranslator.ReadTranslationFile(UI.MakeFile("     2 = ""b""", "     3 = ""c""", "     4 = ""d""", "    10 = ""e""", "    11 = ""f""", "    12 = ""g""", "    13 = ""h""", "    14 = ""i"""))
                   form.PreviousBlankButton.PerformClick()
                   Assert.Equal("1", form.MsgNrTextBox.Text)
                   UI.GoToMessage(form, "14")
                   form.NextBlankButton.PerformClick()
                   Assert.Equal("40", form.MsgNrTextBox.Text)
                   form.NextBlankButton.PerformClick()
                   Assert.Equal("40", form.MsgNrTextBox.Text)
                   UI.GoToMessage(form, "3")
                   form.PreviousBlankButton.PerformClick()
                   Assert.Equal("1", form.MsgNrTextBox.Text)

                   ' Filling message 40 leaves no blank after 12, so Next blank keeps the current
                   ' message.
                   form.myTranslator.translationMessages("ID40") = "j"
                   UI.GoToMessage(form, "12")
                   form.NextBlankButton.PerformClick()
                   Assert.Equal("12", form.MsgNrTextBox.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SizeIndicator_IsGreenUpToTheOriginalYellowUpTo130PercentThenRed()
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' Message 10's original has nine characters; nine typed stay green, eleven and
                   ' twelve turn yellow, and thirteen give 13/9 = 144% and red.
                   UI.GoToMessage(form, "10")
                   Dim bullet As Func(Of String, Object) = Function(text)
                                                               form.TranslationRichTextBox.Text = text
                                                               Return If(form.IndicatorLabel.Image Is Nothing, Nothing, form.IndicatorLabel.Image.Tag)
                                                           End Function
                   Assert.Equal("_1292099932_bullet_green", bullet("123456789"))
                   Assert.Equal("_1292099939_bullet_yellow", bullet("12345678901"))
                   Assert.Equal("_1292099939_bullet_yellow", bullet("123456789012"))
                   Assert.Equal("_1292099922_bullet_red", bullet("1234567890123"))
                   Assert.Equal("144%", form.RightStatusLabel.Text)
                   ' An empty translation leaves the indicator with no image, so the function
                   ' returns Nothing instead of a tag.
                   Assert.Null(bullet(""))
               End Sub)
    End Sub

End Class
