''' <summary>
''' Shown at start unless the option ShowWarning is "No".
''' </summary>
Public Class WarningBox

    Private Sub WarningBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources._1293747477_notification_warning
        WarningPictureBox.Image = My.Resources._1293745124_notification_warning
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Only a ticked box is stored; MainForm_Load reads it on the next start.
        If HideCheckBox.Checked Then Settings.SetSetting(Settings.settingKey.ShowWarning, "No")
    End Sub

End Class
