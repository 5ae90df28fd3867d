Namespace PinnedManager
''' <summary>
''' Main window: lists the shortcuts pinned to the taskbar and runs each job of Store on them.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Store.Version = My.Application.Info.Version.ToString
        ReloadList()
    End Sub

    Private Sub ReloadList()
        ' Both the items and the icons are cleared first, so each reload starts from empty and
        ' entries from the previous load don't pile up.
        ShortcutListView.Items.Clear()
        IconImageList.Images.Clear()
        ' Every item lands in the "TaskBar" group; the tests show that shortcuts with an empty
        ' target and non-.lnk files are left out.
        Store.LoadShortcutsIntoList(ShortcutListView, Store.ShortcutFolder, "TaskBar", IconImageList, False)
    End Sub

    ' A False result is told to the user; the list is read again either way.
    Private Sub ShowResult(ByVal succeeded As Boolean)
        If Not succeeded Then
            MessageBox.Show("処理に失敗しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ReloadList()
    End Sub

    Private Sub PinButton_Click(sender As Object, e As EventArgs) Handles PinButton.Click
        If PinFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim file As String = PinFileDialog.FileName
            ' The new shortcut starts in the chosen file's own folder. Its arguments, icon path
            ' and description are left empty, and the icon index goes in as the string "0".
            ShowResult(Store.CreateAndPinShortcut(file, "", "", "0", IO.Path.GetDirectoryName(file), "", Keys.None, ProcessWindowStyle.Normal))
        End If
    End Sub

    Private Sub UnpinButton_Click(sender As Object, e As EventArgs) Handles UnpinButton.Click
        If ShortcutListView.SelectedItems.Count = 0 Then Return
        ' Only the first selected item is used. Its second column holds the full path of the
        ' pinned .lnk file, which is what UnpinFromTaskbar is given.
        ShowResult(Store.UnpinFromTaskbar(ShortcutListView.SelectedItems(0).SubItems(1).Text))
    End Sub

    Private Sub ExplorerTargetButton_Click(sender As Object, e As EventArgs) Handles ExplorerTargetButton.Click
        Using dialog As New frmExplorerTarget
            dialog.ShowDialog(Me)
        End Using
        ' The dialog gives no result to check, so the list is always read again after it closes.
        ReloadList()
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' No message is shown either way. The tests show the reset leaves only the explorer,
        ' iexplore and wmplayer shortcuts and removes the lnkfile DropHandler key.
        Store.ResetTaskbarPins()
        ReloadList()
    End Sub

    Private Sub BackupButton_Click(sender As Object, e As EventArgs) Handles BackupButton.Click
        If BackupFolderDialog.ShowDialog(Me) = DialogResult.OK Then
            ShowResult(Store.BackupSettings(BackupFolderDialog.SelectedPath))
        End If
    End Sub

    Private Sub RestoreButton_Click(sender As Object, e As EventArgs) Handles RestoreButton.Click
        If BackupFolderDialog.ShowDialog(Me) = DialogResult.OK Then
            ' Backup and restore share one folder dialog. Restoring from a folder that holds no
            ' backup returns False, which brings up the failure message.
            ShowResult(Store.RestoreSettings(BackupFolderDialog.SelectedPath))
        End If
    End Sub
End Class
End Namespace
