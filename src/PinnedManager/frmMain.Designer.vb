Namespace PinnedManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim TaskBarGroup As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("TaskBar", "タスクバー")
        Me.ShortcutListView = New System.Windows.Forms.ListView()
        Me.NameColumn = New System.Windows.Forms.ColumnHeader()
        Me.FileColumn = New System.Windows.Forms.ColumnHeader()
        Me.TargetColumn = New System.Windows.Forms.ColumnHeader()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PinButton = New DevComponents.DotNetBar.ButtonX()
        Me.UnpinButton = New DevComponents.DotNetBar.ButtonX()
        Me.ExplorerTargetButton = New DevComponents.DotNetBar.ButtonX()
        Me.ResetButton = New DevComponents.DotNetBar.ButtonX()
        Me.BackupButton = New DevComponents.DotNetBar.ButtonX()
        Me.RestoreButton = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.PinFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BackupFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShortcutListView
        '
        Me.ShortcutListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.FileColumn, Me.TargetColumn})
        Me.ShortcutListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutListView.FullRowSelect = True
        Me.ShortcutListView.Groups.Add(TaskBarGroup)
        Me.ShortcutListView.HideSelection = False
        Me.ShortcutListView.MultiSelect = False
        Me.ShortcutListView.Name = "ShortcutListView"
        Me.ShortcutListView.ShowItemToolTips = True
        Me.ShortcutListView.SmallImageList = Me.IconImageList
        Me.ShortcutListView.TabIndex = 0
        Me.ShortcutListView.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = "名前"
        Me.NameColumn.Width = 160
        '
        'FileColumn
        '
        Me.FileColumn.Text = "ファイル"
        Me.FileColumn.Width = 230
        '
        'TargetColumn
        '
        Me.TargetColumn.Text = "リンク先"
        Me.TargetColumn.Width = 230
        '
        'IconImageList
        '
        Me.IconImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconImageList.ImageSize = New System.Drawing.Size(16, 16)
        '
        'PinButton
        '
        Me.PinButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.PinButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.PinButton.Location = New System.Drawing.Point(6, 6)
        Me.PinButton.Name = "PinButton"
        Me.PinButton.Size = New System.Drawing.Size(100, 29)
        Me.PinButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PinButton.TabIndex = 0
        Me.PinButton.Text = "ピン留め"
        '
        'UnpinButton
        '
        Me.UnpinButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.UnpinButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.UnpinButton.Location = New System.Drawing.Point(112, 6)
        Me.UnpinButton.Name = "UnpinButton"
        Me.UnpinButton.Size = New System.Drawing.Size(100, 29)
        Me.UnpinButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.UnpinButton.TabIndex = 1
        Me.UnpinButton.Text = "ピン留めを外す"
        '
        'ExplorerTargetButton
        '
        Me.ExplorerTargetButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ExplorerTargetButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ExplorerTargetButton.Location = New System.Drawing.Point(218, 6)
        Me.ExplorerTargetButton.Name = "ExplorerTargetButton"
        Me.ExplorerTargetButton.Size = New System.Drawing.Size(100, 29)
        Me.ExplorerTargetButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExplorerTargetButton.TabIndex = 2
        Me.ExplorerTargetButton.Text = "表示先の選択"
        '
        'ResetButton
        '
        Me.ResetButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ResetButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ResetButton.Location = New System.Drawing.Point(324, 6)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(100, 29)
        Me.ResetButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ResetButton.TabIndex = 3
        Me.ResetButton.Text = "リセット"
        '
        'BackupButton
        '
        Me.BackupButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BackupButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BackupButton.Location = New System.Drawing.Point(430, 6)
        Me.BackupButton.Name = "BackupButton"
        Me.BackupButton.Size = New System.Drawing.Size(100, 29)
        Me.BackupButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BackupButton.TabIndex = 4
        Me.BackupButton.Text = "バックアップ"
        '
        'RestoreButton
        '
        Me.RestoreButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RestoreButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.RestoreButton.Location = New System.Drawing.Point(536, 6)
        Me.RestoreButton.Name = "RestoreButton"
        Me.RestoreButton.Size = New System.Drawing.Size(100, 29)
        Me.RestoreButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RestoreButton.TabIndex = 5
        Me.RestoreButton.Text = "復元"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPanel.Controls.Add(Me.PinButton)
        Me.ButtonPanel.Controls.Add(Me.UnpinButton)
        Me.ButtonPanel.Controls.Add(Me.ExplorerTargetButton)
        Me.ButtonPanel.Controls.Add(Me.ResetButton)
        Me.ButtonPanel.Controls.Add(Me.BackupButton)
        Me.ButtonPanel.Controls.Add(Me.RestoreButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(644, 41)
        Me.ButtonPanel.TabIndex = 1
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(644, 361)
        Me.Controls.Add(Me.ShortcutListView)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "タスクバーのピン留め管理"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ShortcutListView As System.Windows.Forms.ListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TargetColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents PinButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UnpinButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ExplorerTargetButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ResetButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BackupButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RestoreButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents PinFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BackupFolderDialog As System.Windows.Forms.FolderBrowserDialog
End Class
End Namespace
