' Lets the user edit display and translator settings. On load it lists the installed font families
' and copies current values from MainForm and its translator into the controls. On OK each
' control's value is written back to MainForm and then saved through Settings. The advanced group
' can be edited only while its check box is ticked, and it is locked again when the form closes.
Option Compare Text
Public Class OptionForm

#Region "Perform actions on load"
    Private Sub OptionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim collection As New System.Drawing.Text.InstalledFontCollection
        Dim f As FontFamily

        ' load list of names of the installed fonts
        For Each f In collection.Families
            ' Only family names are listed, so the font that is saved later is a plain name
            ' string.
            Me.FontComboBox.Items.Add(f.Name)
        Next

        ' If the stored name or size is not among the items, no item is selected.
        Me.FontComboBox.SelectedItem = MainForm.myFontName
        Me.SizeComboBox.SelectedItem = MainForm.myFontSize

        Me.LengthTextBox.Text = MainForm.myTranslator.MessageLength.ToString
        Me.HeaderTextBox.Text = MainForm.myTranslator.RestrictedHeader
        Me.LFTextBox.Text = MainForm.myTranslator.LFChar
        Me.QuoteTextBox.Text = MainForm.myTranslator.QuoteChar
        Me.SectionTextBox.Text = MainForm.myTranslator.SectionSharp
        Me.FTPTextBox.Text = MainForm.ftpURL
        Me.HelpTextBox.Text = MainForm.helpURL
        Me.FolderCheckBox.Checked = MainForm.useLastFolder
    End Sub
#End Region

#Region "Save + apply changes"
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' point of appearance; with no font selected, the current name is kept
        If FontComboBox.SelectedItem IsNot Nothing Then MainForm.myFontName = FontComboBox.SelectedItem.ToString
        ' Each setting is saved from the MainForm field, not from the control, so with no font
        ' selected the name already in use is saved.
        Settings.SetSetting(Settings.settingKey.FontName, MainForm.myFontName)
        MainForm.myFontSize = SizeComboBox.SelectedItem.ToString
        Settings.SetSetting(Settings.settingKey.FontSize, MainForm.myFontSize)
        ' This runs after both the name and the size are updated, so the new font uses both
        ' values.
        MainForm.SetFont()

        ' advanced options
        MainForm.myTranslator.MessageLength = LengthTextBox.Text
        ' The saved text is read back from the translator, so it reflects what MessageLength holds
        ' after the text box string is converted on assignment.
        Settings.SetSetting(Settings.settingKey.MessageLength, MainForm.myTranslator.MessageLength.ToString)
        MainForm.myTranslator.RestrictedHeader = HeaderTextBox.Text
        Settings.SetSetting(Settings.settingKey.RestrictedWordsHeader, MainForm.myTranslator.RestrictedHeader)
        MainForm.myTranslator.LFChar = LFTextBox.Text
        Settings.SetSetting(Settings.settingKey.LFChar, MainForm.myTranslator.LFChar)
        MainForm.myTranslator.QuoteChar = QuoteTextBox.Text
        Settings.SetSetting(Settings.settingKey.QuoteChar, MainForm.myTranslator.QuoteChar)
        MainForm.myTranslator.SectionSharp = SectionTextBox.Text
        Settings.SetSetting(Settings.settingKey.SectionHeader, MainForm.myTranslator.SectionSharp)
        MainForm.ftpURL = FTPTextBox.Text
        Settings.SetSetting(Settings.settingKey.FtpLocation, MainForm.ftpURL)
        MainForm.helpURL = HelpTextBox.Text
        Settings.SetSetting(Settings.settingKey.HelpLocation, MainForm.helpURL)

        MainForm.useLastFolder = FolderCheckBox.Checked
        ' CStr turns the Boolean into "True" or "False".
        Settings.SetSetting(Settings.settingKey.UseLastFolder, CStr(MainForm.useLastFolder))
    End Sub

#End Region

#Region "Advanced tab - chech if enabled and set enabled/disabled according"
    Private Sub AdvancedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedCheckBox.CheckedChanged
        ' enable/disable advanced options
        AdvancedGroupBox.Enabled = AdvancedCheckBox.Checked

    End Sub

#End Region

#Region "Reset controls when form is closed"
    Private Sub OptionForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' reset
        AdvancedCheckBox.Checked = False
        ' Setting Checked to False raises CheckedChanged only if it was True, so this line keeps
        ' the group disabled either way.
        AdvancedGroupBox.Enabled = False
    End Sub
#End Region

End Class
