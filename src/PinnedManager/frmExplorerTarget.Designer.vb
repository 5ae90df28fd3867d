Namespace PinnedManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExplorerTarget
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExplorerTarget))
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.SelectGroupBox = New System.Windows.Forms.GroupBox()
        Me.SystemPathComboBox = New System.Windows.Forms.ComboBox()
        Me.OkButton = New DevComponents.DotNetBar.ButtonX()
        Me.DismissButton = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectGroupBox.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(13, 11)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(122, 39)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 12
        Me.LogoPictureBox.TabStop = False
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DescriptionLabel.Location = New System.Drawing.Point(148, 9)
        Me.DescriptionLabel.Name = "lblTaskbarExplorerTargetDesc"
        Me.DescriptionLabel.Size = New System.Drawing.Size(279, 64)
        Me.DescriptionLabel.TabIndex = 0
        Me.DescriptionLabel.Text = "フォルダに表示するシステムパス（特殊フォルダ）を選択してください。"
        '
        'SelectGroupBox
        '
        Me.SelectGroupBox.Controls.Add(Me.SystemPathComboBox)
        Me.SelectGroupBox.Location = New System.Drawing.Point(19, 84)
        Me.SelectGroupBox.Name = "grpSelectExplorerTarget"
        Me.SelectGroupBox.Size = New System.Drawing.Size(413, 134)
        Me.SelectGroupBox.TabIndex = 1
        Me.SelectGroupBox.TabStop = False
        Me.SelectGroupBox.Text = "システムパス（特殊フォルダ）"
        '
        'SystemPathComboBox
        '
        Me.SystemPathComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SystemPathComboBox.FormattingEnabled = True
        Me.SystemPathComboBox.Location = New System.Drawing.Point(110, 62)
        Me.SystemPathComboBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SystemPathComboBox.Name = "cboSelectSystemPath"
        Me.SystemPathComboBox.Size = New System.Drawing.Size(193, 25)
        Me.SystemPathComboBox.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OkButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.OkButton.Location = New System.Drawing.Point(257, 6)
        Me.OkButton.Name = "btnXOK"
        Me.OkButton.Size = New System.Drawing.Size(86, 29)
        Me.OkButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "選択"
        '
        'DismissButton
        '
        Me.DismissButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.DismissButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.Location = New System.Drawing.Point(349, 6)
        Me.DismissButton.Name = "btnXCancel"
        Me.DismissButton.Size = New System.Drawing.Size(86, 29)
        Me.DismissButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DismissButton.TabIndex = 3
        Me.DismissButton.Text = "キャンセル"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.DismissButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 236)
        Me.ButtonPanel.Name = "Panel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(444, 41)
        Me.ButtonPanel.TabIndex = 13
        '
        'frmExplorerTarget
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(444, 277)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.SelectGroupBox)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExplorerTarget"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "システムパス（特殊フォルダ）選択"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectGroupBox.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SelectGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SystemPathComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OkButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DismissButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
End Class
End Namespace
