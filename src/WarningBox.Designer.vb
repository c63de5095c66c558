<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WarningBox
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.HideCheckBox = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        CType(Me.WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WarningPictureBox
        '
        Me.WarningPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.WarningPictureBox.Name = "WarningPictureBox"
        Me.WarningPictureBox.Size = New System.Drawing.Size(48, 48)
        Me.WarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.WarningPictureBox.TabIndex = 0
        Me.WarningPictureBox.TabStop = False
        '
        'WarningLabel
        '
        Me.WarningLabel.Location = New System.Drawing.Point(70, 12)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(300, 90)
        Me.WarningLabel.TabIndex = 1
        Me.WarningLabel.Text = "Saving rewrites the whole translation file in the layout of the original file: " & _
            "every message is rewrapped and the file is written in Unicode." & vbCrLf & vbCrLf & _
            "Keep a copy of your files before you save."
        '
        'HideCheckBox
        '
        Me.HideCheckBox.AutoSize = True
        Me.HideCheckBox.Location = New System.Drawing.Point(70, 110)
        Me.HideCheckBox.Name = "HideCheckBox"
        Me.HideCheckBox.TabIndex = 2
        Me.HideCheckBox.Text = "Do not show this warning again"
        Me.HideCheckBox.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(292, 140)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(78, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'WarningBox
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 175)
        Me.Controls.Add(Me.WarningPictureBox)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.HideCheckBox)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WarningBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Warning"
        CType(Me.WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents HideCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
