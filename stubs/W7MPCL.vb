' Stand-in for W7MPCL, the maker's own Windows helper library, which is not to be had. Shortcut
' files are written as plain text, one field a line; the taskbar's pin verbs become copies into
' and deletions from the pinned-taskbar folder; the registry is Microsoft.Win32.Registry.
Namespace W7MPCL

Public Class Shortcut
    Public Class ShortcutArguments
        Public Path As String = ""
        Public Argument As String = ""
        Public IconPath As String = ""
        Public IconIndex As Integer
        Public WorkingDirectory As String = ""
        Public HotKey As Keys
        Public WindowStyle As ProcessWindowStyle
        Public Description As String = ""
        Public LargeIcon As Icon
    End Class

    Public Shared Function CreateShortcut(ByVal file As String, ByVal targetPath As String, ByVal arguments As String, ByVal iconPath As String, ByVal iconIndex As Integer, ByVal workingDirectory As String, ByVal description As String, ByVal hotKey As Keys, ByVal windowStyle As ProcessWindowStyle, ByVal flag As Boolean) As Boolean
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            IO.File.WriteAllLines(file, {targetPath, arguments, iconPath, CStr(iconIndex), workingDirectory, CStr(CInt(hotKey)), CStr(CInt(windowStyle)), description})
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>All fields, with LargeIcon taken from IconPath when that file exists.</summary>
    Public Shared Function GetShortcutArgs(ByVal file As String) As ShortcutArguments
        Dim result As ShortcutArguments = GetShortcutSimplyArgs(file)
        If IO.File.Exists(result.IconPath) Then result.LargeIcon = Icon.ExtractAssociatedIcon(result.IconPath)
        Return result
    End Function

    ''' <summary>The text fields; empty ones for a missing file.</summary>
    Public Shared Function GetShortcutSimplyArgs(ByVal file As String) As ShortcutArguments
        Dim result As New ShortcutArguments
        If Not IO.File.Exists(file) Then Return result
        Dim lines As String() = IO.File.ReadAllLines(file)
        result.Path = lines(0)
        result.Argument = lines(1)
        result.IconPath = lines(2)
        result.IconIndex = CInt(lines(3))
        result.WorkingDirectory = lines(4)
        result.HotKey = CType(CInt(lines(5)), Keys)
        result.WindowStyle = CType(CInt(lines(6)), ProcessWindowStyle)
        result.Description = String.Join(vbCrLf, lines, 7, lines.Length - 7)
        Return result
    End Function
End Class

Public Class PinToTask
    Public Shared ReadOnly TaskbarFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Internet Explorer\Quick Launch\User Pinned\TaskBar"

    Private Shared Function PinnedPath(ByVal file As String) As String
        Return TaskbarFolder + "\" + IO.Path.GetFileNameWithoutExtension(file) + ".lnk"
    End Function

    ''' <summary>Pins a copy of a .lnk, or a new shortcut to any other file.</summary>
    Public Shared Function PinEXEOrEXELNKToTaskbar(ByVal file As String) As Boolean
        Try
            If IO.Path.GetExtension(file).ToLower <> ".lnk" Then
                Return Shortcut.CreateShortcut(PinnedPath(file), file, "", "", 0, "", "", Keys.None, ProcessWindowStyle.Normal, False)
            End If
            IO.File.Copy(file, PinnedPath(file), True)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function UnPinEXEOrEXELNKFromTaskbar(ByVal file As String) As Boolean
        Try
            If Not IO.File.Exists(PinnedPath(file)) Then Return False
            IO.File.Delete(PinnedPath(file))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

