''' <summary>The main window, shown, on the shortcuts pinned in Store.ShortcutFolder.</summary>
Public Class MainWindowTests
    Inherits TaskbarFixture

    <Fact>
    Public Sub ListsThePinnedShortcutsAndUnpinsTheSelectedOne()
        Pin("First", "/bin/true")
        Pin("Second", "/bin/false")
        Using window As New frmMain
            window.Show()
            ' Show raises Load, which sets Store.Version and fills the list; DoEvents lets pending
            ' window messages run before the checks.
            Application.DoEvents()
            Assert.Equal("1.0.0.0", Store.Version)
            ' The names are sorted so the check doesn't depend on the order the folder gives its
            ' files.
            Assert.Equal({"First", "Second"}, window.ShortcutListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t))

            window.ShortcutListView.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "First").Selected = True
            ' The click passes the selected item's path column to UnpinFromTaskbar, and ShowResult
            ' then reloads, leaving only "Second".
            window.UnpinButton.PerformClick()

            Assert.Equal({"Second"}, window.ShortcutListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.False(File.Exists(Pinned("First")))
        End Using
    End Sub
End Class
