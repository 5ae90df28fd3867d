' A form that fills a combo box with three class-name entries, preselects the one matching the
' argument saved in a shortcut file, and on OK hands the chosen value to Store.SetExplorerTarget.
Imports Resources
Imports W7MPCL

Namespace PinnedManager
Public Class frmExplorerTarget
    Dim m_strReturnSelectedText As String
    Dim m_intReturnSelectedValue As Integer

    Private Sub frmExplorerTarget_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim objData As New ArrayList
            objData.Add(GetClassInfoFromClassID.GetClassName("") + "")
            objData.Add(GetClassInfoFromClassID.GetClassName("") + "")
            objData.Add(GetClassInfoFromClassID.GetClassName("") + "")
            ComboBoxSetting.AddDataToComboBox(SystemPathComboBox, objData)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
            ' Return skips the shortcut lookup, which needs the filled list.
            Return
        End Try

        Dim targetPath As String = Store.ShortcutFolder + "\Visual Studio 2010.lnk"

        'SHORTCUT FILE
        Dim objReadShortcut As Shortcut.ShortcutArguments = Shortcut.GetShortcutSimplyArgs(targetPath)
        ' With an empty argument, the combo box keeps its default selection.
        If objReadShortcut.Argument <> "" Then
            ComboBoxSetting.MatchComboBoxValueMemberOrDisplayMember(SystemPathComboBox, True, False, objReadShortcut.Argument, "")
        End If

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Try
            ' If no item is selected, SelectedValue is Nothing and ToString throws; the Catch
            ' below shows that message.
            Dim strCurrentSelectedText As String = SystemPathComboBox.SelectedValue.ToString
            If Store.SetExplorerTarget(strCurrentSelectedText) Then
                MessageBox.Show("", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The form closes whether saving succeeded, failed or threw.
        Me.Close()
    End Sub

    Private Sub DismissButton_Click(sender As Object, e As EventArgs) Handles DismissButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
