' Drives the main window of a side-by-side translation editor: an original message file is loaded
' into myTranslator, and the user steps through its messages by index while editing the matching
' translation, which is written back into myTranslator on every text change. ShowMessages is the
' single display routine: each navigation path sets currentPosition and then calls it, and it
' copies lastPosition into backPosition so the go-back command can return to the last edited
' message. Options are read from Settings at load and after a reset, and they set the font, the
' folders, the help and download locations and the translator's parsing options. Save, Save As and
' closing share isFileSaved and tFileName, while the translation helpers either fill the
' translation box from a web service or open a browser page.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports System.Text
Imports System.Net
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports EACtranslator.net.bing.api

Public Class MainForm

    ''' <summary>
    ''' Font name and size are kept as the strings read from settings; SetFont converts the size
    ''' with CInt only when it builds the font.
    ''' </summary>
    Public myFontName As String
    Public myFontSize As String
    ''' <summary>
    ''' Default help and download locations; SetOptions replaces each one with its stored setting
    ''' when that setting is not empty.
    ''' </summary>
    Public helpURL As String = "http://translator-help.example/"
    Public ftpURL As String = "http://www.exactaudiocopy.de/langver/"
    ''' <summary>
    ''' When True, the folder of the last opened translation becomes the start folder of both
    ''' dialogs and is stored when the form closes.
    ''' </summary>
    Public useLastFolder As Boolean
    Public defaultFolder As String

    ''' <summary>
    ''' Index into originalMessages of the message on screen; its translation is read and written
    ''' under GetKey of this index.
    ''' </summary>
    Private currentPosition As Integer = 0
    ''' <summary>
    ''' Index of the message most recently edited, or -1 when nothing has been edited since the last
    ''' translation file was opened.
    ''' </summary>
    Private lastPosition As Integer = -1
    ''' <summary>
    ''' Copy of lastPosition taken each time ShowMessages runs; the go-back command jumps here, so
    ''' it returns to the message edited before the current display.
    ''' </summary>
    Private backPosition As Integer = -1
    ''' <summary>
    ''' Value offered by the copy menu; it is set only while message 3 or 4 is on screen.
    ''' </summary>
    Private specialMessage As String = ""
    ''' <summary>
    ''' Path of the open translation; it stays empty until a translation is opened or saved with
    ''' Save As, and while it is empty Save falls through to Save As.
    ''' </summary>
    Private tFileName As String = String.Empty
    ''' <summary>
    ''' Path of the loaded original, used as one side of the difference check.
    ''' </summary>
    Private oFileName As String = String.Empty
    ''' <summary>
    ''' Translation text as it was when the message was displayed; TextChanged compares against it
    ''' to tell a real edit from a redisplay.
    ''' </summary>
    Private tInitialMsg As String
    ''' <summary>
    ''' Becomes False after any edit that differs from the displayed text; while it is False,
    ''' closing asks whether to save.
    ''' </summary>
    Private isFileSaved As Boolean = True

    Public myTranslator As New EACTranslator

    ''' <summary>
    ''' Commands handled by Navigate; LastMessage jumps back to backPosition rather than to the
    ''' final message.
    ''' </summary>
    Enum NavDirection As Integer
        Forward
        Backward
        NextBlank
        PreviousBlank
        LastMessage
    End Enum

    ''' <summary>
    ''' Language of the original file that DownloadFile fetches.
    ''' </summary>
    Enum Language
        English
        German
    End Enum

    ''' <summary>
    ''' SetOptions must run first so that defaultFolder is set, and after its fallback names an
    ''' existing folder, before the dialogs and the file search use it.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Icon setting
        Me.Icon = My.Resources.dico

        'Reading options
        SetOptions()

        'Initializing file dialog box
        myOpenFileDialog.InitialDirectory = defaultFolder
        mySaveFileDialog.InitialDirectory = defaultFolder

        'Searching original
        Dim myFiles As Collections.ObjectModel.ReadOnlyCollection(Of String)
        ' When several files match English*.txt, only the first one GetFiles returns is opened as
        ' the original.
        myFiles = My.Computer.FileSystem.GetFiles(defaultFolder, FileIO.SearchOption.SearchTopLevelOnly, "English*.txt")
        If myFiles.Count > 0 Then
            OpenOriginalFile(myFiles(0))
        End If

        'Show warning message
        If Settings.GetSetting(Settings.settingKey.ShowWarning) <> "No" Then WarningBox.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Typing a number jumps to that message. Empty or non-numeric input is ignored, and CInt
    ''' normalizes the text, so "007" looks up the key "ID7".
    ''' </summary>
    Private Sub MsgNrTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MsgNrTextBox.KeyUp

        If MsgNrTextBox.Text = "" OrElse Not IsNumeric(MsgNrTextBox.Text) Then
            Exit Sub
        End If

        Dim numMsg As String = "ID" & CInt(MsgNrTextBox.Text).ToString()

        ' A missing key reads as Nothing, which VB's <> treats like an empty string, so unknown
        ' numbers and messages with empty text do nothing. The index walk below is entered only
        ' when the key exists, which is what ends the loop.
        If myTranslator.originalMessages(numMsg) <> "" Then
            Dim i = 0
            Do While myTranslator.originalMessages.GetKey(i) <> numMsg
                i += 1
            Loop
            currentPosition = i
            ShowMessages()
        End If

    End Sub

    ''' <summary>
    ''' Trackbar values are message indexes (its Maximum becomes Count-1 when an original is
    ''' opened), so the value is used directly as currentPosition.
    ''' </summary>
    Private Sub MsgTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsgTrackBar.Scroll

        currentPosition = MsgTrackBar.Value
        ShowMessages()

    End Sub

    Private Sub TranslationRichTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslationRichTextBox.TextChanged

        Dim normalL As Integer
        Dim translationL As Integer

        ' Every keystroke is written straight into translationMessages under the current key, so
        ' the collection always mirrors the box. There is no separate commit step. With no original
        ' loaded there is no key to write under.
        If myTranslator.originalMessages.Count = 0 Then Exit Sub
        myTranslator.translationMessages(myTranslator.originalMessages.GetKey(currentPosition)) = TranslationRichTextBox.Text

        ' Setting the box in ShowMessages also fires this handler; tInitialMsg already holds that
        ' text, so the comparison is equal and a plain redisplay neither marks the file unsaved
        ' nor moves lastPosition.
        If tInitialMsg <> TranslationRichTextBox.Text Then
            isFileSaved = False
            lastPosition = currentPosition
        End If

        'Size indicator
        normalL = OriginalRichTextBox.TextLength
        translationL = TranslationRichTextBox.TextLength

        Select Case translationL
            Case 0
                IndicatorLabel.Image = Nothing
            Case Is <= normalL
                IndicatorLabel.Image = My.Resources._1292099932_bullet_green
            Case normalL To CInt(normalL * 1.3F)
                IndicatorLabel.Image = My.Resources._1292099939_bullet_yellow
            Case Is > CInt(normalL * 1.3F)
                IndicatorLabel.Image = My.Resources._1292099922_bullet_red
        End Select

        ' The ratio is truncated to a whole percent, so 123 characters against an original of 100
        ' show 123%.
        RightStatusLabel.Text = Int(translationL / normalL * 100) & "%"

    End Sub

    ''' <summary>
    ''' PageDown and PageUp step one message. With Ctrl held they jump to the next or previous blank
    ''' translation, and Home returns to backPosition.
    ''' </summary>
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.PageDown
                If e.Control Then
                    Navigate(NavDirection.NextBlank)
                Else
                    Navigate(NavDirection.Forward)
                End If
            Case Keys.PageUp
                If e.Control Then
                    Navigate(NavDirection.PreviousBlank)
                Else
                    Navigate(NavDirection.Backward)
                End If
            Case Keys.Home
                Navigate(NavDirection.LastMessage)
        End Select

    End Sub

    ''' <summary>
    ''' Keys.Next and Keys.Prior are the PageDown and PageUp codes. Marking these keys and Home as
    ''' handled keeps the box from also acting on the keys used for navigation.
    ''' </summary>
    Private Sub TranslationRichTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TranslationRichTextBox.KeyDown

        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Home Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Layout is derived from a base size of 555 by 380, with half of the extra width going to each
    ''' text box. A window 755 wide gives xGap 100: both boxes are 360 wide, the translation box
    ''' sits at left 375 and the trackbar is 535 wide. A height of 480 makes both boxes 280 tall.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim xGap As Integer
        Dim yGap As Integer

        'Resizing horizontal
        xGap = CInt((Me.Width - 555) / 2)
        OriginalRichTextBox.Width = 260 + xGap
        TranslationRichTextBox.Width = 260 + xGap
        TranslationRichTextBox.Left = 275 + xGap
        MsgTrackBar.Width = 335 + xGap * 2

        'Resizing vertical
        yGap = Me.Height - 380
        OriginalRichTextBox.Height = 180 + yGap
        TranslationRichTextBox.Height = 180 + yGap

    End Sub

    ''' <summary>
    ''' Rep stays 0 unless the prompt is shown, which happens only when the user closes with unsaved
    ''' edits; then neither case below matches and the form closes. Yes saves to the known file or
    ''' asks for a path, and cancelling that dialog keeps the form open, as Cancel does.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Rep As Integer

        If e.CloseReason = CloseReason.UserClosing And Not (isFileSaved) Then
            Rep = MsgBox("Your file has not been saved. Do you want to save your changes before closing it?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation)
        End If

        Select Case Rep
            Case MsgBoxResult.Yes
                If tFileName = String.Empty Then
                    If mySaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        myTranslator.SaveFile(mySaveFileDialog.FileName)
                    Else
                        e.Cancel = True
                    End If
                Else
                    myTranslator.SaveFile(tFileName)
                End If
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select

        ' The folder is stored on every close attempt while useLastFolder is on, including an
        ' attempt that was cancelled.
        If useLastFolder Then
            Settings.SetSetting(Settings.settingKey.DefaultFolder, defaultFolder)
        End If

    End Sub

    ''' <summary>
    ''' Wheel down (negative Delta) moves forward and wheel up moves back; a zero Delta does
    ''' nothing.
    ''' </summary>
    Private Sub TranslationRichTextBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TranslationRichTextBox.MouseWheel

        If e.Delta < 0 Then
            Navigate(NavDirection.Forward)
        ElseIf e.Delta > 0 Then
            Navigate(NavDirection.Backward)
        End If

    End Sub

    ''' <summary>
    ''' Reads every option from Settings. It runs at load and again after the settings file is
    ''' deleted, so empty values must fall back: the font becomes sans-serif at size 8, the folder
    ''' becomes Documents, and the translator, help and download fields keep their current values.
    ''' </summary>
    Private Sub SetOptions()

        'Font setting
        myFontName = Settings.GetSetting(Settings.settingKey.FontName)
        myFontSize = Settings.GetSetting(Settings.settingKey.FontSize)
        If myFontName = String.Empty Then myFontName = FontFamily.GenericSansSerif.Name
        If myFontSize = String.Empty Then myFontSize = "8"
        SetFont()

        'Folder setting
        If Settings.GetSetting(Settings.settingKey.UseLastFolder) = "True" Then
            useLastFolder = True
        Else
            useLastFolder = False
        End If

        'Default folder
        If Not (useLastFolder) Then
            ' Registry.GetValue returns Nothing only when the key itself is absent, and then
            ' Documents is used. "Languages" is appended directly, so the stored path is expected
            ' to end with a separator; a Languages folder that is missing falls back below.
            If Registry.GetValue("HKEY_CURRENT_USER\Software\AWSoftware\EAC", "InstallPath", "Empty") IsNot Nothing Then
                defaultFolder = Registry.GetValue("HKEY_CURRENT_USER\Software\AWSoftware\EAC", "InstallPath", "Empty").ToString
                defaultFolder += "Languages"
            Else
                defaultFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            defaultFolder = Settings.GetSetting(Settings.settingKey.DefaultFolder)
        End If
        ' A folder that does not exist (a remembered one that is gone, or an install path without
        ' Languages) falls back to Documents, so GetFiles in Load gets an existing path.
        If Not (Directory.Exists(defaultFolder)) Then
            defaultFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If

        'Setting parameters
        Dim myOption As String

        ' Each translator option is assigned only when it is stored; an empty setting keeps the
        ' translator's current value.
        myOption = Settings.GetSetting(Settings.settingKey.MessageLength)
        If myOption <> String.Empty Then myTranslator.MessageLength = CInt(myOption)

        myOption = Settings.GetSetting(Settings.settingKey.RestrictedWordsHeader)
        If myOption <> String.Empty Then myTranslator.RestrictedHeader = myOption

        myOption = Settings.GetSetting(Settings.settingKey.LFChar)
        If myOption <> String.Empty Then myTranslator.LFChar = myOption

        myOption = Settings.GetSetting(Settings.settingKey.QuoteChar)
        If myOption <> String.Empty Then myTranslator.QuoteChar = myOption

        myOption = Settings.GetSetting(Settings.settingKey.SectionHeader)
        If myOption <> String.Empty Then myTranslator.SectionSharp = myOption

        myOption = Settings.GetSetting(Settings.settingKey.HelpLocation)
        If myOption <> String.Empty Then helpURL = myOption
        myOption = Settings.GetSetting(Settings.settingKey.FtpLocation)
        If myOption <> String.Empty Then ftpURL = myOption

    End Sub

    ''' <summary>
    ''' A single Font instance is built and assigned to both boxes; CInt turns a fractional stored
    ''' size into a whole point size.
    ''' </summary>
    Public Sub SetFont()

        Dim myFont As Font

        myFont = New System.Drawing.Font(myFontName, CInt(myFontSize))
        OriginalRichTextBox.Font = myFont
        TranslationRichTextBox.Font = myFont

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and ReadOriginalFile succeeds. The view is then reset
    ''' to the first message, the trackbar range becomes 0 to Count-1, the translation menu is
    ''' enabled only for a non-empty original, and oFileName is recorded for the difference check.
    ''' On failure nothing on screen changes.
    ''' </summary>
    Private Function OpenOriginalFile(ByVal fileName As String) As Boolean

        Dim Report As Boolean

        If File.Exists(fileName) Then
            Report = myTranslator.ReadOriginalFile(fileName)
            If Report Then
                currentPosition = 0
                ShowMessages()
                MsgTrackBar.Maximum = myTranslator.originalMessages.Count - 1
                If myTranslator.originalMessages.Count > 0 Then
                    OpenTranslationMenu.Enabled = True
                End If
                oFileName = fileName
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The dialog proposes message ID2 of the translation as the file name. Only on OK is the file
    ''' written, its path kept for later plain saves, the title updated and the saved flag set;
    ''' cancelling leaves all of them as they were.
    ''' </summary>
    Private Sub SaveAs()

        mySaveFileDialog.FileName = myTranslator.translationMessages("ID2")
        If mySaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            myTranslator.SaveFile(mySaveFileDialog.FileName)
            tFileName = mySaveFileDialog.FileName
            Me.Text = My.Application.Info.Title & " - " & Path.GetFileName(tFileName)
            isFileSaved = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole view for currentPosition. backPosition takes lastPosition first, so after
    ''' navigation moves away from an edited message, go-back can return to it.
    ''' </summary>
    Private Sub ShowMessages()

        backPosition = lastPosition

        'Searching restricted words
        With OriginalRichTextBox

            Dim cursor As Integer

            'Clean up
            .SelectAll()
            .SelectionColor = System.Drawing.Color.Black
            .SelectionFont = New Font(.SelectionFont, FontStyle.Regular)
            .Text = myTranslator.originalMessages(currentPosition)

            ' Each whole-word match is selected (Find does not select it under Mono), so the color
            ' and font lines apply to that match. The search then resumes past it. The firstCursor
            ' test ends the loop if Find returns the first hit again.
            For Each mySearch As String In myTranslator.restrictedWords
                cursor = .Find(mySearch, RichTextBoxFinds.WholeWord)
                Dim firstCursor As Integer
                firstCursor = cursor
                Do Until cursor < 0
                    .Select(cursor, Len(mySearch))
                    .SelectionColor = System.Drawing.Color.Red
                    .SelectionFont = New Font(.SelectionFont, FontStyle.Bold)
                    cursor += Len(mySearch)
                    cursor = .Find(mySearch, cursor, RichTextBoxFinds.WholeWord)
                    If cursor = firstCursor Then Exit Do
                Loop
            Next

        End With

        'Message
        tInitialMsg = myTranslator.translationMessages(myTranslator.originalMessages.GetKey(currentPosition))
        TranslationRichTextBox.Text = tInitialMsg
        ' The number box shows the key without its "ID" prefix, so "ID12" becomes "12"; the
        ' special cases below test this text.
        MsgNrTextBox.Text = Replace(myTranslator.originalMessages.GetKey(currentPosition), "ID", "")

        'Message track bar
        MsgTrackBar.Value = currentPosition

        'Message section
        SectionLbl.Text = myTranslator.sectionMessages(myTranslator.originalMessages.GetKey(currentPosition))

        'Checking blank-like character at the begin or the end of the message
        Dim spaceCount As Integer = 0
        ' Counts the spaces that LTrim and RTrim strip: "  Save " reports 2 spaces before and 1
        ' after.
        Dim tmpStr As String = OriginalRichTextBox.Text
        If ((Len(tmpStr) - Len(Trim(tmpStr))) > 0) Then
            LeftStatusLabel.Text = String.Empty
            spaceCount = Len(tmpStr) - Len(LTrim(tmpStr))
            If spaceCount > 0 Then LeftStatusLabel.Text = spaceCount & " space(s) before the message. "
            spaceCount = Len(tmpStr) - Len(RTrim(tmpStr))
            If spaceCount > 0 Then LeftStatusLabel.Text &= spaceCount & " space(s) after the message. "
        Else
            LeftStatusLabel.Text = String.Empty
        End If

        ' Message 3 shows the user's culture LCID as four hex digits (1031 becomes "0407"), the
        ' same form the translation helpers parse from ID3. Message 4 offers an 8-character id
        ' from GetRandomId. Either value can be pasted into the translation through CopyMenu.
        If MsgNrTextBox.Text = "3" Then
            specialMessage = My.Application.Culture.LCID.ToString("X4")
            LeftStatusLabel.Text = "Your local language id is : " & specialMessage
            LeftStatusLabel.ToolTipText = "Right click to copy"
            CopyMenu.Visible = True
        ElseIf MsgNrTextBox.Text = "4" Then
            specialMessage = myTranslator.GetRandomId(8)
            LeftStatusLabel.Text = "You can use this random identifier : " & specialMessage
            LeftStatusLabel.ToolTipText = "Right click to copy"
            CopyMenu.Visible = True
        Else
            LeftStatusLabel.ToolTipText = String.Empty
            CopyMenu.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Every move goes through this method and ends in ShowMessages; a move that cannot happen
    ''' leaves both the position and the display unchanged.
    ''' </summary>
    Private Sub Navigate(ByVal direction As NavDirection)

        'Simple movement
        Select Case direction
            Case NavDirection.Forward
                If currentPosition < myTranslator.originalMessages.Count - 1 Then
                    currentPosition += 1
                    ShowMessages()
                End If
            Case NavDirection.Backward
                If currentPosition > 0 Then
                    currentPosition -= 1
                    ShowMessages()
                End If
            Case NavDirection.NextBlank
                If currentPosition >= myTranslator.originalMessages.Count - 1 Then
                    Exit Sub
                End If
                ' The scan runs forward until it reaches a blank translation or the last message;
                ' a missing translation also counts as blank, because VB's = treats Nothing as "".
                ' The position changes only if the scan stops on a blank: with 5 messages, at
                ' index 1 and only index 4 blank, it moves to 4, and if no message is blank it
                ' stays at 1.
                Dim cursor As Integer = currentPosition
                Do
                    cursor += 1
                Loop Until myTranslator.translationMessages(myTranslator.originalMessages.GetKey(cursor)) = "" Or cursor >= myTranslator.originalMessages.Count - 1
                If currentPosition < myTranslator.originalMessages.Count - 1 And myTranslator.translationMessages(myTranslator.originalMessages.GetKey(cursor)) = "" Then
                    currentPosition = cursor
                    ShowMessages()
                End If
            Case NavDirection.PreviousBlank
                If currentPosition = 0 Then
                    Exit Sub
                End If
                ' Mirrors the forward scan toward index 0, and index 0 is taken only if its
                ' translation is blank.
                Dim cursor As Integer = currentPosition
                Do
                    cursor -= 1
                Loop Until myTranslator.translationMessages(myTranslator.originalMessages.GetKey(cursor)) = "" Or cursor <= 0
                If currentPosition >= 0 And myTranslator.translationMessages(myTranslator.originalMessages.GetKey(cursor)) = "" Then
                    currentPosition = cursor
                    ShowMessages()
                End If
            Case NavDirection.LastMessage
                ' backPosition is -1 after a translation is opened and before any edit, so go-back
                ' does nothing at that point.
                If backPosition >= 0 Then
                    currentPosition = backPosition
                    ShowMessages()
                End If
        End Select

    End Sub

    Private Sub OpenOriginalMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenOriginalMenu.Click

        ' The dialog proposes English.txt. A name without "English" (case-insensitive under Option
        ' Compare Text) only produces a warning, and the file is still opened.
        myOpenFileDialog.FileName = "English.txt"
        If myOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If InStr(Path.GetFileName(myOpenFileDialog.FileName), "English") = 0 Then MsgBox("You are opening a non english file as original!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            OpenOriginalFile(myOpenFileDialog.FileName)
        End If

    End Sub

    Private Sub OpenTranslationMenu_Click(sender As Object, e As System.EventArgs) Handles OpenTranslationMenu.Click

        Dim Report As Boolean
        Dim myMessage As String
        Dim myPrompt As Integer

        myOpenFileDialog.FileName = ""

        If myOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Report = myTranslator.ReadTranslationFile(myOpenFileDialog.FileName)
            If Report Then

                ' A successful read redisplays the current message with the new translations;
                ' currentPosition is kept as it was.
                ShowMessages()
                tFileName = myOpenFileDialog.FileName
                DownloadOriginalToolStripMenuItem.Enabled = True

                If myTranslator.OriginalVersion <> myTranslator.TranslationVersion Then
                    myMessage = "The original version " & myTranslator.OriginalVersion & " and the translation version " & myTranslator.TranslationVersion & " seems to be different." & vbCrLf & _
                        "Do you want to update your file to the new version ?"
                    myPrompt = MsgBox(myMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "File version")
                    ' Yes copies message ID40 of the original over the translation's ID40.
                    If myPrompt = MsgBoxResult.Yes Then
                        myTranslator.translationMessages("ID40") = myTranslator.originalMessages("ID40")
                    End If
                End If

                Me.Text = My.Application.Info.Title & " - " & Path.GetFileName(tFileName)
                ' ShowMessages above already copied the previous file's edit position into
                ' backPosition. Both are cleared here because the freshly loaded file has no edits
                ' yet; only an accepted version update leaves it unsaved.
                lastPosition = -1
                backPosition = -1
                isFileSaved = (myPrompt <> MsgBoxResult.Yes)
                ' With useLastFolder on, the translation's folder becomes the start folder of both
                ' dialogs, and FormClosing later stores it.
                If useLastFolder Then
                    defaultFolder = Path.GetDirectoryName(myOpenFileDialog.FileName)
                    myOpenFileDialog.InitialDirectory = defaultFolder
                    mySaveFileDialog.InitialDirectory = defaultFolder
                End If

            End If

        End If

    End Sub

    Private Sub SaveMenu_Click(sender As System.Object, e As System.EventArgs) Handles SaveMenu.Click

        ' Without a known path, Save behaves as Save As; otherwise it overwrites tFileName and
        ' clears the unsaved flag.
        If tFileName = String.Empty Then
            SaveAs()
        Else
            myTranslator.SaveFile(tFileName)
            isFileSaved = True
        End If

    End Sub

    Private Sub SaveAsMenu_Click(sender As Object, e As System.EventArgs) Handles SaveAsMenu.Click

        SaveAs()

    End Sub

    ''' <summary>
    ''' This menu item and the menu items and buttons below only forward to Navigate, so they all
    ''' share its bounds checks.
    ''' </summary>
    Private Sub NavigationMenuPrevBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationMenuPrevBlank.Click

        Navigate(NavDirection.PreviousBlank)

    End Sub

    Private Sub NavigationMenuNextBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationMenuNextBlank.Click

        Navigate(NavDirection.NextBlank)

    End Sub

    Private Sub NavigationMenuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationMenuNext.Click

        Navigate(NavDirection.Forward)

    End Sub

    Private Sub NavigationMenuPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationMenuPrev.Click

        Navigate(NavDirection.Backward)

    End Sub

    Private Sub NavigationMenuLast_Click(sender As Object, e As System.EventArgs) Handles NavigationMenuLast.Click

        Navigate(NavDirection.LastMessage)

    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click

        Navigate(NavDirection.Forward)

    End Sub

    Private Sub PreviousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousButton.Click

        Navigate(NavDirection.Backward)

    End Sub

    Private Sub NextBlankButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextBlankButton.Click

        Navigate(NavDirection.NextBlank)

    End Sub

    Private Sub PreviousBlankButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousBlankButton.Click

        Navigate(NavDirection.PreviousBlank)

    End Sub

    Private Sub GoBackButton_Click(sender As Object, e As System.EventArgs) Handles GoBackButton.Click

        Navigate(NavDirection.LastMessage)

    End Sub

    Private Sub AboutMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenu.Click

        AboutBox.ShowDialog(Me)

    End Sub

    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click

        ' helpURL is passed to the shell, so the default handler for that address opens it.
        Process.Start(helpURL)

    End Sub

    Private Sub OptionMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionMenu.Click

        OptionForm.ShowDialog(Me)

    End Sub

    Private Sub ResetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetMenu.Click

        ' After a successful delete, SetOptions reloads the options with their fallbacks, the font
        ' included; if the delete fails, nothing changes.
        If Settings.DelSetting() Then
            LeftStatusLabel.Text = "Option file deleted."
            SetOptions()
        End If

    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DownloadOriginalToolStripMenuItem_Click(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub DownloadEnglishToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DownloadEnglishToolStripMenuItem.Click

        ' The original is fetched for the open translation's version and then loaded as the
        ' original; an empty result means there is no file, and nothing is opened.
        Dim finalFile As String = DownloadFile(Language.English, myTranslator.TranslationVersion)
        If finalFile <> String.Empty Then OpenOriginalFile(finalFile)

    End Sub

    Private Sub DownloadGermanToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DownloadGermanToolStripMenuItem.Click

        Dim finalFile As String = DownloadFile(Language.German, myTranslator.TranslationVersion)
        If finalFile <> String.Empty Then OpenOriginalFile(finalFile)

    End Sub

    ''' <summary>
    ''' Builds the address from ftpURL, the language name and the version, checks that the file
    ''' exists with a HEAD request, then downloads it. Returns the local path, or an empty string
    ''' when either the check or the download fails.
    ''' </summary>
    Private Function DownloadFile(ByVal fileLanguage As Language, ByVal version As String) As String

        Dim myURL As String = ""
        Dim existFile As Boolean = False

        Select Case fileLanguage
            Case Language.English
                myURL = ftpURL & "EAC_English_" & version & ".txt"
            Case Language.German
                myURL = ftpURL & "EAC_German_" & version & ".txt"
        End Select

        'Testing the website serer
        Try
            Dim myRequest As HttpWebRequest = TryCast(WebRequest.Create(myURL), HttpWebRequest)
            myRequest.Method = "HEAD"
            ' The timeout is in milliseconds, so the server has one second to answer. A
            ' non-success status such as 404 makes GetResponse throw, which lands in the Catch.
            myRequest.Timeout = 1000
            Dim response As HttpWebResponse = TryCast(myRequest.GetResponse(), HttpWebResponse)
            If response.StatusCode = HttpStatusCode.OK Then
                existFile = True
            End If
            response.Close()
        Catch ex As Exception
            Dim myMessage As String
            ' Val returns 0 for an empty or non-numeric version such as "" or "abc", and that case
            ' selects the message about files without a version number.
            If Val(version) = 0 Then
                myMessage = "Unable to find the original language file without version number (old file)."
            Else
                myMessage = "Unable to find the original language file at version " & version & "."
            End If
            MsgBox(myMessage, MsgBoxStyle.Exclamation, "Download error")
        End Try

        'Downlad the file
        Dim finalFile As String = String.Empty
        ' The download is reached only when the HEAD request returned OK.
        If existFile Then
            Try
                ' The file is stored as EAC_<version>.txt in the user data folder, overwriting any
                ' earlier copy. A failure or a user cancel throws into the Catch, and no file is
                ' returned.
                finalFile = Settings.GetUserDataPath() & "\EAC_" & version & ".txt"
                My.Computer.Network.DownloadFile(myURL, finalFile, "", "", True, 10, True, FileIO.UICancelOption.ThrowException)
            Catch ex As Exception
                finalFile = String.Empty
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Download error")
            End Try
        End If

        Return finalFile

    End Function

    Private Sub GetbTranslationMenu_Click(sender As Object, e As System.EventArgs) Handles GetbTranslationMenu.Click
        GetBingTranslation()
    End Sub

    Private Sub GetTranslationMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetTranslationMenu.Click

        'Following the change of the google translate api key, a web version is used
        Dim apiDate As New Date(2011, 12, 1)
        ' The current clock is compared with a fixed date: before that date the API request runs,
        ' and from that date on the web page is opened instead.
        If Date.Now < apiDate Then
            GetGoogleTranslation()
        Else
            GetGoogleWebTranslation()
        End If

    End Sub

    Private Sub ClearMessageMenu_Click(sender As Object, e As System.EventArgs) Handles ClearMessageMenu.Click

        ' Clearing the box fires TextChanged, which stores the empty text for the current message
        ' and marks the file unsaved if the message had text.
        TranslationRichTextBox.Clear()

    End Sub

    Private Sub CopyMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenu.Click

        ' Replaces the whole translation with the value shown for message 3 or 4, and TextChanged
        ' then stores it.
        TranslationRichTextBox.Text = specialMessage

    End Sub

    ''' <summary>
    ''' The UI is blocked while the request runs. The status text is saved, replaced and restored in
    ''' Finally, and Refresh makes the temporary text paint before the call.
    ''' </summary>
    Public Sub GetBingTranslation()

        Dim tmpStatus As String = LeftStatusLabel.Text
        LeftStatusLabel.Text = "Get the translation from Bing..."
        Refresh()

        Dim translateFrom As Integer = 0
        ' ID3 is read as a hex LCID: "0407" gives 1031, which gives "de". A missing or zero value
        ' falls back to English as the source and the user's culture as the target. An unknown
        ' LCID throws, and the request is abandoned with an error in the status bar.
        If myTranslator.originalMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.originalMessages("ID3"), 16)
        Dim languageFrom As String = String.Empty
        Dim languageTo As String = String.Empty
        Try
            If translateFrom = 0 Then
                languageFrom = "en"
            Else
                languageFrom = New CultureInfo(translateFrom).TwoLetterISOLanguageName
            End If
            translateFrom = 0
            ' The target language comes from the translation's ID3 in the same hex form, or from
            ' the user's culture when ID3 is missing or zero.
            If myTranslator.translationMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.translationMessages("ID3"), 16)
            If translateFrom = 0 Then
                languageTo = My.Application.Culture.TwoLetterISOLanguageName
            Else
                languageTo = New CultureInfo(translateFrom).TwoLetterISOLanguageName
            End If
        Catch
            LeftStatusLabel.Text = "An error occur during the translation request to Bing."
            Exit Sub
        End Try

        Using service As New net.bing.api.BingService

            Try

                Dim request As New net.bing.api.SearchRequest With _
                {
                    .AppId = "YOUR_BING_APP_ID",
                    .Query = OriginalRichTextBox.Text,
                    .Sources = New net.bing.api.SourceType() {net.bing.api.SourceType.Translation},
                    .Translation = New net.bing.api.TranslationRequest()
                }
                With request.Translation
                    .SourceLanguage = languageFrom
                    .TargetLanguage = languageTo
                End With

                Dim response As net.bing.api.SearchResponse = service.Search(request)

                ' Each result overwrites the box, so when there are several results the last one
                ' stays. Setting the box stores that text as the translation of the current
                ' message through TextChanged.
                If response.Translation IsNot Nothing Then
                    For Each result As net.bing.api.TranslationResult In response.Translation.Results
                        TranslationRichTextBox.Text = result.TranslatedTerm.ToString()
                    Next
                End If

            Catch
                ' A failure replaces the saved status with the error text, which Finally then
                ' shows.
                tmpStatus = "An error occur during the translation request to Bing."
            Finally
                LeftStatusLabel.Text = tmpStatus
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Starts an asynchronous request and returns at once, and DownloadStringCompleted fills the
    ''' box later. Finally restores the status as soon as the request has started, not when it
    ''' finishes. If building or starting the request throws, the browser page is opened instead.
    ''' </summary>
    Public Sub GetGoogleTranslation()


        Dim tmpStatus As String = LeftStatusLabel.Text
        LeftStatusLabel.Text = "Get the translation from Google..."
        Refresh()

        Dim xmlClient As New System.Net.WebClient
        xmlClient.Encoding = System.Text.Encoding.UTF8
        AddHandler xmlClient.DownloadStringCompleted, AddressOf DownloadStringCompleted

        Dim translateFrom As Integer = 0
        If myTranslator.originalMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.originalMessages("ID3"), 16)
        Dim languageFrom As String = String.Empty
        Dim languageTo As String = String.Empty
        Try
            If translateFrom = 0 Then
                languageFrom = "en"
            Else
                languageFrom = New CultureInfo(translateFrom).TwoLetterISOLanguageName
            End If
            translateFrom = 0
            If myTranslator.translationMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.translationMessages("ID3"), 16)
            If translateFrom = 0 Then
                languageTo = My.Application.Culture.TwoLetterISOLanguageName
            Else
                languageTo = New CultureInfo(translateFrom).TwoLetterISOLanguageName
            End If
            Dim url As String = "https://www.googleapis.com/language/translate/v2?key={0}&source={1}&target={2}&q={3}&format=text"
            Dim myUrl As String = String.Format(url, "YOUR_GOOGLE_API_KEY", languageFrom, languageTo, OriginalRichTextBox.Text)

            xmlClient.DownloadStringAsync(New Uri(myUrl))

        Catch ex As Exception
            LeftStatusLabel.Text = "An error occur during the translation request to Google."
            GetGoogleWebTranslation()
        Finally
            LeftStatusLabel.Text = tmpStatus
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the reply arrives; a cancelled or failed request leaves the box untouched. The
    ''' regex takes the first "translatedText" value up to the next quote, and each literal \n
    ''' becomes a line feed, so Hallo\nWelt becomes two lines. Setting the box saves the text
    ''' through TextChanged under whichever message is current at that moment.
    ''' </summary>
    Public Sub DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)

        If Not e.Cancelled AndAlso e.Error Is Nothing Then
            Dim myTranslation As String = System.Text.RegularExpressions.Regex.Match(e.Result, Chr(34) & "translatedText" & Chr(34) & ": " & Chr(34) & "(.*?)" & Chr(34)).Groups(1).Value
            myTranslation = Replace(myTranslation, "\n", vbLf)
            TranslationRichTextBox.Text = myTranslation
        End If

    End Sub

    ''' <summary>
    ''' Opens the translation web page in the browser instead of filling the box, so nothing is
    ''' stored. The languages come from ID3 as in the other helpers, and line feeds become %0A:
    ''' English to German with "A", a line feed and "B" gives the fragment en|de|A%0AB.
    ''' </summary>
    Public Sub GetGoogleWebTranslation()

        Dim translateFrom As Integer = 0
        If myTranslator.originalMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.originalMessages("ID3"), 16)
        Dim languageFrom As String = String.Empty
        Dim languageTo As String = String.Empty
        If translateFrom = 0 Then
            languageFrom = "en"
        Else
            languageFrom = New CultureInfo(translateFrom).TwoLetterISOLanguageName
        End If
        translateFrom = 0
        If myTranslator.translationMessages("ID3") IsNot Nothing Then translateFrom = Convert.ToInt32(myTranslator.translationMessages("ID3"), 16)
        If translateFrom = 0 Then
            languageTo = My.Application.Culture.TwoLetterISOLanguageName
        Else
            languageTo = New CultureInfo(translateFrom).TwoLetterISOLanguageName
        End If
        Dim myUrl As String
        myUrl = "http://translate.google.com/#" & languageFrom & "|" & languageTo & "|" & _
                Replace(OriginalRichTextBox.Text, vbLf, "%0A")
        Process.Start(myUrl)

    End Sub

    Private Sub CheckDifferencesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDifferencesMenu.Click
        ' The open original is compared with the older original that the user picks.
        If myOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then myTranslator.CheckModifications(myOpenFileDialog.FileName, oFileName)
    End Sub


End Class
