''' <summary>An empty pinned-taskbar folder, a work folder, and no registry keys of the program's.</summary>
Public MustInherit Class TaskbarFixture
    Implements IDisposable

    Protected ReadOnly Work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Dispose()
        If Directory.Exists(Store.ShortcutFolder) Then Directory.Delete(Store.ShortcutFolder, True)
        Directory.CreateDirectory(Store.ShortcutFolder)
        Directory.CreateDirectory(Work)
    End Sub

    ' Also run first, so no earlier run's keys are seen.
    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Classes\lnkfile", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\PinnedManager", False)
    End Sub

    Protected Function Pinned(ByVal name As String) As String
        Return Store.ShortcutFolder + "\" + name + ".lnk"
    End Function

    Protected Sub Pin(ByVal name As String, ByVal target As String, Optional ByVal iconPath As String = "")
        Assert.True(W7MPCL.Shortcut.CreateShortcut(Pinned(name), target, "-a", iconPath, 2, Work, "about " + name, Keys.F2, Diagnostics.ProcessWindowStyle.Maximized, False))
    End Sub
End Class
