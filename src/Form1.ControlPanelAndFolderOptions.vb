' Form1's handlers in this file edit the registry entries that add items to the Explorer "My
' Computer" and Control Panel namespaces, and the checkbox entries under Explorer\Advanced, then
' call the matching OnFormload routine so the lists reflect the registry again. Namespace items
' are CLSID keys whose names end in a running number starting at 85277; adding derives the next
' number from the size of MyPanelTemplate, and deleting renames the last key into the freed slot
' so the numbers stay contiguous. Folder entries can also be filled from the template combo and
' appended to the FolderTemplate section of velveRen.ini.
Imports Microsoft.Win32
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the selected My Computer entry. Column 0 of MyCompTemplate holds the title, column 1
    ''' the CLSID subkey name and column 2 the location.
    ''' </summary>
    Private Sub MyCDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyCDel.Click
        Dim del As Integer
        Try
            ' SelectedIndices(0) throws when no row is selected, and the handler then simply
            ' returns.
            del = MyComputerList.SelectedIndices(0)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim Titel As String
        Dim Standort As String
        Titel = MyComputerList.Items(del).SubItems.Item(0).Text
        Standort = MyComputerList.Items(del).SubItems.Item(1).Text
        If Titel = "" Then Exit Sub
        Dim i As Integer
        Dim cL As Integer
        Dim temp As RegistryKey

        ' The loop does not stop at the first match, so each duplicate title and location pair
        ' asks again; answering No ends the handler before any NameSpace key is touched.
        For i = 0 To UBound(MyCompTemplate, 2)
            If (Titel = MyCompTemplate(0, i)) And (Standort = MyCompTemplate(2, i)) Then
                Dim Answer As MsgBoxResult
                Answer = MsgBox("Soll der Eintrag '" & MyCompTemplate(0, i) & "' gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eintrag löschen")
                If Answer = MsgBoxResult.No Then
                    Exit Sub
                Else
                    temp = hkcr.OpenSubKey("CLSID", True)
                    temp.DeleteSubKeyTree(MyCompTemplate(1, i))
                    cL = i
                End If
            End If
        Next
        ' The NameSpace key removed here always belongs to the last array entry, not the selected
        ' one; the rename below moves that last CLSID into the freed name.
        temp = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\MyComputer\NameSpace", True)
        temp.DeleteSubKeyTree(MyCompTemplate(1, UBound(MyCompTemplate, 2)))

        ' Example with entries 0 to 2 and entry 1 deleted: CLSID 1 is removed, then CLSID 2 is
        ' renamed to entry 1's name, leaving names 0 and 1. When the only entry (cL = 0 = UBound)
        ' is deleted, its row is blanked instead of shrinking the array.
        If cL < UBound(MyCompTemplate, 2) Then
            Dim RegistryCls As New RenameRegistryKey.RegistryUtilities
            temp = hkcr.OpenSubKey("CLSID", True)
            RegistryCls.RenameSubKey(temp, MyCompTemplate(1, UBound(MyCompTemplate, 2)), MyCompTemplate(1, cL))
            ReDim MyCompTemplate(2, UBound(MyCompTemplate, 2) - 1)
        ElseIf cL = 0 Then
            MyCompTemplate(0, 0) = ""
            MyCompTemplate(1, 0) = ""
            MyCompTemplate(2, 0) = ""
        End If

        OnFormloadComputer()


    End Sub

    ''' <summary>
    ''' Fills the Control Panel location box with a chosen folder.
    ''' </summary>
    Private Sub CpanBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpanBrowse.Click
        ' A cancelled dialog leaves the path box as it is.
        Dim fbd As New FolderBrowserDialog
        If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub
        CPanPath.Text = fbd.SelectedPath
    End Sub

    ''' <summary>
    ''' Lets the user pick an icon with the shell's icon dialog and stores it in CPanIcon as
    ''' "file,index", the same form as the "shell32.dll,4" default used by CpanNew.
    ''' </summary>
    Private Sub CPanIconBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPanIconBrowse.Click
        Dim index As Integer = 0
        Dim FilePath As String
        Dim result As Integer
        Dim oIcon As System.Drawing.Icon
        ' Starts the dialog on shell32.dll in the system folder unless CPanPath names an existing
        ' file; Path.Combine returns CPanPath unchanged when it is rooted, so only a relative path
        ' is resolved against the system folder.
        If CPanPath.Text = "" Then
            ' The padding with null characters gives the StringBuilder MAX_PATH characters of room
            ' for the dialog to write the chosen file back.
            FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "shell32.dll").PadRight(MAX_PATH, vbNullChar)
        Else
            Dim file As New System.IO.FileInfo(CPanPath.Text)
            If file.Exists Then
                FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), CPanPath.Text).PadRight(MAX_PATH, vbNullChar)
            Else
                FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "shell32.dll").PadRight(MAX_PATH, vbNullChar)
            End If
        End If
        Dim sb As New System.Text.StringBuilder(FilePath)
        result = PickIconDlg(Me.Handle, sb, MAX_PATH, index)
        ' A result of 0 means the dialog was cancelled, and CPanIcon keeps its value.
        If result = 0 Then
            Exit Sub
        Else
            Dim hIcon As New System.IntPtr(ExtractIcon(0, sb.ToString(), index))
            oIcon = System.Drawing.Icon.FromHandle(hIcon)
            CPanIcon.Text = sb.ToString() & "," & index.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Creates a new Control Panel namespace item from the name, location and icon boxes.
    ''' </summary>
    Private Sub CpanNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpanNew.Click
        Dim Titel As String
        Titel = CPanName.Text
        Dim Standort As String
        Standort = CPanPath.Text
        Dim Symbolpfad As String
        Symbolpfad = CPanIcon.Text
        Dim RegKey As RegistryKey

        RegKey = My.Computer.Registry.LocalMachine
        Dim LastReg As Long
        Dim temp As RegistryKey
        Dim SubK As RegistryKey

        ' The new key's suffix is LastReg + 1. With an empty list (blank first row) it is 85277;
        ' with one entry, UBound 0 gives LastReg 85277 and suffix 85278.
        LastReg = UBound(MyPanelTemplate, 2) + 85277
        If MyPanelTemplate(0, 0) = "" Then LastReg = 85276
        If (Titel = "") Or (Standort = "") Then Exit Sub

        ' LastReg reaches 85307 when UBound is 30, so at most 31 entries can be created.
        If LastReg = 85307 Then
            MsgBox("Sie können keine weitern Einträge anlegen", MsgBoxStyle.Exclamation, "Zuviele EInträge")
            Exit Sub
        End If

        SubK = hkcr.OpenSubKey("CLSID", True)
        temp = SubK.CreateSubKey("{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}")
        temp.SetValue("", Titel, Microsoft.Win32.RegistryValueKind.String)

        SubK = temp.CreateSubKey("DefaultIcon")
        ' An empty icon box falls back to "shell32.dll,4".
        If Symbolpfad = "" Then
            SubK.SetValue("", "shell32.dll,4", Microsoft.Win32.RegistryValueKind.String)
        Else
            SubK.SetValue("", Symbolpfad, Microsoft.Win32.RegistryValueKind.String)
        End If


        SubK = temp.CreateSubKey("ShellFolder")
        SubK.SetValue("Attributes", 1879048432, Microsoft.Win32.RegistryValueKind.DWord)

        SubK = temp.CreateSubKey("InProcServer32")
        SubK.SetValue("ThreadingModel", "Apartment", Microsoft.Win32.RegistryValueKind.String)

        SubK = RegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\ControlPanel\NameSpace", True)
        temp = SubK.CreateSubKey("{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}")
        temp.SetValue("", Titel, Microsoft.Win32.RegistryValueKind.String)

        Dim Erg As String

        ' Erg becomes "" when that CLSID key is missing (OpenSubKey returns Nothing and GetValue
        ' throws) or has no default value, which selects the second branch below.
        Try
            SubK = hkcr.OpenSubKey("CLSID\{0afaced1-e828-11d1-9187-b532f1e9575d}", True)
            Erg = SubK.GetValue("")
        Catch ex As Exception
            Erg = ""
        End Try


        ' With that key present, a location that is not an existing folder is stored as the
        ' Shell\Open\Command and run through shell32.dll; ExtendedS chooses an expandable string.
        If Erg <> "" Then
            Dim Folder As New System.IO.DirectoryInfo(Standort)
            If Folder.Exists = False Then
                SubK = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\InProcServer32", True)
                SubK.SetValue("", "shell32.dll", Microsoft.Win32.RegistryValueKind.String)
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open\Command")
                If ExtendedS.Checked = True Then
                    SubK.SetValue("", Standort, Microsoft.Win32.RegistryValueKind.ExpandString)
                Else
                    SubK.SetValue("", Standort, Microsoft.Win32.RegistryValueKind.String)
                End If

            Else

                ' An existing folder uses shdocvw.dll with an Instance\InitPropertyBag whose
                ' Target is the folder.
                SubK = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\InProcServer32", True)
                SubK.SetValue("", "shdocvw.dll", Microsoft.Win32.RegistryValueKind.String)
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Instance")
                SubK.SetValue("CLSID", "{0AFACED1-E828-11D1-9187-B532F1E9575D}", Microsoft.Win32.RegistryValueKind.String)
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Instance\InitPropertyBag")
                SubK.SetValue("Attributes", 21, Microsoft.Win32.RegistryValueKind.DWord)
                SubK.SetValue("Target", Standort, Microsoft.Win32.RegistryValueKind.String)

            End If

        Else
            ' Without that key, every item uses shell32.dll. A folder opens through "Explorer.exe
            ' /e,<folder>", anything else is used as the command unchanged.
            SubK = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\InProcServer32", True)
            SubK.SetValue("", "shell32.dll", Microsoft.Win32.RegistryValueKind.String)
            Dim Folder As New System.IO.DirectoryInfo(Standort)
            If Folder.Exists = True Then
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open\Command")
                SubK.SetValue("", "Explorer.exe /e," & Standort, Microsoft.Win32.RegistryValueKind.String)

            Else
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open")
                SubK = hkcr.CreateSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & LastReg + 1 & "}\Shell\Open\Command")
                SubK.SetValue("", Standort, Microsoft.Win32.RegistryValueKind.String)

            End If
        End If


        OnFormloadPanel()
    End Sub

    ''' <summary>
    ''' Deletes the selected Control Panel entry, using the same lookup, confirmation, last-key
    ''' rename and array shrink as MyCDel, but on MyPanelTemplate and the ControlPanel NameSpace
    ''' key.
    ''' </summary>
    Private Sub CPanDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPanDel.Click
        Dim RegKey As RegistryKey
        RegKey = My.Computer.Registry.LocalMachine
        Dim del As Integer
        Try
            del = CPanelList.SelectedIndices(0)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim Titel As String
        Dim Standort As String
        Dim temp As RegistryKey
        Titel = CPanelList.Items(del).SubItems.Item(0).Text
        Standort = CPanelList.Items(del).SubItems.Item(1).Text
        If Titel = "" Then Exit Sub
        Dim i As Integer
        Dim cL As Integer
        For i = 0 To UBound(MyPanelTemplate, 2)
            If (Titel = MyPanelTemplate(0, i)) And (Standort = MyPanelTemplate(2, i)) Then
                Dim Answer As MsgBoxResult
                Answer = MsgBox("Soll der Eintrag '" & MyPanelTemplate(0, i) & "' gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eintrag löschen")
                If Answer = MsgBoxResult.No Then
                    Exit Sub
                Else
                    temp = hkcr.OpenSubKey("CLSID", True)
                    temp.DeleteSubKeyTree(MyPanelTemplate(1, i))
                    cL = i
                End If
            End If
        Next
        temp = RegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\ControlPanel\NameSpace", True)
        temp.DeleteSubKeyTree(MyPanelTemplate(1, UBound(MyPanelTemplate, 2)))

        If cL < UBound(MyPanelTemplate, 2) Then
            Dim RegistryCls As New RenameRegistryKey.RegistryUtilities
            temp = hkcr.OpenSubKey("CLSID", True)
            RegistryCls.RenameSubKey(temp, MyPanelTemplate(1, UBound(MyPanelTemplate, 2)), MyPanelTemplate(1, cL))
            ReDim MyPanelTemplate(2, UBound(MyPanelTemplate, 2) - 1)
        ElseIf cL = 0 Then
            MyPanelTemplate(0, 0) = ""
            MyPanelTemplate(1, 0) = ""
            MyPanelTemplate(2, 0) = ""
        End If

        OnFormloadPanel()
    End Sub


    ''' <summary>
    ''' Shows the selected tree node's folder option in the edit fields, clearing them first so a
    ''' node without a match leaves them blank.
    ''' </summary>
    Private Sub FolderTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterSelect
        Dim lRoot As String = ""
        Dim RootKey As String = ""
        Dim Beschr As String
        Dim Rub As String
        Rubrik.Text = ""
        Beschreibung.Text = ""
        RegValOn.Text = ""
        RegValOff.Text = ""
        Typ1.Checked = False
        Typ2.Checked = False
        KeyBox.Text = ""
        RegEintrag.Text = ""
        Standardwert.Text = ""

        Beschr = FolderTree.SelectedNode.Text

        ' A top-level node has no Parent, so reading its Text throws and Rub becomes "", which
        ' marks the node as a category.
        Try
            Rub = FolderTree.SelectedNode.Parent.Text
        Catch ex As Exception
            Rub = ""
        End Try
        Dim i As Integer

        If Rub = "" Then
            Rubrik.Text = Beschr
        Else

            ' FolderTemplate rows are matched on category (column 0) and description (column 1).
            ' Column 5 holds the root as the signed decimal text AddFold writes as HKeyRoot,
            ' column 6 the key path, 7 the value name, 2 the default, 3 and 4 the on and off
            ' values, and 8 the type.
            For i = 0 To UBound(FolderTemplate, 2)
                If (Rub = FolderTemplate(0, i)) And (Beschr = FolderTemplate(1, i)) Then
                    Rubrik.Text = Rub
                    Beschreibung.Text = Beschr
                    If FolderTemplate(5, i) = "-2147483648" Then
                        lRoot = "HKEY_CLASSES_ROOT"
                    ElseIf FolderTemplate(5, i) = "-2147483647" Then
                        lRoot = "HKEY_CURRENT_USER"
                    ElseIf FolderTemplate(5, i) = "-2147483646" Then
                        lRoot = "HKEY_LOCAL_MACHINE"
                    ElseIf FolderTemplate(5, i) = "-2147483645" Then
                        lRoot = "HKEY_USERS"
                    ElseIf FolderTemplate(5, i) = "-2147483644" Then
                        lRoot = "HKEY_PERFORMANCE_DATA"
                    ElseIf FolderTemplate(5, i) = "-2147483643" Then
                        lRoot = "HKEY_CURRENT_CONFIG"
                    End If
                    RootKey = FolderTemplate(6, i)
                    ' An unknown root code leaves the key, value and type fields empty.
                    If lRoot = "" Then Exit Sub
                    KeyBox.Text = lRoot & "\" & RootKey
                    RegEintrag.Text = FolderTemplate(7, i)
                    Standardwert.Text = FolderTemplate(2, i)
                    If LCase(FolderTemplate(8, i)) = "string" Then
                        Typ1.Checked = True
                    ElseIf LCase(FolderTemplate(8, i)) = "dword" Then
                        Typ2.Checked = True
                    End If
                    RegValOn.Text = FolderTemplate(3, i)
                    RegValOff.Text = FolderTemplate(4, i)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Writes a checkbox entry under Explorer\Advanced\&lt;category&gt;\&lt;description&gt; from
    ''' the edit fields.
    ''' </summary>
    Private Sub AddFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFold.Click
        Dim regValKind As RegistryValueKind
        Dim Titel As String
        Titel = Rubrik.Text
        Dim Beschreibung As String
        Beschreibung = Me.Beschreibung.Text
        Dim Pfad As String
        Pfad = KeyBox.Text
        Dim RegText As String
        RegText = RegEintrag.Text
        Dim Standardwert As String
        Standardwert = Me.Standardwert.Text
        Dim RegValOn As String
        RegValOn = Me.RegValOn.Text
        Dim RegValOff As String
        RegValOff = Me.RegValOff.Text
        Dim lRoot As Long
        lRoot = 0
        Dim RootKey As String
        RootKey = ""

        If Titel = "" Then
            MsgBox("Legen Sie einen neue Rubrik an, oder wählen Sie eine bestehende aus.", MsgBoxStyle.Exclamation, "Fehler")
            Exit Sub
        ElseIf Beschreibung = "" Then
            MsgBox("Legen Sie einen neuen Beschreibungstext an, oder wählen Sie einen bestehenden aus.", MsgBoxStyle.Exclamation, "Fehler")
            Exit Sub
        End If

        ' InStr ignores case, and the first hive name found selects the root code. Example:
        ' "HKEY_CURRENT_USER\Software\X" gives -2147483647 and the RegPath "Software\X". A path
        ' naming no hive leaves HKeyRoot 0 and RegPath empty.
        If InStr(Pfad, "HKEY_CLASSES_ROOT", CompareMethod.Text) Then
            lRoot = "-2147483648"
            RootKey = Replace(Pfad, "HKEY_CLASSES_ROOT\", "")
        ElseIf InStr(Pfad, "HKEY_CURRENT_USER", CompareMethod.Text) Then
            lRoot = "-2147483647"
            RootKey = Replace(Pfad, "HKEY_CURRENT_USER\", "")

        ElseIf InStr(Pfad, "HKEY_LOCAL_MACHINE", CompareMethod.Text) Then
            lRoot = "-2147483646"
            RootKey = Replace(Pfad, "HKEY_LOCAL_MACHINE\", "")

        ElseIf InStr(Pfad, "HKEY_USERS", CompareMethod.Text) Then
            lRoot = "-2147483645"
            RootKey = Replace(Pfad, "HKEY_USERS\", "")

        ElseIf InStr(Pfad, "HKEY_PERFORMANCE_DATA", CompareMethod.Text) Then
            lRoot = "-2147483644"
            RootKey = Replace(Pfad, "HKEY_PERFORMANCE_DATA\", "")

        ElseIf InStr(Pfad, "HKEY_CURRENT_CONFIG", CompareMethod.Text) Then
            lRoot = "-2147483643"
            RootKey = Replace(Pfad, "HKEY_CURRENT_CONFIG\", "")
        End If

        ' The chosen type applies to the checked, default and unchecked values; with neither type
        ' chosen nothing is written.
        If Typ1.Checked = True Then
            regValKind = Microsoft.Win32.RegistryValueKind.String
        ElseIf Typ2.Checked = True Then
            regValKind = Microsoft.Win32.RegistryValueKind.DWord
        Else
            MsgBox("Bitte geben Sie einen Datentyp für den neuen Eintrag an (Zeichenfolge oder Dword)", MsgBoxStyle.Exclamation, "Fehler")
            Exit Sub
        End If

        hklm = My.Computer.Registry.LocalMachine
        Dim temp As RegistryKey
        temp = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & Titel, True)
        ' The category key gets its Bitmap and "group" Type only when it is created here; an
        ' existing category keeps its values.
        If temp Is Nothing Then
            temp = hklm.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & Titel)
            temp.SetValue("Bitmap", "shell32.dll,4", Microsoft.Win32.RegistryValueKind.String)
            temp.SetValue("Type", "group", Microsoft.Win32.RegistryValueKind.String)
        End If
        temp.Close()
        ' An existing entry is overwritten value by value rather than recreated.
        temp = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & Titel & "\" & Beschreibung, True)
        If temp Is Nothing Then
            temp = hklm.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & Titel & "\" & Beschreibung)
        End If
        temp.SetValue("CheckedValue", RegValOn, regValKind)
        temp.SetValue("DefaultValue", Standardwert, regValKind)
        temp.SetValue("UncheckedValue", RegValOff, regValKind)
        temp.SetValue("HKeyRoot", lRoot, Microsoft.Win32.RegistryValueKind.DWord)
        temp.SetValue("RegPath", RootKey, Microsoft.Win32.RegistryValueKind.String)
        temp.SetValue("Text", Beschreibung, Microsoft.Win32.RegistryValueKind.String)
        temp.SetValue("Type", "checkbox", Microsoft.Win32.RegistryValueKind.String)
        temp.SetValue("ValueName", RegText, Microsoft.Win32.RegistryValueKind.String)
        temp.Close()

        OnFormloadFolder()
    End Sub

    ''' <summary>
    ''' With a description, only that entry is removed from its category; with only a category, the
    ''' whole category key and all its entries are removed. With both empty nothing is deleted, but
    ''' the list is still reloaded.
    ''' </summary>
    Private Sub FoldDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoldDel.Click
        hklm = My.Computer.Registry.LocalMachine
        If Not Me.Beschreibung.Text = "" Then
            Dim Answer As MsgBoxResult
            Answer = MsgBox("Soll der Eintrag '" & Beschreibung.Text & "' aus der Rubrik '" & Rubrik.Text & "' gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eintrag löschen?")
            If Answer = MsgBoxResult.No Then
                Exit Sub
            Else
                Dim temp As RegistryKey
                temp = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & Rubrik.Text, True)
                temp.DeleteSubKeyTree(Beschreibung.Text)
                temp.Close()
            End If
        ElseIf Beschreibung.Text = "" And Not Rubrik.Text = "" Then
            Dim Answer As MsgBoxResult
            Answer = MsgBox("Soll die Rubrik '" & Rubrik.Text & "' gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Rubrik löschen?")
            If Answer = MsgBoxResult.No Then
                Exit Sub
            Else
                Dim temp As RegistryKey
                temp = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                temp.DeleteSubKeyTree(Rubrik.Text)
                temp.Close()
            End If
        End If
        OnFormloadFolder()
    End Sub


    ''' <summary>
    ''' Fills the edit fields from the fTemplate row whose description (column 1) equals the combo
    ''' text. Fields are cleared first, and if several rows match, the last one wins.
    ''' </summary>
    Private Sub fTemplateCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fTemplateCombo.SelectedIndexChanged
        Dim i As Integer

        Rubrik.Text = ""
        Beschreibung.Text = ""
        Standardwert.Text = ""
        RegValOn.Text = ""
        RegValOff.Text = ""
        KeyBox.Text = ""
        RegEintrag.Text = ""
        Typ1.Checked = False
        Typ2.Checked = False

        For i = 0 To UBound(fTemplate, 2)
            If fTemplateCombo.Text = fTemplate(1, i) Then
                Rubrik.Text = fTemplate(0, i)
                Beschreibung.Text = fTemplate(1, i)
                Standardwert.Text = fTemplate(2, i)
                RegValOn.Text = fTemplate(3, i)
                RegValOff.Text = fTemplate(4, i)
                KeyBox.Text = fTemplate(5, i)
                RegEintrag.Text = fTemplate(6, i)
                ' A type other than REG_SZ or REG_DWORD leaves both type boxes unchecked, so
                ' AddFold will refuse the entry until one is chosen.
                If fTemplate(7, i) = "REG_SZ" Then
                    Typ1.Checked = True
                    Typ2.Checked = False
                ElseIf fTemplate(7, i) = "REG_DWORD" Then
                    Typ2.Checked = True
                    Typ1.Checked = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends the current edit fields as a new folder template in velveRen.ini, read from the
    ''' current working directory.
    ''' </summary>
    Private Sub AddFoldTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFoldTemplate.Click
        Dim IniDaten As New Org.Mentalis.Files.IniReader(Environment.CurrentDirectory & "\velveRen.ini")
        Dim upper As Integer = 0
        Dim Typ As String = ""
        If Beschreibung.Text = "" Then Exit Sub

        ' With neither type chosen, the eighth field is written empty.
        If Typ1.Checked = True Then
            Typ = "REG_SZ"
        ElseIf Typ2.Checked = True Then
            Typ = "REG_DWORD"
        End If

        ' The "f" entries are read up to the first gap, so the next one goes there.
        IniDaten.Section = "FolderTemplate"
        Do While IniDaten.ReadString("f" & upper) <> ""
            upper += 1
        Loop

        ' The same eight "$$" fields that OnFormloadFolder splits.
        IniDaten.Write("FolderTemplate", "f" & upper, Rubrik.Text & "$$" & Beschreibung.Text & "$$" & Standardwert.Text & "$$" & RegValOn.Text & "$$" & RegValOff.Text & "$$" & KeyBox.Text & "$$" & RegEintrag.Text & "$$" & Typ)

        ' Reloading makes the new template visible without restarting.
        OnFormloadFolder()
    End Sub
End Class