Public Class RefreshSettings
    ''' <summary>Would ask the shell to redraw the taskbar; there is no shell here, so it does nothing.</summary>
    Public Shared Sub RefreshIcon()
    End Sub
End Class

Public Class FileOperate
    ''' <summary>Copies the folder source into destFolder, giving destFolder\(source's name); 0 on success.</summary>
    Public Shared Function ShellCopy(ByVal source As String, ByVal destFolder As String, ByVal showProgress As Boolean, ByVal overwrite As Boolean) As Integer
        Try
            Dim folder As New IO.DirectoryInfo(source)
            FileIO.FileSystem.CopyDirectory(folder.FullName, IO.Path.Combine(destFolder, folder.Name), overwrite)
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function
End Class

Public Class BackupRestoreRegistryKey
    Private Const Header As String = "Windows Registry Editor Version 5.00"

    ''' <summary>Opens a key named from its hive, e.g. "HKEY_CURRENT_USER\Software\x"; Nothing where it is missing.</summary>
    Private Shared Function OpenKey(ByVal fullName As String, ByVal create As Boolean) As RegistryKey
        Dim parts As String() = fullName.Split({"\"c}, 2)
        Dim hive As RegistryKey = RegistryKey.OpenBaseKey(CType([Enum].Parse(GetType(RegistryHive), parts(0).Substring(5).Replace("_", ""), True), RegistryHive), RegistryView.Default)
        Dim path As String = If(parts.Length > 1, parts(1).Trim("\"c), "")
        Return If(create, hive.CreateSubKey(path), hive.OpenSubKey(path))
    End Function

    Private Shared Function Quote(ByVal text As String) As String
        Return """" + text.Replace("\", "\\").Replace("""", "\""") + """"
    End Function

    Private Shared Sub WriteKey(ByVal text As Text.StringBuilder, ByVal key As RegistryKey)
        text.AppendLine().AppendLine("[" + key.Name + "]")
        For Each name As String In key.GetValueNames()
            Dim value As Object = key.GetValue(name)
            ' Only Integer values become dword lines; every other value goes through CStr. So a
            ' REG_QWORD is written as a quoted decimal string, and a REG_BINARY or REG_MULTI_SZ
            ' array makes CStr throw and the export return False, whereas regedit writes such
            ' values in its hex forms.
            text.AppendLine(If(name = "", "@", Quote(name)) + "=" + If(TypeOf value Is Integer, "dword:" + CInt(value).ToString("x8"), Quote(CStr(value))))
        Next
        For Each subKeyName As String In key.GetSubKeyNames()
            Using subKey As RegistryKey = key.OpenSubKey(subKeyName)
                WriteKey(text, subKey)
            End Using
        Next
    End Sub

    ''' <summary>Writes the key, its values and subkeys to file in .reg form; a header alone where the key is missing.</summary>
    Public Shared Function ExportRegKey(ByVal file As String, ByVal keyName As String, ByVal flag As Boolean) As Boolean
        Try
            Dim text As New Text.StringBuilder(Header + vbCrLf)
            Using key As RegistryKey = OpenKey(keyName, False)
                If key IsNot Nothing Then WriteKey(text, key)
            End Using
            IO.File.WriteAllText(file, text.ToString)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Writes the keys and the string and dword values of a .reg file into the registry.</summary>
    Public Shared Function ImportRegKey(ByVal file As String) As Boolean
        ' Some lines that regedit accepts do not fit this pattern, such as hex values, the lines
        ' that continue them after a trailing backslash, and "name"=- deletions. Such lines match
        ' nothing and are passed over without error, whereas regedit applies them.
        Dim valueLine As New Text.RegularExpressions.Regex("^(@|""((?:[^""\\]|\\.)*)"")=(dword:([0-9a-fA-F]{8})|""((?:[^""\\]|\\.)*)"")$")
        Dim key As RegistryKey = Nothing
        Try
            Dim lines As String() = IO.File.ReadAllLines(file)
            If lines.Length = 0 OrElse lines(0) <> Header Then Return False
            For Each line As String In lines
                Dim match As Text.RegularExpressions.Match = valueLine.Match(line)
                If line.StartsWith("[") Then
                    If key IsNot Nothing Then key.Close()
                    key = OpenKey(line.Trim("["c, "]"c), True)
                ElseIf match.Success AndAlso key IsNot Nothing Then
                    Dim name As String = Text.RegularExpressions.Regex.Unescape(match.Groups(2).Value)
                    If match.Groups(4).Success Then
                        key.SetValue(name, Convert.ToInt32(match.Groups(4).Value, 16), RegistryValueKind.DWord)
                    Else
                        key.SetValue(name, Text.RegularExpressions.Regex.Unescape(match.Groups(5).Value), RegistryValueKind.String)
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        Finally
            If key IsNot Nothing Then key.Close()
        End Try
    End Function
End Class

Public Class MyClsREG_SZ
    Public Shared Function GetRegValue(ByVal root As RegistryKey, ByVal path As String, ByVal name As String, ByVal defaultValue As String) As String
        Using key As RegistryKey = root.OpenSubKey(path)
            If key Is Nothing Then Return defaultValue
            Return CStr(key.GetValue(name, defaultValue))
        End Using
    End Function

    Public Shared Sub SetRegValue(ByVal root As RegistryKey, ByVal path As String, ByVal name As String, ByVal value As String)
        Using key As RegistryKey = root.CreateSubKey(path)
            key.SetValue(name, value, RegistryValueKind.String)
        End Using
    End Sub
End Class

Public Class GetClassInfoFromClassID
    ''' <summary>The default value of HKEY_CLASSES_ROOT\CLSID\(clsid); "" where there is none.</summary>
    Public Shared Function GetClassName(ByVal clsid As String) As String
        Return CStr(Registry.GetValue("HKEY_CLASSES_ROOT\CLSID\" + clsid, "", ""))
    End Function
End Class

Public Class ComboBoxSetting
    Public Shared Sub AddDataToComboBox(ByVal combo As ComboBox, ByVal data As ArrayList)
        combo.DataSource = data
    End Sub

    ''' <summary>Selects the first item whose value (byValue) or shown text (byDisplay) is the one given.</summary>
    Public Shared Sub MatchComboBoxValueMemberOrDisplayMember(ByVal combo As ComboBox, ByVal byValue As Boolean, ByVal byDisplay As Boolean, ByVal value As String, ByVal display As String)
        For index As Integer = 0 To combo.Items.Count - 1
            Dim item As Object = combo.Items(index)
            If (byValue AndAlso CStr(item) = value) OrElse (byDisplay AndAlso combo.GetItemText(item) = display) Then
                combo.SelectedIndex = index
                Return
            End If
        Next
    End Sub
End Class

End Namespace
