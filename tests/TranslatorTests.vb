Public Class TranslatorTests

    Private Shared ReadOnly Banner As String = New String("#"c, 52)

    Shared ReadOnly Sample() As String = {Banner, "#" & Space(50) & "#", "#  Language file" & Space(35) & "#", "#" & Space(50) & "#", Banner, "",
        "#    DEMO", "", Banner, "# General #", Banner, "",
        "     1 = ""English""", "     2 = ""English""", "     3 = ""0409""", "     4 = ""00000000""", "    40 = ""Version 1.0 / 001"""}

    <Fact>
    Sub SaveFile_KeepsEveryLineAndMessageInOrder()
        Dim translator As New EACTranslator
        Dim fileName As String = MakeFile(Sample)
        Assert.True(translator.ReadOriginalFile(fileName))
        Assert.True(translator.ReadTranslationFile(fileName))
        translator.SaveFile(fileName)
        Assert.Equal(Sample, IO.File.ReadAllLines(fileName, Text.Encoding.Unicode))
        Assert.Equal("General", translator.sectionMessages("ID1"))
        Assert.Equal("DEMO", translator.restrictedWords.Last())
        Assert.Equal("001", translator.OriginalVersion)
    End Sub

    <Fact>
    Sub CheckModifications_GivesTheChangedMessagesAndKeepsTheTranslation()
        Dim translator As New EACTranslator
        translator.ReadTranslationFile(MakeFile(Sample))
        Dim newFile() As String = Sample.ToArray()
        newFile(13) = "     2 = ""Deutsch"""
        translator.CheckModifications(MakeFile(Sample), MakeFile(newFile))
        Assert.Equal(5, translator.translationMessages.Count)
        Assert.Equal("English", translator.translationMessages("ID2"))
        Assert.Equal({"ID2"}, translator.modifiedMessages.AllKeys)
        Assert.Equal("Deutsch", translator.modifiedMessages("ID2"))
    End Sub

End Class
