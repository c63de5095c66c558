Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.OptionTabControl = New System.Windows.Forms.TabControl
        Me.UITab = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FontGroupBox = New System.Windows.Forms.GroupBox
        Me.SizeComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontComboBox = New System.Windows.Forms.ComboBox
        Me.AdvancedTab = New System.Windows.Forms.TabPage
        Me.AdvancedGroupBox = New System.Windows.Forms.GroupBox
        Me.SectionLbl = New System.Windows.Forms.Label
        Me.SectionTextBox = New System.Windows.Forms.TextBox
        Me.QuoteTextBox = New System.Windows.Forms.TextBox
        Me.QuoteLbl = New System.Windows.Forms.Label
        Me.LFTextBox = New System.Windows.Forms.TextBox
        Me.LFLbl = New System.Windows.Forms.Label
        Me.HeaderTextBox = New System.Windows.Forms.TextBox
        Me.HeaderLbl = New System.Windows.Forms.Label
        Me.LengthTextBox = New System.Windows.Forms.TextBox
        Me.LengthLbl = New System.Windows.Forms.Label
        Me.AdvancedCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.HelpTextBox = New System.Windows.Forms.TextBox
        Me.HelpLbl = New System.Windows.Forms.Label
        Me.FTPTextBox = New System.Windows.Forms.TextBox
        Me.OriginalLocLbl = New System.Windows.Forms.Label
        Me.FolderCheckBox = New System.Windows.Forms.CheckBox
        Me.OptionTabControl.SuspendLayout()
        Me.UITab.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FontGroupBox.SuspendLayout()
        Me.AdvancedTab.SuspendLayout()
        Me.AdvancedGroupBox.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(133, 271)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(78, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(217, 271)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(78, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'OptionTabControl
        '
        Me.OptionTabControl.Controls.Add(Me.UITab)
        Me.OptionTabControl.Controls.Add(Me.AdvancedTab)
        Me.OptionTabControl.Controls.Add(Me.TabPage1)
        Me.OptionTabControl.Location = New System.Drawing.Point(12, 12)
        Me.OptionTabControl.Name = "OptionTabControl"
        Me.OptionTabControl.SelectedIndex = 0
        Me.OptionTabControl.Size = New System.Drawing.Size(286, 253)
        Me.OptionTabControl.TabIndex = 4
        '
        'UITab
        '
        Me.UITab.Controls.Add(Me.FolderCheckBox)
        Me.UITab.Controls.Add(Me.GroupBox1)
        Me.UITab.Controls.Add(Me.FontGroupBox)
        Me.UITab.Location = New System.Drawing.Point(4, 22)
        Me.UITab.Name = "UITab"
        Me.UITab.Padding = New System.Windows.Forms.Padding(3)
        Me.UITab.Size = New System.Drawing.Size(278, 227)
        Me.UITab.TabIndex = 0
        Me.UITab.Text = "User interface"
        Me.UITab.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 79)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LED control"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(187, 47)
        Me.TextBox2.MaxLength = 3
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(36, 20)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = "150"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(187, 21)
        Me.TextBox1.MaxLength = 3
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(36, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "120"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Red level (% of original string)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Yellow level (% of original string)"
        '
        'FontGroupBox
        '
        Me.FontGroupBox.Controls.Add(Me.SizeComboBox)
        Me.FontGroupBox.Controls.Add(Me.Label2)
        Me.FontGroupBox.Controls.Add(Me.Label1)
        Me.FontGroupBox.Controls.Add(Me.FontComboBox)
        Me.FontGroupBox.Location = New System.Drawing.Point(6, 17)
        Me.FontGroupBox.Name = "FontGroupBox"
        Me.FontGroupBox.Size = New System.Drawing.Size(266, 78)
        Me.FontGroupBox.TabIndex = 2
        Me.FontGroupBox.TabStop = False
        Me.FontGroupBox.Text = "Font"
        '
        'SizeComboBox
        '
        Me.SizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SizeComboBox.FormattingEnabled = True
        Me.SizeComboBox.Items.AddRange(New Object() {"6", "8", "10", "12", "14", "16", "20"})
        Me.SizeComboBox.Location = New System.Drawing.Point(84, 46)
        Me.SizeComboBox.Name = "SizeComboBox"
        Me.SizeComboBox.Size = New System.Drawing.Size(75, 21)
        Me.SizeComboBox.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Font size"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Font name"
        '
        'FontComboBox
        '
        Me.FontComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontComboBox.FormattingEnabled = True
        Me.FontComboBox.Location = New System.Drawing.Point(84, 19)
        Me.FontComboBox.Name = "FontComboBox"
        Me.FontComboBox.Size = New System.Drawing.Size(160, 21)
        Me.FontComboBox.TabIndex = 1
        '
        'AdvancedTab
        '
        Me.AdvancedTab.Controls.Add(Me.AdvancedGroupBox)
        Me.AdvancedTab.Controls.Add(Me.AdvancedCheckBox)
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 22)
        Me.AdvancedTab.Name = "AdvancedTab"
        Me.AdvancedTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AdvancedTab.Size = New System.Drawing.Size(278, 227)
        Me.AdvancedTab.TabIndex = 1
        Me.AdvancedTab.Text = "Advanced options"
        Me.AdvancedTab.UseVisualStyleBackColor = True
        '
        'AdvancedGroupBox
        '
        Me.AdvancedGroupBox.Controls.Add(Me.SectionLbl)
        Me.AdvancedGroupBox.Controls.Add(Me.SectionTextBox)
        Me.AdvancedGroupBox.Controls.Add(Me.QuoteTextBox)
        Me.AdvancedGroupBox.Controls.Add(Me.QuoteLbl)
        Me.AdvancedGroupBox.Controls.Add(Me.LFTextBox)
        Me.AdvancedGroupBox.Controls.Add(Me.LFLbl)
        Me.AdvancedGroupBox.Controls.Add(Me.HeaderTextBox)
        Me.AdvancedGroupBox.Controls.Add(Me.HeaderLbl)
        Me.AdvancedGroupBox.Controls.Add(Me.LengthTextBox)
        Me.AdvancedGroupBox.Controls.Add(Me.LengthLbl)
        Me.AdvancedGroupBox.Enabled = False
        Me.AdvancedGroupBox.Location = New System.Drawing.Point(6, 43)
        Me.AdvancedGroupBox.Name = "AdvancedGroupBox"
        Me.AdvancedGroupBox.Size = New System.Drawing.Size(266, 178)
        Me.AdvancedGroupBox.TabIndex = 10
        Me.AdvancedGroupBox.TabStop = False
        Me.AdvancedGroupBox.Text = "Advanced options"
        '
        'SectionLbl
        '
        Me.SectionLbl.AutoSize = True
        Me.SectionLbl.Location = New System.Drawing.Point(12, 139)
        Me.SectionLbl.Name = "SectionLbl"
        Me.SectionLbl.Size = New System.Drawing.Size(122, 13)
        Me.SectionLbl.TabIndex = 17
        Me.SectionLbl.Text = "Section header (nr. of #)"
        '
        'SectionTextBox
        '
        Me.SectionTextBox.Location = New System.Drawing.Point(140, 136)
        Me.SectionTextBox.Name = "SectionTextBox"
        Me.SectionTextBox.Size = New System.Drawing.Size(59, 20)
        Me.SectionTextBox.TabIndex = 16
        '
        'QuoteTextBox
        '
        Me.QuoteTextBox.Location = New System.Drawing.Point(140, 110)
        Me.QuoteTextBox.Name = "QuoteTextBox"
        Me.QuoteTextBox.Size = New System.Drawing.Size(59, 20)
        Me.QuoteTextBox.TabIndex = 16
        '
        'QuoteLbl
        '
        Me.QuoteLbl.AutoSize = True
        Me.QuoteLbl.Location = New System.Drawing.Point(71, 113)
        Me.QuoteLbl.Name = "QuoteLbl"
        Me.QuoteLbl.Size = New System.Drawing.Size(63, 13)
        Me.QuoteLbl.TabIndex = 15
        Me.QuoteLbl.Text = "Quote code"
        '
        'LFTextBox
        '
        Me.LFTextBox.Location = New System.Drawing.Point(140, 84)
        Me.LFTextBox.Name = "LFTextBox"
        Me.LFTextBox.Size = New System.Drawing.Size(59, 20)
        Me.LFTextBox.TabIndex = 14
        '
        'LFLbl
        '
        Me.LFLbl.AutoSize = True
        Me.LFLbl.Location = New System.Drawing.Point(56, 87)
        Me.LFLbl.Name = "LFLbl"
        Me.LFLbl.Size = New System.Drawing.Size(78, 13)
        Me.LFLbl.TabIndex = 13
        Me.LFLbl.Text = "Line feed code"
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.Location = New System.Drawing.Point(140, 58)
        Me.HeaderTextBox.Name = "HeaderTextBox"
        Me.HeaderTextBox.Size = New System.Drawing.Size(108, 20)
        Me.HeaderTextBox.TabIndex = 12
        '
        'HeaderLbl
        '
        Me.HeaderLbl.AutoSize = True
        Me.HeaderLbl.Location = New System.Drawing.Point(12, 61)
        Me.HeaderLbl.Name = "HeaderLbl"
        Me.HeaderLbl.Size = New System.Drawing.Size(122, 13)
        Me.HeaderLbl.TabIndex = 11
        Me.HeaderLbl.Text = "Restricted words header"
        '
        'LengthTextBox
        '
        Me.LengthTextBox.Location = New System.Drawing.Point(140, 32)
        Me.LengthTextBox.Name = "LengthTextBox"
        Me.LengthTextBox.Size = New System.Drawing.Size(59, 20)
        Me.LengthTextBox.TabIndex = 10
        '
        'LengthLbl
        '
        Me.LengthLbl.AutoSize = True
        Me.LengthLbl.Location = New System.Drawing.Point(23, 35)
        Me.LengthLbl.Name = "LengthLbl"
        Me.LengthLbl.Size = New System.Drawing.Size(111, 13)
        Me.LengthLbl.TabIndex = 9
        Me.LengthLbl.Text = "Maximum string length"
        '
        'AdvancedCheckBox
        '
        Me.AdvancedCheckBox.AutoSize = True
        Me.AdvancedCheckBox.Location = New System.Drawing.Point(6, 20)
        Me.AdvancedCheckBox.Name = "AdvancedCheckBox"
        Me.AdvancedCheckBox.Size = New System.Drawing.Size(147, 17)
        Me.AdvancedCheckBox.TabIndex = 9
        Me.AdvancedCheckBox.Text = "Enable advanced options"
        Me.AdvancedCheckBox.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.HelpTextBox)
        Me.TabPage1.Controls.Add(Me.HelpLbl)
        Me.TabPage1.Controls.Add(Me.FTPTextBox)
        Me.TabPage1.Controls.Add(Me.OriginalLocLbl)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(278, 227)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Internet"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'HelpTextBox
        '
        Me.HelpTextBox.Location = New System.Drawing.Point(6, 82)
        Me.HelpTextBox.Name = "HelpTextBox"
        Me.HelpTextBox.Size = New System.Drawing.Size(269, 20)
        Me.HelpTextBox.TabIndex = 3
        '
        'HelpLbl
        '
        Me.HelpLbl.AutoSize = True
        Me.HelpLbl.Location = New System.Drawing.Point(3, 66)
        Me.HelpLbl.Name = "HelpLbl"
        Me.HelpLbl.Size = New System.Drawing.Size(96, 13)
        Me.HelpLbl.TabIndex = 2
        Me.HelpLbl.Text = "Help page location"
        '
        'FTPTextBox
        '
        Me.FTPTextBox.Location = New System.Drawing.Point(6, 32)
        Me.FTPTextBox.Name = "FTPTextBox"
        Me.FTPTextBox.Size = New System.Drawing.Size(269, 20)
        Me.FTPTextBox.TabIndex = 1
        '
        'OriginalLocLbl
        '
        Me.OriginalLocLbl.AutoSize = True
        Me.OriginalLocLbl.Location = New System.Drawing.Point(3, 16)
        Me.OriginalLocLbl.Name = "OriginalLocLbl"
        Me.OriginalLocLbl.Size = New System.Drawing.Size(103, 13)
        Me.OriginalLocLbl.TabIndex = 0
        Me.OriginalLocLbl.Text = "Original files location"
        '
        'FolderCheckBox
        '
        Me.FolderCheckBox.AutoSize = True
        Me.FolderCheckBox.Location = New System.Drawing.Point(6, 193)
        Me.FolderCheckBox.Name = "FolderCheckBox"
        Me.FolderCheckBox.Size = New System.Drawing.Size(229, 17)
        Me.FolderCheckBox.TabIndex = 4
        Me.FolderCheckBox.Text = "Use the last used folder as default directory"
        Me.FolderCheckBox.UseVisualStyleBackColor = True
        '
        'OptionForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(307, 306)
        Me.Controls.Add(Me.OptionTabControl)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "OptionForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OptionForm"
        Me.OptionTabControl.ResumeLayout(False)
        Me.UITab.ResumeLayout(False)
        Me.UITab.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FontGroupBox.ResumeLayout(False)
        Me.FontGroupBox.PerformLayout()
        Me.AdvancedTab.ResumeLayout(False)
        Me.AdvancedTab.PerformLayout()
        Me.AdvancedGroupBox.ResumeLayout(False)
        Me.AdvancedGroupBox.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents OptionTabControl As System.Windows.Forms.TabControl
    Friend WithEvents UITab As System.Windows.Forms.TabPage
    Friend WithEvents FontGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FontComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    Friend WithEvents AdvancedGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuoteLbl As System.Windows.Forms.Label
    Friend WithEvents LFTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LFLbl As System.Windows.Forms.Label
    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeaderLbl As System.Windows.Forms.Label
    Friend WithEvents LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LengthLbl As System.Windows.Forms.Label
    Friend WithEvents AdvancedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents FTPTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OriginalLocLbl As System.Windows.Forms.Label
    Friend WithEvents HelpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HelpLbl As System.Windows.Forms.Label
    Friend WithEvents SectionLbl As System.Windows.Forms.Label
    Friend WithEvents SectionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderCheckBox As System.Windows.Forms.CheckBox
End Class
