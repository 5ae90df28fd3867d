<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each job of PinnedItemManager, run through Store on the pinned-taskbar folder.</summary>
Public Class PinnedItemManagerTests
    Inherits TaskbarFixture

    <Fact>
    Public Sub ListsEachShortcutWithATarget()
        Dim iconFile As String = Path.Combine(Work, "app.ico")
        Using stream As New FileStream(iconFile, FileMode.Create)
            Drawing.SystemIcons.Application.Save(stream)
        End Using
        ' Three shortcuts plus a text file are set up. Only "plain" and "withIcon" have a target
        ' and the .lnk extension, so "empty" and notes.txt must stay out of the list.
        Pin("withIcon", "/bin/true", iconFile)
        Pin("plain", "/bin/false")
        Pin("empty", "")
        File.WriteAllText(Store.ShortcutFolder + "\notes.txt", "")
        Dim list As New ListView
        ' The group is added by the test because the item is expected to land in this very group
        ' object, checked at the end.
        list.Groups.Add("TaskBar", "TaskBar")
        Dim icons As New ImageList

        Store.LoadShortcutsIntoList(list, Store.ShortcutFolder, "TaskBar", icons, False)

        Assert.Equal({"plain", "withIcon"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
        Dim plain As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "plain")
        ' Column order: name, full .lnk path, target, arguments, icon path, icon index, working
        ' folder, hotkey, window style, description. Pin wrote an empty icon path and index 2, yet
        ' "plain" shows its target "/bin/false" and index "0", so a shortcut without an icon file
        ' falls back to its target.
        Assert.Equal({"plain", Path.GetFullPath(Pinned("plain")), "/bin/false", "-a", "/bin/false", "0", Work, "F2", "Maximized", "about plain"}, plain.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Dim withIcon As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "withIcon")
        ' With a real icon file, the stored path and index 2 are kept. That file's icon becomes
        ' image 0, and it is the only image added.
        Assert.Equal({iconFile, "2"}, {withIcon.SubItems(4).Text, withIcon.SubItems(5).Text})
        Assert.Equal(0, withIcon.ImageIndex)
        Assert.Equal(1, icons.Images.Count)
        Assert.Same(list.Groups("TaskBar"), plain.Group)
    End Sub

    <Fact>
    Public Sub PinsTheRealTargetAndRemovesTheTempFiles()
        ' The last argument names the pin, so it lands at Pinned("Tool"). The checks show the pin
        ' points at the real target rather than a temporary file, and that Tool.exe and Tool.lnk
        ' are gone from the temp folder afterwards.
        Assert.True(Store.CreateAndPinShortcut("/bin/true", "-v", "", "0", "/bin", "", Keys.None, Diagnostics.ProcessWindowStyle.Normal, "Tool"))

        Dim pinnedArgs As W7MPCL.Shortcut.ShortcutArguments = W7MPCL.Shortcut.GetShortcutArgs(Pinned("Tool"))
        Assert.Equal({"/bin/true", "-v"}, {pinnedArgs.Path, pinnedArgs.Argument})
        Assert.False(File.Exists(Path.GetTempPath() + "Tool.exe"))
        Assert.False(File.Exists(Path.GetTempPath() + "Tool.lnk"))
    End Sub

    <Fact>
    Public Sub UnpinsAShortcut()
        Pin("Tool", "/bin/true")

        Assert.True(Store.UnpinFromTaskbar(Pinned("Tool")))
        Assert.False(File.Exists(Pinned("Tool")))
    End Sub

    <Fact>
    Public Sub WritesTheExplorerShortcut()
        ' The pin is written under the name "Visual Studio 2010", with explorer.exe as its target
        ' and the given string as its argument.
        Assert.True(Store.SetExplorerTarget("::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"))

        Dim explorer As W7MPCL.Shortcut.ShortcutArguments = W7MPCL.Shortcut.GetShortcutSimplyArgs(Pinned("Visual Studio 2010"))
        Assert.Equal({"%SystemRoot%\explorer.exe", "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"}, {explorer.Path, explorer.Argument})
    End Sub

    <Fact>
    Public Sub ResetLeavesTheThreeDefaultPins()
        Pin("Tool", "/bin/true")
        Using dropHandler As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\lnkfile\shellex\DropHandler")
            dropHandler.SetValue("", "{handler}")
        End Using

        ' The reset replaces every pin, including "Tool", and removes the DropHandler key set just
        ' above.
        Store.ResetTaskbarPins()

        Assert.Equal({"explorer.lnk", "iexplore.lnk", "wmplayer.lnk"}, Directory.GetFiles(Store.ShortcutFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Classes\lnkfile\shellex\DropHandler"))
    End Sub

    <Fact>
    Public Sub RestoresABackupOverChangedPins()
        Pin("Tool", "/bin/true")
        Dim dropHandler As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes\lnkfile\shellex\DropHandler")
        ' The value holds quotes, so the backup has to escape them and the restore has to bring
        ' them back unchanged.
        dropHandler.SetValue("", "{handler ""1""}")
        Assert.True(Store.BackupSettings(Work))
        ' After the backup, both the pins and the registry value are changed so the restore can be
        ' seen to undo them. Whether "Other" survives is not checked.
        File.Delete(Pinned("Tool"))
        Pin("Other", "/bin/false")
        dropHandler.SetValue("", "{changed}")

        Assert.True(Store.RestoreSettings(Work))

        Assert.Equal("/bin/true", W7MPCL.Shortcut.GetShortcutSimplyArgs(Pinned("Tool")).Path)
        Assert.Equal("{handler ""1""}", Registry.CurrentUser.OpenSubKey("Software\Classes\lnkfile\shellex\DropHandler").GetValue(""))
    End Sub

    <Fact>
    Public Sub RestoreWithoutABackupFails()
        ' The fixture creates Work empty, so there is no backup to restore and the call must
        ' return False.
        Assert.False(Store.RestoreSettings(Work))
    End Sub

    <Fact>
    Public Sub WritesAndReadsTheVersion()
        ' Nothing has been written yet in this test, so the version reads as an empty string;
        ' after a write, the same string comes back.
        Assert.Equal("", Store.Version)
        Store.Version = "1.2.3.4"
        Assert.Equal("1.2.3.4", Store.Version)
    End Sub
End Class
