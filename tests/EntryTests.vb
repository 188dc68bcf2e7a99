''' <summary>
''' Covers the form pages that add entries under My Computer (Start(1)) and Control Panel (Start(2),
''' the same page that ShellExt.SelectedIndex = 2 selects), plus their folder-browse buttons. Each
''' entry gets a CLSID key in HKEY_CLASSES_ROOT with a name, icon and ShellFolder attributes, plus a
''' NameSpace key under Explorer in HKEY_LOCAL_MACHINE, and AssertEntry reads all of these back. A
''' folder path becomes an Instance\InitPropertyBag target, and a program path becomes a
''' Shell\Open\Command. The command is stored as ExpandString when ExtendedC is checked and as
''' String in the Control Panel test, which checks no such box. An empty name must leave the CLSID
''' key count unchanged. The browse tests pick the dialog's first tree node and expect the desktop
''' path in the page's path box.
''' </summary>
Public Class EntryTests
    Inherits FormTest

    ''' <summary>
    ''' This path is relative to HKEY_LOCAL_MACHINE. The trailing backslash lets a node name be
    ''' appended directly, e.g. Explorer &amp; "MyComputer" &amp; "\NameSpace\" &amp; key.
    ''' </summary>
    Private Const Explorer As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\"

    Private Shared Function Clsid(ByVal key As String) As RegistryKey
        Return Registry.ClassesRoot.OpenSubKey("CLSID\" & key)
    End Function

    ''' <summary>Checks the keys every entry gets; the list stops at its first entry here (shell32), so each later one is numbered next to it.</summary>
    Private Shared Sub AssertEntry(ByVal key As String, ByVal name As String, ByVal nameSpaceKey As String)
        Assert.Equal(name, Clsid(key).GetValue(""))
        Assert.Equal("shell32.dll,4", Clsid(key & "\DefaultIcon").GetValue(""))
        Assert.Equal(1879048432, Clsid(key & "\ShellFolder").GetValue("Attributes"))
        Assert.Equal(name, Registry.LocalMachine.OpenSubKey(Explorer & nameSpaceKey & "\NameSpace\" & key).GetValue(""))
    End Sub

    ''' <summary>Runs add while the folder-shortcut class has no default value, so an existing folder gets an Explorer command.</summary>
    Private Shared Sub WithoutFolderShortcut(ByVal add As Action)
        ' The key is opened for writing. DeleteValue throws if there is no default value, so this
        ' helper needs the class to have one. Finally restores the value even when add throws, so
        ' later tests see the key as before.
        Dim shortcut As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\{0afaced1-e828-11d1-9187-b532f1e9575d}", True)
        Dim name As Object = shortcut.GetValue("")
        shortcut.DeleteValue("")
        Try
            add()
        Finally
            shortcut.SetValue("", name)
        End Try
    End Sub

    <Fact>
    Public Sub ArbeitsplatzAddsFolderAndCommandEntries()
        Start(1).MyCNameText.Text = "Daten"
        Form.MyCPfText.Text = Dir
        Form.MyCNew.PerformClick()
        Form.MyCNameText.Text = "Editor"
        Form.MyCPfText.Text = "%windir%\notepad.exe"
        Form.ExtendedC.Checked = True
        Form.MyCNew.PerformClick()

        AssertEntry("{B83455AE-D3DE-492a-8FE0-0EA053B85277}", "Daten", "MyComputer")
        Assert.Equal(Dir, Clsid("{B83455AE-D3DE-492a-8FE0-0EA053B85277}\Instance\InitPropertyBag").GetValue("Target"))
        AssertEntry("{B83455AE-D3DE-492a-8FE0-0EA053B85278}", "Editor", "MyComputer")
        Dim command As RegistryKey = Clsid("{B83455AE-D3DE-492a-8FE0-0EA053B85278}\Shell\Open\Command")
        Assert.Equal(RegistryValueKind.ExpandString, command.GetValueKind(""))
        Assert.Equal("%windir%\notepad.exe", command.GetValue("", Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames))

        Form.MyCNameText.Text = "Explorer"
        Form.MyCPfText.Text = Dir
        WithoutFolderShortcut(AddressOf Form.MyCNew.PerformClick)
        ' With the folder-shortcut default value gone, a folder path is written as the command
        ' "Explorer.exe /e,<path>" rather than as an InitPropertyBag target, in the same slot the
        ' Editor entry used.
        Assert.Equal("Explorer.exe /e," & Dir, Clsid("{B83455AE-D3DE-492a-8FE0-0EA053B85278}\Shell\Open\Command").GetValue(""))
    End Sub

    <Fact>
    Public Sub SystemsteuerungAddsFolderAndCommandEntries()
        Start(2).CPanName.Text = "Daten"
        Form.CPanPath.Text = Dir
        Form.CpanNew.PerformClick()
        Form.CPanName.Text = "Editor"
        Form.CPanPath.Text = "notepad.exe"
        Form.CpanNew.PerformClick()

        AssertEntry("{98641F48-8C25-4936-BEE4-C2CE12985277}", "Daten", "ControlPanel")
        Assert.Equal(Dir, Clsid("{98641F48-8C25-4936-BEE4-C2CE12985277}\Instance\InitPropertyBag").GetValue("Target"))
        AssertEntry("{98641F48-8C25-4936-BEE4-C2CE12985278}", "Editor", "ControlPanel")
        Dim command As RegistryKey = Clsid("{98641F48-8C25-4936-BEE4-C2CE12985278}\Shell\Open\Command")
        Assert.Equal(RegistryValueKind.String, command.GetValueKind(""))
        Assert.Equal("notepad.exe", command.GetValue(""))

        Form.CPanName.Text = "Explorer"
        Form.CPanPath.Text = Dir
        WithoutFolderShortcut(AddressOf Form.CpanNew.PerformClick)
        Assert.Equal("Explorer.exe /e," & Dir, Clsid("{98641F48-8C25-4936-BEE4-C2CE12985278}\Shell\Open\Command").GetValue(""))
    End Sub

    <Fact>
    Public Sub NoNameWritesNothing()
        ' Both pages are clicked with a path but no name. An unchanged CLSID subkey count shows
        ' that neither click created a key.
        Dim before As Integer = Registry.ClassesRoot.OpenSubKey("CLSID").SubKeyCount
        Start(1).MyCPfText.Text = Dir
        Form.MyCNew.PerformClick()
        Form.ShellExt.SelectedIndex = 2
        Form.CPanPath.Text = Dir
        Form.CpanNew.PerformClick()

        Assert.Equal(before, Registry.ClassesRoot.OpenSubKey("CLSID").SubKeyCount)
    End Sub
End Class

Public Class BrowseTests
    Inherits FormTest

    ''' <summary>Chooses the dialog's first folder (the desktop) and presses OK.</summary>
    Private Shared Sub ChooseDesktop(ByVal dialog As Form)
        ' Single throws unless the dialog has exactly one TreeView and exactly one OK button, so a
        ' change in the dialog's layout fails here first.
        Dim tree As TreeView = dialog.Controls.OfType(Of TreeView)().Single()
        tree.SelectedNode = tree.Nodes(0)
        dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
    End Sub

    <Fact>
    Public Sub DurchsuchenPutsChosenFolderIntoPathBox()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Assert.NotNull(Answer(AddressOf Start(1).MyComputerBrowser.PerformClick, AddressOf ChooseDesktop))
        Assert.Equal(desktop, Form.MyCPfText.Text)

        ' The second browse button sits on page 2, so the page is switched before clicking it.
        Form.ShellExt.SelectedIndex = 2
        Assert.NotNull(Answer(AddressOf Form.CpanBrowse.PerformClick, AddressOf ChooseDesktop))
        Assert.Equal(desktop, Form.CPanPath.Text)
    End Sub
End Class
