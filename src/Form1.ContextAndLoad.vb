' Lets the user view and edit the context-menu verbs that Windows Explorer reads from the Shell
' keys of HKEY_CLASSES_ROOT. On load it also fills two lists from numbered CLSID entries and
' restores the window position. ValidateKey turns the typed extension or special name into a Shell
' key, records that key's path in HiveLabel and lists its verbs in ContextList. The add, change,
' remove and default handlers rebuild their target path from HiveLabel's text, write through the
' shared hkcr key and then call ValidateKey again to reload the list, so ValidateKey must have run
' before any of them. On closing, the form saves its position back to the INI file.
Imports Microsoft.Win32
Imports ComponentFactory.Krypton.Toolkit
Imports System.Text
Imports System.Runtime.InteropServices
Imports lanverixRegistry
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "TabContext"
#End Region
#Region "TabComputer"

#End Region

#Region "PickDialog"
#End Region
#Region "Context"
    Private Sub ValExt_Click(sender As System.Object, e As System.EventArgs) Handles ValExt.Click
        ValidateKey()
    End Sub
    ''' <summary>
    ''' Turns the text in ContextExtName into a HKEY_CLASSES_ROOT key, finds or creates the Shell
    ''' key whose verbs form the context menu, writes that path into HiveLabel and lists each verb
    ''' in ContextList. Every editing handler below calls it again afterwards to reload the list,
    ''' and they all depend on the HiveLabel text it leaves behind.
    ''' </summary>
    Private Sub ValidateKey()
        Dim HiveKey As String
        Dim MyKeys As String()
        Dim SubKey As String
        Dim fileClass As String
        Dim StrContent As String
        Dim myregistry As RegistryKey
        Dim key As RegistryKey
        Dim res As MsgBoxResult
        Dim CommandKeyType As String = ""
        Dim OwnerStr As String = ""
        ' The list and the selected verb key name are reset first, so an early exit on empty input
        ' or a declined prompt leaves nothing from the previous key selectable for editing.
        ContextList.Items.Clear()
        NewContextKey.Text = ""
        StrContent = ContextExtName.Text()
        If StrContent = "" Then Exit Sub
        'Der Punkt muss in der Erweiterung in jedem Fall als erstes Zeichen vorhanden sein - egal, was der Aufruf später damit anfängt
        If Mid(StrContent, 1, 1) = "*" And StrContent.Length <> 1 Then
            StrContent = Mid(StrContent, 2, StrContent.Length - 1)
            ContextExtName.Text = StrContent
        End If
        Try
            hkcr = My.Computer.Registry.ClassesRoot
            ' SetKeyRights runs before the key is opened with write access; the If body is empty,
            ' so the lookup continues whatever it returns or reports in OwnerStr.
            If RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.ClassesRoot, StrContent, OwnerStr) = False AndAlso OwnerStr <> "" Then
            End If
            ' The name is tried as typed first, which matches entries such as "Directory" or
            ' ".mp3"; only if that fails is a dot prefixed, so "mp3" finds ".mp3".
            key = hkcr.OpenSubKey(StrContent, True)
            If key Is Nothing Then
                key = hkcr.OpenSubKey("." & StrContent, True)
                If key Is Nothing Then
                    res = MsgBox("Die angegebene Erweiterung existiert nicht, soll sie jetzt angelegt werden?" & vbCr & "Falls ja, müssen Sie im folgenden Dialog ein Standard-Symbol für den neuen Dateityp auswählen.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Neue Erweiterung anlegen")
                    If res = MsgBoxResult.Yes Then
                        Dim keyname As String
                        ' The new key always gets a leading dot, so typing "abc" creates ".abc".
                        If Mid(StrContent, 1, 1) <> "." Then
                            keyname = "." & StrContent
                        Else
                            keyname = StrContent
                        End If
                        ' The extension key's default value is set to its own name, so later
                        ' fileClass is that name and the verbs end up under the extension key
                        ' itself, e.g. ".abc\Shell".
                        hkcr.CreateSubKey(keyname)
                        Dim extKey As RegistryKey = hkcr.OpenSubKey(keyname, True)
                        extKey.CreateSubKey("DefaultIcon")
                        extKey.SetValue("NeverShowExt", "", RegistryValueKind.String)
                        extKey.SetValue("", keyname)
                        extKey.Close()
                        extKey = hkcr.OpenSubKey(keyname & "\DefaultIcon", True)

                        ' The shell32.dll path is padded with null characters to MAX_PATH so the
                        ' StringBuilder has a buffer large enough for PickIconDlg to write a
                        ' different file path into.
                        Dim sFile As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "shell32.dll").PadRight(MAX_PATH, vbNullChar)
                        Dim sb = New StringBuilder(sFile)
                        Dim iIndex As Integer = 0
                        Dim bOK As Integer = PickIconDlg(Me.Handle, sb, MAX_PATH, iIndex)

                        Dim str As String
                        ' PickIconDlg returns zero when no icon was chosen; then index 1 of the
                        ' prefilled file is written instead, giving a DefaultIcon value of the
                        ' form "file,index".
                        If bOK = 0 Then
                            str = sb.ToString() & "," & "1"
                        Else
                            str = sb.ToString() & "," & iIndex.ToString()
                        End If
                        extKey.SetValue("", str)
                        StrContent = keyname
                        ContextExtName.Text = keyname
                        key = hkcr.OpenSubKey(StrContent, True)
                    Else
                        ' Declining the prompt marks the field salmon and disables add, remove and
                        ' change, since there is no key for them to work on.
                        ContextExtName.StateActive.Back.Color1 = Color.Salmon
                        ContextAdd.Enabled = False
                        ContextRemove.Enabled = False
                        ContextChange.Enabled = False
                        Exit Sub
                    End If

                Else
                    ' The dotted key was found, so the dot is carried into the text box and into
                    ' StrContent for the paths built below.
                    StrContent = "." & StrContent
                    ContextExtName.Text = StrContent
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ContextExtName.StateActive.Back.Color1 = Color.LightGreen
        ' The extension key's default value names the file class, e.g. ".txt" holding "txtfile"; a
        ' missing value compares equal to "" in the test below.
        fileClass = key.GetValue("")
        ' Without a class name, or for the listed folder-like names and CLSID paths, the verbs
        ' live directly under the typed key; otherwise they live under the class, so ".txt" with
        ' class "txtfile" shows Hkey_Classes_Root\txtfile\Shell.
        If fileClass = "" Or LCase(StrContent) = "folder" Or LCase(StrContent) = "directory" Or LCase(StrContent) = "clsid\{20d04fe0-3aea-1069-a2d8-08002b30309d}" Or LCase(StrContent) = "directory\background" Or LCase(StrContent) = "clsid\{645ff040-5081-101b-9f08-00aa002f954e}" Or LCase(StrContent) = "clsid\{208d2c60-3aea-1069-a2d7-08002b30309d}" Or LCase(StrContent) = "clsid\{450d8fba-ad25-11d0-98a8-0800361b1103}" Or LCase(StrContent) = "allfilesystemobjects" Then
            Try
                If RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.ClassesRoot, StrContent & "\Shell", OwnerStr) = False AndAlso OwnerStr <> "" Then
                End If
                key = hkcr.OpenSubKey(StrContent & "\Shell", True)
                ' A missing Shell key is created so the label names an existing key for the add,
                ' change and default handlers; the Catch repeats the creation when opening throws.
                If key Is Nothing Then
                    key = hkcr.OpenSubKey(StrContent, True)
                    key.CreateSubKey("Shell")
                    key = hkcr.OpenSubKey(StrContent & "\Shell", True)
                End If
            Catch ex As Exception
                key = hkcr.OpenSubKey(StrContent, True)
                key.CreateSubKey("Shell")
                key = hkcr.OpenSubKey(StrContent & "\Shell", True)
            End Try
            HiveKey = StrContent
        Else
            Try
                If RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.ClassesRoot, fileClass & "\Shell", OwnerStr) = False AndAlso OwnerStr <> "" Then
                End If
                key = hkcr.OpenSubKey(fileClass & "\Shell", True)
                If key Is Nothing Then
                    ' CreateSubKey opens the class key if it exists and creates it otherwise, so a
                    ' class named by the extension but absent from the hive is added here.
                    key = hkcr.CreateSubKey(fileClass)
                    key.CreateSubKey("Shell")
                    key = hkcr.OpenSubKey(fileClass & "\Shell", True)
                End If
            Catch ex As Exception
                key = hkcr.OpenSubKey(fileClass, True)
                key.CreateSubKey("Shell")
                key = hkcr.OpenSubKey(fileClass & "\Shell", True)
            End Try
            HiveKey = fileClass
        End If
        ' The handlers below get their target path by stripping the "Hkey_Classes_Root\" prefix
        ' off this label text, so its format must stay in step with those Replace calls.
        HiveLabel.Text = "Hkey_Classes_Root\" & HiveKey & "\Shell"
        Try
            ' An exception from reading the verb names is swallowed here.
            MyKeys = key.GetSubKeyNames()
        Catch ex As Exception
        End Try

        ' The Shell key's default value names the default verb; it is compared with each verb's
        ' key name to bold that row.
        Dim defCmd As String = key.GetValue("")
        ' Each verb is listed with its display text (the verb key's default value, or the key name
        ' when that is empty), its key name, its command and the command value's kind. A verb
        ' whose Command key or value is missing, or whose reading throws, is left out by the
        ' empty-command test or the outer Catch.
        For Each SubKey In MyKeys
            Try
                If RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.ClassesRoot, HiveKey & "\Shell\" & SubKey, OwnerStr) = False AndAlso OwnerStr <> "" Then
                End If
                Dim subKey2 As RegistryKey = key.OpenSubKey(SubKey, True)
                Dim MenuName As String = subKey2.GetValue("")
                subKey2.Close()
                If MenuName = "" Then MenuName = SubKey
                If RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.ClassesRoot, HiveKey & "\Shell\" & SubKey & "\Command", OwnerStr) = False AndAlso OwnerStr <> "" Then
                End If
                myregistry = key.OpenSubKey(SubKey & "\Command", True)
                Dim myvalue As String
                Try
                    myvalue = myregistry.GetValue("")
                Catch ex As Exception
                    myvalue = ""
                End Try
                Try
                    ' The kind goes into the fourth column and later decides whether the
                    ' ExpandedSZ box is ticked when the row is selected.
                    CommandKeyType = myregistry.GetValueKind("").ToString()
                Catch ex As Exception
                    CommandKeyType = ""
                End Try
                myregistry.Close()
                If myvalue <> "" Then
                    Dim itm As New ListViewItem
                    itm.Text = MenuName
                    If LCase(defCmd) = LCase(SubKey) Then itm.Font = New System.Drawing.Font(itm.Font, FontStyle.Bold)
                    itm.SubItems.Add(SubKey)
                    itm.SubItems.Add(myvalue)
                    itm.SubItems.Add(CommandKeyType)
                    ContextList.Items.Add(itm)
                    itm = Nothing
                End If
            Catch ex As Exception
            End Try
        Next
        ' Reached only after a key was resolved, so the editing buttons are enabled even when no
        ' verb was listed.
        ContextAdd.Enabled = True
        ContextRemove.Enabled = True
        ContextChange.Enabled = True
    End Sub
    Private Sub ContextRemove_Click(sender As System.Object, e As System.EventArgs) Handles ContextRemove.Click
        Dim KeyText As String
        Dim SubKey As String
        Dim ComKey As String
        Dim res As MsgBoxResult
        Dim n As Integer

        ' SelectedIndices(0) throws when nothing is selected, which ends the handler without a
        ' prompt.
        Try
            n = ContextList.SelectedIndices(0)
        Catch ex As Exception
            Exit Sub
        End Try
        ' Column 1 holds the verb's key name, which forms the path; column 0 is only the display
        ' text used in the prompt.
        SubKey = ContextList.Items(n).SubItems(1).Text
        ComKey = ContextList.Items(n).SubItems(0).Text
        KeyText = HiveLabel.Text & "\" & SubKey
        res = MsgBox("Soll der Kontextmenü-Eintrag '" & ComKey & "' wirklich gelöscht werden?" & vbCr & vbCr & "Es handelt sich dabei um den Registry-Schlüssel:" & vbCr & KeyText, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "'" & ComKey & "' löschen?")
        If res = MsgBoxResult.No Then
            Exit Sub

        End If
        ' Removing the prefix case-insensitively gives the path relative to hkcr, e.g.
        ' "txtfile\Shell\open"; DeleteSubKeyTree then removes the verb together with its Command
        ' subkey.
        KeyText = Replace(KeyText, "Hkey_Classes_Root\", "", 1, -1, CompareMethod.Text)
        hkcr.DeleteSubKeyTree(KeyText)
        ValidateKey()
    End Sub
#Region "Kontext add/chg"
    ''' <summary>
    ''' The name typed in NewContextName becomes the verb's key name; no display text is written, so
    ''' ValidateKey will show the key name itself.
    ''' </summary>
    Private Sub ContextAdd_Click(sender As System.Object, e As System.EventArgs) Handles ContextAdd.Click
        NewContextKey.Text = ""
        Dim strKeyName As String = NewContextName.Text
        Dim strKeyCommand As String = NewContextCommand.Text
        Dim myregistry As RegistryKey
        Dim KeyText As String
        If strKeyName = "" Then Exit Sub
        KeyText = Replace(HiveLabel.Text, "Hkey_Classes_Root\", "", 1, -1, CompareMethod.Text)
        ' CreateSubKey builds any missing levels, so "txtfile\Shell\Edit\Command" is created in
        ' one call when the verb is new; an existing verb just gets its command overwritten.
        myregistry = hkcr.OpenSubKey(KeyText & "\" & strKeyName & "\Command", True)
        If myregistry Is Nothing Then
            myregistry = hkcr.CreateSubKey(KeyText & "\" & strKeyName & "\Command")
        End If
        ' ExpandString lets environment references such as %SystemRoot% in the command be expanded
        ' when read; otherwise the text is stored as a plain string.
        If ExpandedSZ.Checked Then
            myregistry.SetValue("", strKeyCommand, RegistryValueKind.ExpandString)
        Else
            myregistry.SetValue("", strKeyCommand, RegistryValueKind.String)

        End If
        myregistry.Close()
        ValidateKey()
    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit fields; with several rows selected the last one wins.
    ''' NewContextKey receives the verb's key name, which ContextChange needs to find the key.
    ''' </summary>
    Private Sub ContextList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ContextList.SelectedIndexChanged
        Dim selRows As ListView.SelectedListViewItemCollection = ContextList.SelectedItems
        SetDefault.Enabled = True
        For Each row As ListViewItem In selRows
            NewContextCommand.Text = row.SubItems(2).Text
            NewContextName.Text = row.SubItems(0).Text
            NewContextKey.Text = row.SubItems(1).Text
            If LCase(row.SubItems(3).Text) = "expandstring" Then
                ExpandedSZ.Checked = True
            Else
                ExpandedSZ.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the new display text and command into the selected verb, then renames the verb key to
    ''' that same new text unless it matches, ignoring case, the old key name or the old display
    ''' text.
    ''' </summary>
    Private Sub ContextChange_Click(sender As System.Object, e As System.EventArgs) Handles ContextChange.Click

        Dim OldVal As String = NewContextKey.Text
        Dim NewVal As String = NewContextName.Text
        Dim CmdVal As String = NewContextCommand.Text
        Dim myregistry As RegistryKey
        Dim KeyText As String
        If OldVal = "" Then
            MsgBox("Bitte wählen Sie zuerst einen bestehenden Eintrag aus", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Eintrag auswählen")
            Exit Sub
        End If

        KeyText = Replace(HiveLabel.Text, "Hkey_Classes_Root\", "", 1, -1, CompareMethod.Text)
        myregistry = hkcr.OpenSubKey(KeyText & "\" & OldVal, True)
        ' The old display text is read before it is overwritten; a verb without one falls back to
        ' its key name.
        Dim OldName As String = myregistry.GetValue("", OldVal)
        myregistry.SetValue("", NewVal)
        myregistry = hkcr.OpenSubKey(KeyText & "\" & OldVal & "\Command", True)
        If ExpandedSZ.Checked Then
            myregistry.SetValue("", CmdVal, RegistryValueKind.ExpandString)
        Else
            myregistry.SetValue("", CmdVal, RegistryValueKind.String)

        End If
        myregistry = hkcr.OpenSubKey(KeyText, True)
        ' Registry names ignore case. A name that matches the key or the old display name, apart
        ' from case, renames nothing; only the values are refreshed.
        If LCase(OldVal) = LCase(NewVal) Or LCase(OldName) = LCase(NewVal) Then
            ValidateKey()
            Exit Sub
        End If
        ' Example: key "open" shown as "Öffnen" and changed to "Bearbeiten" first gets
        ' "Bearbeiten" as its display text and is then renamed under the Shell key from "open" to
        ' "Bearbeiten".
        Dim rrk As New RenameRegistryKey.RegistryUtilities
        rrk.RenameSubKey(myregistry, OldVal, NewVal)
        myregistry.Close()
        ValidateKey()
    End Sub

    Private Sub SetDefault_Click(sender As System.Object, e As System.EventArgs) Handles SetDefault.Click
        Dim myregistry As RegistryKey
        Dim KeyText As String
        If ContextList.SelectedItems.Count = 0 Then
            MsgBox("Bitte wählen Sie zuerst einen bestehenden Eintrag aus", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Eintrag auswählen")
            Exit Sub
        End If
        KeyText = Replace(HiveLabel.Text, "Hkey_Classes_Root\", "", 1, -1, CompareMethod.Text)
        ' The Shell key's default value names the default verb, which ValidateKey shows in bold.
        myregistry = hkcr.OpenSubKey(KeyText, True)
        ' Column 1 is the verb's key name, which is what ValidateKey compares with this value when
        ' choosing the bold row.
        myregistry.SetValue("", ContextList.SelectedItems(0).SubItems(1).Text)
        myregistry.Close()
        ValidateKey()
    End Sub

    Private Sub DelDefault_Click(sender As System.Object, e As System.EventArgs) Handles DelDefault.Click
        Dim myregistry As RegistryKey
        Dim KeyText As String
        KeyText = Replace(HiveLabel.Text, "Hkey_Classes_Root\", "", 1, -1, CompareMethod.Text)
        myregistry = hkcr.OpenSubKey(KeyText, True)
        ' Passing False means no error is raised when no default verb is set; afterwards no row is
        ' shown in bold.
        myregistry.DeleteValue("", False)
        myregistry.Close()
        ValidateKey()
    End Sub
#End Region
    Private Sub ExtHelp_Click(sender As System.Object, e As System.EventArgs) Handles ExtHelp.Click
        MsgBox("Geben Sie in das Feld die Dateierweiterung ein, deren Kontextmenü Sie anpassen möchten (z.B .mp3)" & vbCr & "Alternativ können Sie aus der Drop-Down-Liste auch einen Spezial-Ordner wählen, und dessen Kontextmenü bearbeiten.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Hilfe")
    End Sub
#End Region
#Region "Init"
    ''' <summary>
    ''' Restores the window position from the Settings section of the INI file; missing or
    ''' unreadable coordinates are ignored and the default position stays.
    ''' </summary>
    Private Sub Init_App()
        Dim WinLocation As Point
        If IO.File.Exists(myAppPath & "\velveRen.ini") Then
            ' At load time the current directory equals myAppPath, because Form1_Load sets
            ' myAppPath from GetCurrentDirectory right before calling this.
            Dim IniRD As Org.Mentalis.Files.IniReader = New Org.Mentalis.Files.IniReader(System.Environment.CurrentDirectory & "\velveRen.ini")
            Try
                IniRD.Section = "Settings"
                ' The coordinate strings are converted to integers when the Point is built; a
                ' non-numeric value throws and is caught below.
                WinLocation = New Point(IniRD.ReadString("form_location_X"), IniRD.ReadString("form_location_Y"))
                Me.Location = WinLocation
            Catch
            End Try
        End If
    End Sub
#End Region
#Region "OnClose"
    ''' <summary>
    ''' The position is saved only when the INI file already exists, so closing never creates it.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IO.File.Exists(myAppPath & "\velveRen.ini") Then
            Dim IniWR As Org.Mentalis.Files.IniReader = New Org.Mentalis.Files.IniReader(System.Environment.CurrentDirectory & "\velveRen.ini")
            IniWR.Write("Settings", "form_location_X", Me.Location.X)
            IniWR.Write("Settings", "form_location_Y", Me.Location.Y)
        End If
    End Sub
#End Region
#Region "OnLoad"
    ''' <summary>
    ''' The list loaders run first; myAppPath has to be assigned before Init_App, which checks for
    ''' the INI file in that folder.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        HiveLabel.Text = ""
        ContextExtName.Focus()
        OnFormloadContext()
        OnFormloadComputer()
        OnFormloadPanel()
        OnFormloadFolder()
        myAppPath = IO.Directory.GetCurrentDirectory()
        Init_App()
    End Sub
#End Region

    ''' <summary>
    ''' Fills CPanelList from a run of CLSID entries named by a fixed prefix followed by a number
    ''' from 85277 to 85306. Each entry found stores its name, CLSID and command in one column of
    ''' MyPanelTemplate and its icon in ImgLst in the same order, so a column index doubles as the
    ''' image index.
    ''' </summary>
    Private Sub OnFormloadPanel()
        Dim arry() As String
        Dim ImgLst As ImageList = New ImageList()
        CPanelList.Items.Clear()
        Dim KeyText As String
        Dim counter As Integer
        hkcr = My.Computer.Registry.ClassesRoot
        'processsystem controls
        For counter = 85277 To 85306
            Try
                Dim N1 As RegistryKey = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & counter & "}", True)
                KeyText = N1.GetValue("")
                If KeyText = "" Then Exit For
                ' ReDim Preserve can only grow the last dimension, which is why entries are
                ' columns: row 0 name, row 1 CLSID in braces, row 2 command.
                ReDim Preserve MyPanelTemplate(2, counter - 85277)
                MyPanelTemplate(0, counter - 85277) = KeyText
                N1.Close()
                N1 = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & counter & "}\DefaultIcon", True)
                KeyText = N1.GetValue("")
                N1.Close()

                ' DefaultIcon holds "file,index"; the two parts are passed to ExtractIcon and the
                ' icon is converted to a bitmap for the image list.
                arry = Split(KeyText, ",")

                Dim hIco As IntPtr = ExtractIcon(Process.GetCurrentProcess.Handle, arry(0), arry(1))
                Dim ic = Icon.FromHandle(hIco)
                Dim img As Image = ic.ToBitmap

                ImgLst.Images.Add(img)
                hIco = Nothing
                ic = Nothing
                img = Nothing
                MyPanelTemplate(1, counter - 85277) = "{98641F48-8C25-4936-BEE4-C2CE129" & counter & "}"
                KeyText = ""
                Try
                    N1 = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & counter & "}\Shell\Open\Command", True)
                    KeyText = N1.GetValue("")
                Catch ex As Exception
                End Try

                ' Without a Shell\Open\Command value the Target value of Instance\InitPropertyBag
                ' is used; if neither exists the command column stays empty.
                If KeyText = "" Then
                    Try
                        N1 = hkcr.OpenSubKey("CLSID\{98641F48-8C25-4936-BEE4-C2CE129" & counter & "}\Instance\InitPropertyBag", True)
                        KeyText = N1.GetValue("Target")
                    Catch ex As Exception
                    End Try
                End If
                N1.Close()
                MyPanelTemplate(2, counter - 85277) = KeyText

            Catch
                Exit For
            End Try
        Next
        CPanelList.SmallImageList = ImgLst
        ' Columns with an empty name are skipped; ImageIndex uses the array column, matching the
        ' order images were added above.
        For counter = 0 To UBound(MyPanelTemplate, 2)
            Dim itm As ListViewItem = New ListViewItem()
            If MyPanelTemplate(0, counter) <> "" Then
                itm.Text = MyPanelTemplate(0, counter)
                itm.ImageIndex = counter
                itm.SubItems.Add(MyPanelTemplate(2, counter))
                CPanelList.Items.Add(itm)
                itm = Nothing

            End If
        Next
    End Sub

    ''' <summary>
    ''' Repeats the OnFormloadPanel scan with a different CLSID prefix, filling MyCompTemplate and
    ''' MyComputerList; the same numbering, stop conditions, column layout and image-index pairing
    ''' apply.
    ''' </summary>
    Private Sub OnFormloadComputer()
        Dim arry() As String
        Dim ImgLst As ImageList = New ImageList()
        MyComputerList.Items.Clear()
        Dim KeyText As String
        Dim counter As Integer
        hkcr = My.Computer.Registry.ClassesRoot
        'processsystem controls
        For counter = 85277 To 85306
            Try
                Dim N1 As RegistryKey = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & counter & "}", True)
                KeyText = N1.GetValue("")
                If KeyText = "" Then Exit For
                ReDim Preserve MyCompTemplate(2, counter - 85277)
                MyCompTemplate(0, counter - 85277) = KeyText
                N1.Close()
                N1 = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & counter & "}\DefaultIcon", True)
                KeyText = N1.GetValue("")
                N1.Close()

                arry = Split(KeyText, ",")

                Dim hIco As IntPtr = ExtractIcon(Process.GetCurrentProcess.Handle, arry(0), arry(1))
                Dim ic = Icon.FromHandle(hIco)
                Dim img As Image = ic.ToBitmap

                ImgLst.Images.Add(img)
                hIco = Nothing
                ic = Nothing
                img = Nothing
                MyCompTemplate(1, counter - 85277) = "{B83455AE-D3DE-492a-8FE0-0EA053B" & counter & "}"
                KeyText = ""
                Try
                    N1 = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & counter & "}\Shell\Open\Command", True)
                    KeyText = N1.GetValue("")


                Catch ex As Exception

                End Try

                If KeyText = "" Then
                    Try
                        N1 = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & counter & "}\Instance\InitPropertyBag", True)
                        KeyText = N1.GetValue("Target")
                    Catch ex As Exception
                    End Try
                End If
                N1.Close()
                MyCompTemplate(2, counter - 85277) = KeyText
            Catch
                Exit For
            End Try
        Next
        MyComputerList.SmallImageList = ImgLst
        For counter = 0 To UBound(MyCompTemplate, 2)

            Dim itm As ListViewItem = New ListViewItem()
            If MyCompTemplate(0, counter) <> "" Then
                itm.Text = MyCompTemplate(0, counter)
                itm.ImageIndex = counter
                itm.SubItems.Add(MyCompTemplate(2, counter))
                MyComputerList.Items.Add(itm)
                itm = Nothing
            End If
        Next
    End Sub

End Class
