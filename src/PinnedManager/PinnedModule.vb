' Manages the current user's pinned taskbar shortcuts through one shared PinnedItemManager
' instance. Its constructor builds the folder and registry paths once, and its methods then read
' .lnk files into a ListView, pin new shortcuts, unpin them, reset to a default set, and back up
' or restore the pin folder together with a registry key. Pinning works indirectly: an empty
' temporary .exe is pinned through a temporary shortcut, and then the real shortcut is written
' under the same name into the pinned-shortcut folder. Most methods catch exceptions and report
' failure as False or by skipping the entry.
Namespace PinnedManager
Module PinnedModule
    Public _isInitialized As Boolean
    ''' <summary>
    ''' The single instance that callers share, so the constructor's path setup runs once for the
    ''' module.
    ''' </summary>
    Public Store As New PinnedItemManager

    Public Class PinnedItemManager

        Dim _registryPath As String
        Public ShortcutFolder As String
        Dim _dropHandlerKey As String

        Public BackupFolder As String
        Public StartMenuProgramsFolder As String

        Sub New()
            ' The title must contain a hyphen, or index (1) throws during construction; for
            ' example, the title "Tool - Pins" with company "Acme" gives
            ' "Software\Acme\Tool\Pins".
            _registryPath = "Software\" + Trim(My.Application.Info.CompanyName) + "\" + Trim(My.Application.Info.Title.Split("-"c)(0)) + "\" + Trim(My.Application.Info.Title.Split("-"c)(1))
            ' The per-user folder holding one .lnk per pinned taskbar item, which every other
            ' method reads or writes.
            ShortcutFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Internet Explorer\Quick Launch\User Pinned\TaskBar"

            ' Relative to HKEY_CURRENT_USER; reset deletes this key, and backup and restore export
            ' and import it.
            _dropHandlerKey = "Software\Classes\lnkfile\shellex\DropHandler\"

            ' The parent of ShortcutFolder, with a trailing separator.
            BackupFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Internet Explorer\Quick Launch\User Pinned\"

            StartMenuProgramsFolder = Environment.ExpandEnvironmentVariables("%APPDATA%") + "\Microsoft\Windows\Start Menu\Programs\"

        End Sub

        ''' <summary>
        ''' Adds one ListViewItem per readable shortcut in folderPath, descending into subfolders
        ''' only when recursive is True. Errors on a single file skip that file, and an error
        ''' listing the folder ends the call without raising.
        ''' </summary>
        Sub LoadShortcutsIntoList(ByVal listView As System.Windows.Forms.ListView, ByVal folderPath As String, ByVal groupName As String, ByVal imageList As System.Windows.Forms.ImageList, ByVal recursive As Boolean)
            Try
                Dim folderInfo As New System.IO.DirectoryInfo(folderPath)

                Dim entries As System.IO.FileSystemInfo() = folderInfo.GetFileSystemInfos()

                For Each CheminOuFichier As System.IO.FileSystemInfo In entries

                    Dim itemData As String()

                    If TypeOf CheminOuFichier Is System.IO.DirectoryInfo Then

                        If recursive = True Then
                            LoadShortcutsIntoList(listView, CheminOuFichier.FullName, groupName, imageList, recursive)
                        End If

                    ElseIf TypeOf CheminOuFichier Is System.IO.FileInfo Then

                        Try

                            ' ToLower makes the match case-insensitive, so ".LNK" is accepted too.
                            If System.IO.Path.GetExtension(CheminOuFichier.FullName).ToLower = ".lnk" Then

                                Dim shortcutArgs As W7MPCL.Shortcut.ShortcutArguments

                                ' Ten columns in this order: name, .lnk path, target, arguments,
                                ' icon path, icon index, working directory, hot key, window style
                                ' and description.
                                itemData = New String(9) {}
                                itemData(0) = System.IO.Path.GetFileNameWithoutExtension(CheminOuFichier.FullName)
                                itemData(1) = CheminOuFichier.FullName

                                shortcutArgs = W7MPCL.Shortcut.GetShortcutArgs(CheminOuFichier.FullName)

                                itemData(2) = shortcutArgs.Path

                                ' Shortcuts whose target path is empty are left out of the list.
                                If itemData(2) <> "" Then

                                    itemData(3) = shortcutArgs.Argument

                                    itemData(4) = shortcutArgs.IconPath
                                    itemData(5) = CStr(shortcutArgs.IconIndex)

                                    ' With no icon path, the icon falls back to the target itself
                                    ' at index 0.
                                    If itemData(4) = "" Then
                                        itemData(4) = shortcutArgs.Path
                                        itemData(5) = "0"
                                    End If

                                    itemData(6) = shortcutArgs.WorkingDirectory

                                    itemData(7) = shortcutArgs.HotKey.ToString
                                    itemData(8) = shortcutArgs.WindowStyle.ToString
                                    itemData(9) = shortcutArgs.Description

                                    Dim item As New ListViewItem(itemData)

                                    Dim largeIcon As Icon = shortcutArgs.LargeIcon

                                    If Not largeIcon Is Nothing Then
                                        imageList.Images.Add(largeIcon)
                                        ' The image goes at the end of the list, so its index is
                                        ' Count - 1. The list is never cleared here, so repeated
                                        ' loads keep adding images.
                                        item.ImageIndex = imageList.Images.Count - 1
                                    End If

                                    item.ToolTipText = shortcutArgs.Description

                                    ' If no group has this name, the lookup gives Nothing and the
                                    ' item stays ungrouped.
                                    item.Group = listView.Groups(groupName)

                                    listView.Items.Add(item)

                                End If

                            End If

                        Catch ex As Exception

                        End Try

                    End If

                Next

            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Returns True only when every step succeeds. A non-numeric iconIndex makes CInt throw,
        ''' and that ends in False.
        ''' </summary>
        Function CreateAndPinShortcut(ByVal targetPath As String, ByVal arguments As String, ByVal iconPath As String, ByVal iconIndex As String, ByVal workingDirectory As String, ByVal description As String, ByVal hotKey As System.Windows.Forms.Keys, ByVal windowStyle As Diagnostics.ProcessWindowStyle, Optional ByVal shortcutName As String = "") As Boolean
            Try
                Dim name As String

                If Not shortcutName = "" Then
                    name = shortcutName
                Else
                    name = System.IO.Path.GetFileNameWithoutExtension(targetPath)

                    If name = "" Then
                        ' For a root such as "C:\" the file name is empty, so the name becomes
                        ' "C...". An empty targetPath throws here and returns False.
                        name = targetPath(0) + "..."
                    End If
                End If

                Dim tempExePath As String = System.IO.Path.GetTempPath() + name + ".exe"
                Dim tempLinkPath As String = System.IO.Path.GetTempPath() + name + ".lnk"

                ' An empty file is created only so there is an executable to pin. The existence
                ' check confirms the create worked.
                IO.File.Create(tempExePath).Dispose()
                If Not System.IO.File.Exists(tempExePath) Then
                    Return False
                End If

                If W7MPCL.Shortcut.CreateShortcut(tempLinkPath, tempExePath, "", "", 0, "", "", System.Windows.Forms.Keys.None, Diagnostics.ProcessWindowStyle.Normal, False) = False Then
                    Return False
                End If

                If W7MPCL.PinToTask.PinEXEOrEXELNKToTaskbar(tempLinkPath) = False Then
                    Return False
                End If

                ' Gives the pin time to appear in ShortcutFolder before the real shortcut is
                ' written there under the same name.
                System.Threading.Thread.Sleep(3000)

                If Not W7MPCL.Shortcut.CreateShortcut(ShortcutFolder + "\" + name + ".lnk", targetPath, arguments, iconPath, CInt(iconIndex), workingDirectory, description, hotKey, windowStyle, False) Then
                    Return False
                End If

                ' The temporary files are deleted only on this success path; early returns leave
                ' them in the temp folder.
                System.IO.File.Delete(tempExePath)
                System.IO.File.Delete(tempLinkPath)

                Return True

            Catch ex As Exception

            End Try
            Return False
        End Function

        ''' <summary>
        ''' If the first unpin fails, the shortcut file is overwritten to point at explorer.exe and
        ''' the unpin is tried once more. The original shortcut contents are lost in that case,
        ''' whatever the outcome.
        ''' </summary>
        Function UnpinFromTaskbar(ByVal shortcutPath As String) As Boolean
            If W7MPCL.PinToTask.UnPinEXEOrEXELNKFromTaskbar(shortcutPath) = False Then
                If W7MPCL.Shortcut.CreateShortcut(shortcutPath, Environment.ExpandEnvironmentVariables("%SystemRoot%\explorer.exe"), "", "", 0, "", "", System.Windows.Forms.Keys.None, Diagnostics.ProcessWindowStyle.Normal, False) Then
                    If W7MPCL.PinToTask.UnPinEXEOrEXELNKFromTaskbar(shortcutPath) Then
                        Return True
                    End If
                End If
            Else
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Writes a fixed-name shortcut in the pinned folder that starts explorer.exe with the
        ''' given arguments. The %SystemRoot% target is passed unexpanded.
        ''' </summary>
        Public Function SetExplorerTarget(ByVal arguments As String) As Boolean
            Try
                Dim shortcutPath As String = ShortcutFolder + "\Visual Studio 2010.lnk"

                Return W7MPCL.Shortcut.CreateShortcut(shortcutPath, "%SystemRoot%\explorer.exe", arguments, "", 0, "", "", System.Windows.Forms.Keys.None, Diagnostics.ProcessWindowStyle.Normal, False)

            Catch ex As Exception

            End Try
            Return False
        End Function

        Sub ResetTaskbarPins()
            Try
                ' Passing False means a missing key raises no error.
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(_dropHandlerKey, False)

            Catch ex As Exception
            End Try

            ' Each pinned shortcut is unpinned; one that cannot be unpinned is deleted directly.
            ' DoEvents keeps the window responsive between files.
            For Each shortcutFile As String In System.IO.Directory.GetFiles(ShortcutFolder, "*.lnk")

                Try
                    If Not W7MPCL.PinToTask.UnPinEXEOrEXELNKFromTaskbar(shortcutFile) Then
                        System.IO.File.Delete(shortcutFile)
                    End If

                    System.Windows.Forms.Application.DoEvents()

                Catch ex As Exception
                End Try

            Next

            ' Waits before pinning the three default programs, then refreshes the taskbar icons.
            System.Threading.Thread.Sleep(2000)

            W7MPCL.PinToTask.PinEXEOrEXELNKToTaskbar(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\Internet Explorer\iexplore.exe")
            W7MPCL.PinToTask.PinEXEOrEXELNKToTaskbar(Environment.ExpandEnvironmentVariables("%SystemRoot%\explorer.exe"))

            W7MPCL.PinToTask.PinEXEOrEXELNKToTaskbar(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\Windows Media Player\wmplayer.exe")

            W7MPCL.RefreshSettings.RefreshIcon()

        End Sub

        ''' <summary>
        ''' Clears any earlier backup, copies ShortcutFolder into folderPath, which yields
        ''' folderPath\TaskBar, and then exports the drop-handler key to lnkfile.reg. It returns
        ''' True only if both the copy and the export succeed.
        ''' </summary>
        Public Function BackupSettings(ByVal folderPath As String) As Boolean
            Try

                Try
                    System.IO.Directory.Delete(folderPath + "\TaskBar", True)
                    System.IO.File.Delete(folderPath + "\lnkfile.reg")
                Catch ex As Exception

                End Try

                System.Threading.Thread.Sleep(2000)

                ' A ShellCopy result of 0 is taken as success. Any other value skips the export
                ' and returns False.
                If W7MPCL.FileOperate.ShellCopy(ShortcutFolder, folderPath, False, True) = 0 Then

                    Dim regFile As String = folderPath + "\lnkfile.reg"

                    Return W7MPCL.BackupRestoreRegistryKey.ExportRegKey(regFile, "HKEY_CURRENT_USER\" + _dropHandlerKey, False)

                End If

            Catch ex As Exception
            End Try

            Return False
        End Function

        ''' <summary>
        ''' Reverses BackupSettings: copies the TaskBar backup into the parent of ShortcutFolder so
        ''' it replaces the live folder, then imports lnkfile.reg. It returns False if either the
        ''' folder or the .reg file is absent, or if the copy fails.
        ''' </summary>
        Function RestoreSettings(ByVal folderPath As String) As Boolean
            Dim taskBarBackup As String = folderPath + "\TaskBar"
            Try
                If System.IO.Directory.Exists(taskBarBackup) Then
                    If W7MPCL.FileOperate.ShellCopy(taskBarBackup, System.IO.Directory.GetParent(ShortcutFolder).FullName, False, True) = 0 Then
                        Dim regFile As String = folderPath + "\lnkfile.reg"
                        If System.IO.File.Exists(regFile) Then
                            Return W7MPCL.BackupRestoreRegistryKey.ImportRegKey(regFile)
                        End If
                    End If
                End If

            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Stored as a string value named Version under _registryPath in HKEY_CURRENT_USER; reading
        ''' gives "" when the value is absent.
        ''' </summary>
        Property Version() As String
            Get
                Return W7MPCL.MyClsREG_SZ.GetRegValue(Microsoft.Win32.Registry.CurrentUser, _registryPath, "Version", "")
            End Get
            Set(ByVal value As String)
                W7MPCL.MyClsREG_SZ.SetRegValue(Microsoft.Win32.Registry.CurrentUser, _registryPath, "Version", value)
            End Set
        End Property

    End Class

End Module
End Namespace
