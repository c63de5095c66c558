''' <summary>
''' Exercises EACTranslator directly, without the form: reading an original and a translation,
''' saving in the original's layout, wrapping long lines, the MessageLength range, detecting changes
''' between two originals and detecting file encodings. The Sample lines hold a header banner, a
''' restricted-word line, a section banner and five messages, and most tests write their input with
''' MakeFile before reading it. One part also drives the form's Check differences menu.
''' </summary>
Public Class TranslatorTests

    Private Shared ReadOnly Banner As String = New String("#"c, 52)

    ''' <summary>
    ''' Reading Sample yields section General for message 1 from the "# General #" banner, DEMO as
    ''' the last restricted word from the line under the header, and version 001 from the part after
    ''' the slash in message 40.
    ''' </summary>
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
        ' A read followed by a save with no edits must give back the file line for line, banners
        ' and blank lines included.
        Assert.Equal(Sample, IO.File.ReadAllLines(fileName, Text.Encoding.Unicode))
        Assert.Equal("General", translator.sectionMessages("ID1"))
        Assert.Equal("DEMO", translator.restrictedWords.Last())
        Assert.Equal("001", translator.OriginalVersion)
    End Sub

    <Fact>
    Sub CheckModifications_GivesTheChangedMessagesAndKeepsTheTranslation()
        Dim translator As New EACTranslator
        translator.ReadTranslationFile(MakeFile(Sample))
        ' ToArray copies Sample, so changing index 13, the line of message 2, leaves the shared
        ' array intact for the old file and later tests.
        Dim newFile() As String = Sample.ToArray()
        newFile(13) = "     2 = ""Deutsch"""
        translator.CheckModifications(MakeFile(Sample), MakeFile(newFile))
        ' Message 2 keeps its translated text English; only its new original text, Deutsch, lands
        ' in modifiedMessages, and the other four messages are absent there.
        Assert.Equal(5, translator.translationMessages.Count)
        Assert.Equal("English", translator.translationMessages("ID2"))
        Assert.Equal({"ID2"}, translator.modifiedMessages.AllKeys)
        Assert.Equal("Deutsch", translator.modifiedMessages("ID2"))

        ' Tools > Check differences compares the open original with the older one the user picks.
        UI.Run(Sub()
                   Dim form As MainForm = UI.Start()
                   ' Message 10 differs from the older file's Open and is reported with its
                   ' current text Open file; message 11 matches and is not listed.
                   UI.Answer(DialogResult.OK, UI.MakeFile("    10 = ""Open""", "    11 = ""Read the CD and copy every Track to the disk"""))
                   form.CheckDifferencesMenu.PerformClick()
                   Assert.Equal("Open file", form.myTranslator.modifiedMessages("ID10"))
                   Assert.DoesNotContain("ID11", form.myTranslator.modifiedMessages.AllKeys)
               End Sub)
    End Sub

    <Fact>
    Sub MessageLength_KeepsTheOldValueOutside21To199()
        Dim translator As New EACTranslator
        ' MessageLength starts at 60, and a value outside 21 to 199 is dropped: 20 keeps 60, and
        ' 200 after 199 keeps 199.
        translator.MessageLength = 20
        Assert.Equal(60, translator.MessageLength)
        translator.MessageLength = 21
        Assert.Equal(21, translator.MessageLength)
        translator.MessageLength = 199
        Assert.Equal(199, translator.MessageLength)
        translator.MessageLength = 200
        Assert.Equal(199, translator.MessageLength)
    End Sub

    <Fact>
    Sub SaveFile_WrapsLongMessagesAtASpaceOrHard()
        ' With a length of 60, message 1 of exactly 60 characters stays on one line; message 2 of
        ' 66 breaks after the space, which stays on the first piece; messages 3 and 4 have no
        ' space and are cut every 60 characters, 130 giving 60, 60 and 10. Continuation pieces
        ' start with nine spaces, and every piece but the last ends with a quote and a plus.
        Dim atSpace As String = New String("a"c, 55) & " " & New String("b"c, 10)
        Dim fileName As String = MakeFile("     1 = """ & New String("c"c, 60) & """", "     2 = """ & atSpace & """", "     3 = """ & New String("x"c, 130) & """", "     4 = """ & New String("y"c, 120) & """")
        Dim translator As New EACTranslator
        translator.ReadOriginalFile(fileName)
        translator.ReadTranslationFile(fileName)
        translator.SaveFile(fileName)
        Assert.Equal({"     1 = """ & New String("c"c, 60) & """",
                      "     2 = """ & New String("a"c, 55) & " ""+", "         """ & New String("b"c, 10) & """",
                      "     3 = """ & New String("x"c, 60) & """+", "         """ & New String("x"c, 60) & """+", "         """ & New String("x"c, 10) & """",
                      "     4 = """ & New String("y"c, 60) & """+", "         """ & New String("y"c, 60) & """"},
                     IO.File.ReadAllLines(fileName))
    End Sub

    <Fact>
    Sub ReadAndSave_JoinContinuationLinesAndTurnTheCodesIntoCharactersAndBack()
        Dim translator As New EACTranslator
        translator.ReadOriginalFile(UI.HostEnglish)
        translator.ReadTranslationFile(UI.HostEnglish)
        ' Message 13 of the English file spans continuation lines and holds the \n and \" codes;
        ' reading joins the lines and turns the codes into a line feed and quotes, and saving
        ' writes the codes again, so a second read gives the same text.
        Dim expected As String = "This message is long enough to be written on more than one line when it is saved, and it holds a line feed" & vbLf & "and a ""quoted"" word."
        Assert.Equal(expected, translator.originalMessages("ID13"))
        Assert.Equal(expected, translator.translationMessages("ID13"))

        Dim fileName As String = MakeFile()
        translator.SaveFile(fileName)
        Dim saved As String = IO.File.ReadAllText(fileName)
        Assert.Contains("feed\nand", saved)
        Assert.Contains("\""quoted\""", saved)
        translator.ReadTranslationFile(fileName)
        Assert.Equal(expected, translator.translationMessages("ID13"))
    End Sub

    <Fact>
    Sub ReadOriginalFile_TakesSectionNamesAndRestrictedWordsFromTheBanners()
        Dim translator As New EACTranslator
        translator.ReadOriginalFile(UI.HostEnglish)
        Assert.Equal("General", translator.sectionMessages("ID4"))
        Assert.Equal("Main window", translator.sectionMessages("ID10"))
        Assert.Equal("About", translator.sectionMessages("ID40"))
        Assert.Contains("CD", translator.restrictedWords)
        Assert.Contains("Track", translator.restrictedWords)
        Assert.DoesNotContain("General", translator.restrictedWords)
    End Sub

    <Fact>
    Sub GetFileEncoding_FollowsTheByteOrderMark()
        Dim translator As New EACTranslator
        Dim encodingOf As Func(Of Byte(), Text.Encoding) = Function(bytes)
                                                              Dim fileName As String = MakeFile()
                                                              IO.File.WriteAllBytes(fileName, bytes)
                                                              Return translator.GetFileEncoding(fileName)
                                                          End Function
        ' Each byte order mark selects its encoding; the last file starts with no mark and gets
        ' Encoding.Default.
        Assert.Equal(Text.Encoding.UTF8, encodingOf({&HEF, &HBB, &HBF, 65}))
        Assert.Equal(Text.Encoding.BigEndianUnicode, encodingOf({&HFE, &HFF, 0, 65}))
        Assert.Equal(New Text.UTF32Encoding(True, True), encodingOf({0, 0, &HFE, &HFF}))
        Assert.Equal(Text.Encoding.UTF7, encodingOf({&H2B, &H2F, &H76, 65}))
        Assert.Equal(Text.Encoding.Default, encodingOf({65}))

        ' A language file that another program holds open for reading is read all the same.
        Dim heldFile As String = MakeFile(Sample)
        Using held As New IO.FileStream(heldFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Assert.True(translator.ReadOriginalFile(heldFile))
        End Using
    End Sub

End Class
