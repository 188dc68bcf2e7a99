' Loads context-menu command templates from velveRen.ini into the form-level cTemplate array and
' the ContextExamples list, and registers a .lanverix file class whose Shell verbs run those
' commands. It also builds FolderTree from the Explorer\Advanced keys in HKLM, copying each
' entry's values into FolderTemplate, and reads folder templates from the INI into fTemplate and
' fTemplateCombo. The context-menu handlers fill the editor from a chosen target type or template.
' AddTemplate_Click appends a template to the INI and reruns the loader. The icon, browse and
' MyCNew handlers collect a name, target and icon, then register a new CLSID under
' MyComputer\NameSpace.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32 'Für die Windows-Registry
Imports System.Text
Imports velveRen.Org.Mentalis.Files

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen und DLL-Import"
#End Region


#Region "Register - Kontextmenü"

    '************************************************************
    ' Kontextmenüeinträge anzeigen lassen
    '************************************************************
    Private Sub OnFormloadContext()
        '************************************************************
        ' Datenbank für Kontextmenüeinträge auslesen
        '************************************************************

        Dim IniDaten As New IniReader(Environment.CurrentDirectory & "\velveRen.ini")
        ' Each template becomes one column of cTemplate: row 0 is the name, row 1 the command and
        ' row 2 the flag. Columns are the second index because ReDim Preserve may only resize the
        ' last dimension.
        With IniDaten
            .Section = "ContextTemplateRoot"
            Dim commandText, cOut As String
            Dim x As Integer = 0
            Dim c As Integer = 0


            ' Reads keys c0, c1, … until a key is empty or reading throws. Keys must be numbered
            ' without gaps: if c0 and c2 exist but c1 does not, c2 is never read.
            Do
                Try
                    cOut = .ReadString("c" & x)
                Catch exErr As Exception
                    Exit Do
                End Try

                If cOut = "" Then
                    Exit Do
                End If

                ' The command is looked up in section ContextTemplateDetails, keyed by the
                ' template name, so two templates with the same name share one command.
                commandText = .ReadString("ContextTemplateDetails", cOut)
                ReDim Preserve cTemplate(2, x)
                cTemplate(0, x) = cOut
                cTemplate(1, x) = commandText
                x += 1
            Loop

            ' The x-keys are appended after the plain ones at column x + c and flagged "1". For
            ' example, with c0, c1 and x0, the x0 template lands in column 2.
            Do
                Try
                    cOut = .ReadString("x" & c)
                Catch exErr As Exception
                    Exit Do
                End Try

                If cOut = "" Then
                    Exit Do
                End If

                commandText = .ReadString("ContextTemplateDetails", cOut)
                ReDim Preserve cTemplate(2, x + c)
                cTemplate(0, x + c) = cOut
                cTemplate(1, x + c) = commandText
                cTemplate(2, x + c) = "1"
                c += 1
            Loop

            'Beispiele anzeigen
            For x = 0 To UBound(cTemplate, 2)
                ' Columns with an empty name are not offered as examples.
                If cTemplate(0, x) <> "" Then
                    ContextExamples.Items.Add(cTemplate(0, x))
                End If
            Next


            'Registry eintragen kontrollieren
            hkcr = My.Computer.Registry.ClassesRoot
            ' OpenSubKey returns Nothing when .lanverix is absent, and that is the only case in
            ' which the registration below runs.
            Dim p As RegistryKey = hkcr.OpenSubKey(".lanverix", True)
            ' The extension and its file class are created only when .lanverix is missing.
            ' Templates added later are saved to the INI but not written here.
            If p Is Nothing Then
                p = hkcr.CreateSubKey(".lanverix", RegistryKeyPermissionCheck.ReadWriteSubTree)
                ' The extension key's default value points to the class key britetro.File, which
                ' holds the icon and the verbs.
                p.SetValue("", "britetro.File")

                p = hkcr.CreateSubKey("britetro.File", RegistryKeyPermissionCheck.ReadWriteSubTree)
                ' An empty NeverShowExt value makes Explorer hide the extension for this class.
                p.SetValue("NeverShowExt", "")

                Dim k As RegistryKey = p.CreateSubKey("DefaultIcon", RegistryKeyPermissionCheck.ReadWriteSubTree)
                k.SetValue("", "%systemroot%\system32\shell32.dll,165", RegistryValueKind.ExpandString)

                k = p.CreateSubKey("Shell", RegistryKeyPermissionCheck.ReadWriteSubTree)

                ' Each template becomes Shell\<name>\Command. Templates flagged "1" are written as
                ' ExpandString so that environment variables in the command are expanded, and all
                ' others as a plain String.
                For x = 0 To UBound(cTemplate, 2)
                    p = k.CreateSubKey(cTemplate(0, x), RegistryKeyPermissionCheck.ReadWriteSubTree)
                    k = p.CreateSubKey("Command", RegistryKeyPermissionCheck.ReadWriteSubTree)

                    If cTemplate(2, x) = "1" Then
                        k.SetValue("", cTemplate(1, x), RegistryValueKind.ExpandString)
                    Else
                        k.SetValue("", cTemplate(1, x), RegistryValueKind.String)
                    End If

                    ' p and k were moved to the verb and Command keys, so they are reset to
                    ' britetro.File and its Shell key. Without this, the next verb would be
                    ' created inside the previous Command key.
                    p = hkcr.OpenSubKey("britetro.File", True)
                    k = p.OpenSubKey("Shell", True)

                Next
                ' Only the handles left from the last pass are closed here.
                p.Close()
                k.Close()
            End If
        End With


    End Sub

#End Region

#Region "Register - Dateiordner"
    ''' <summary>
    ''' FolderTemplate rows are: 0 group key, 1 Text, 2 DefaultValue, 3 CheckedValue, 4
    ''' UncheckedValue, 5 HKeyRoot, 6 RegPath, 7 ValueName, 8 value kind. Each child key of a group
    ''' is one column.
    ''' </summary>
    Private Sub OnFormloadFolder()
        FolderTree.Nodes.Clear()

        Dim x, c, y As Integer
        Dim OwnerStr, wertext, WertTyp As String
        hklm = My.Computer.Registry.LocalMachine
        ' Opening with write access raises an exception when the process lacks the rights for this
        ' HKLM key.
        Dim advancedKey As RegistryKey = hklm.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
        Dim nameskey As String() = advancedKey.GetSubKeyNames
        If nameskey(0) = "" Then Exit Sub
        Dim N1 As TreeNode
        Dim N2 As TreeNode
        Dim vSub As RegistryKey
        c = 0

        For x = 0 To UBound(nameskey)

            Try
                ' Folder and DelayedApps are skipped and get no tree node or columns.
                If nameskey(x) <> "" And nameskey(x) <> "Folder" And nameskey(x) <> "DelayedApps" Then

                    N1 = New TreeNode
                    N1.Text = nameskey(x)
                    FolderTree.Nodes.Add(N1)

                    OwnerStr = ""
                    ' SetKeyRights is called on each group key before it is opened writable. A
                    ' message is shown only when the call returns False and OwnerStr is non-empty
                    ' afterwards.
                    If Not RegistryOwnership.SetKeyRights(RegistryOwnership.BaseKeySelector.HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\" & nameskey(x), OwnerStr) AndAlso OwnerStr <> "" Then
                        MsgBox(OwnerStr)
                    End If

                    Dim sSub As RegistryKey = advancedKey.OpenSubKey(nameskey(x), True)
                    Dim nameskey2 As String() = sSub.GetSubKeyNames

                    For y = 0 To UBound(nameskey2)
                        N2 = New TreeNode
                        N2.Text = nameskey2(y)
                        N1.Nodes.Add(N2)

                        ' Column y + c places the children of this group after the columns already
                        ' filled by earlier groups. c is the running offset.
                        ReDim Preserve FolderTemplate(8, y + c)
                        FolderTemplate(0, y + c) = nameskey(x)
                        vSub = sSub.OpenSubKey(nameskey2(y), True)
                        wertext = vSub.GetValue("Text")
                        FolderTemplate(1, y + c) = wertext

                        ' Each value has its own Try, because a missing value makes GetValueKind
                        ' throw, or leaves GetValue returning Nothing so that ToString throws. A
                        ' missing value therefore only leaves its own cell empty.
                        Try
                            WertTyp = vSub.GetValueKind("DefaultValue").ToString
                            wertext = vSub.GetValue("DefaultValue").ToString
                            FolderTemplate(2, y + c) = wertext
                            FolderTemplate(8, y + c) = WertTyp
                        Catch ex As Exception

                        End Try

                        wertext = ""
                        Try
                            wertext = vSub.GetValue("CheckedValue").ToString
                            WertTyp = vSub.GetValueKind("CheckedValue").ToString
                            FolderTemplate(3, y + c) = wertext

                            ' Row 8 takes the CheckedValue kind only when it already holds a kind
                            ' from DefaultValue.
                            If Not FolderTemplate(8, y + c) = "" Then FolderTemplate(8, y + c) = WertTyp
                        Catch ex As Exception

                        End Try
                        wertext = ""

                        Try
                            wertext = vSub.GetValue("UncheckedValue").ToString
                            WertTyp = vSub.GetValueKind("UncheckedValue").ToString
                            FolderTemplate(4, y + c) = wertext

                            If Not FolderTemplate(8, y + c) = "" Then FolderTemplate(8, y + c) = WertTyp

                        Catch ex As Exception

                        End Try
                        wertext = ""

                        Try
                            ' These values are assigned without ToString, so a missing one yields
                            ' Nothing rather than an exception.
                            wertext = vSub.GetValue("HKeyRoot")
                            FolderTemplate(5, y + c) = wertext
                        Catch ex As Exception

                        End Try
                        wertext = ""

                        Try
                            wertext = vSub.GetValue("RegPath")
                            FolderTemplate(6, y + c) = wertext
                        Catch ex As Exception

                        End Try
                        wertext = ""

                        Try
                            wertext = vSub.GetValue("ValueName")
                            FolderTemplate(7, y + c) = wertext
                        Catch ex As Exception

                        End Try
                        wertext = ""
                        vSub.Close()


                    Next
                    sSub.Close()

                    ' After the For loop, y equals the child count, because the loop exits one
                    ' step past UBound. A group with three children leaves y at 3, so the next
                    ' group starts three columns further on. An empty group leaves c unchanged.
                    c += y
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


        Next


        ' Folder templates are keys f0, f1, … in section FolderTemplate. Each value is split on
        ' "$$" and its first eight fields become one column of fTemplate.
        Dim IniDaten As New IniReader(Environment.CurrentDirectory & "\velveRen.ini")
        With IniDaten
            .Section = "FolderTemplate"
            fTemplateCombo.Items.Clear()
            Dim fields() As String
            Dim fLine As String

            Dim c2 As Integer = 0


            Do
                Try
                    fLine = .ReadString("f" & c2)
                Catch exErr As Exception
                    Exit Do
                End Try

                If fLine = "" Then
                    Exit Do
                End If

                ' For example, "a$$b$$c$$d$$e$$f$$g$$h" fills rows 0 to 7 with a to h, and "b" is
                ' listed in fTemplateCombo. A line needs at least eight fields, and any fields
                ' beyond those are ignored.
                fields = Split(fLine, "$$")

                ReDim Preserve fTemplate(7, c2)
                fTemplate(0, c2) = fields(0)
                fTemplate(1, c2) = fields(1)
                fTemplate(2, c2) = fields(2)
                fTemplate(3, c2) = fields(3)
                fTemplate(4, c2) = fields(4)
                fTemplate(5, c2) = fields(5)
                fTemplate(6, c2) = fields(6)
                fTemplate(7, c2) = fields(7)

                fTemplateCombo.Items.Add(fTemplate(1, c2))

                c2 += 1

            Loop

        End With

    End Sub

#End Region

#Region "Buttons Menüpunkt 1"
    '************************************************************
    ' Beispileinträge anzeigen
    '************************************************************

    Private Sub ContextObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextObject.SelectedIndexChanged
        ' Maps the chosen target type to the HKEY_CLASSES_ROOT key path placed in ContextExtName.
        ' Every type except Dateierweiterung is validated at once. Dateierweiterung clears the box
        ' and the list so the user can type an extension.
        Select Case ContextObject.Text
            Case "Dateierweiterung"
                ContextExtName.Text = ""
                ContextExtName.StateActive.Back.Color1 = Color.White
                ContextList.Items.Clear()
            Case "Alle Dateien"
                ContextExtName.Text = "*"
                ValidateKey()
            Case "Ordner (Directory)"
                ContextExtName.Text = "Directory"
                ValidateKey()
            Case "Ordner (Folder)"
                ContextExtName.Text = "Folder"
                ValidateKey()
            Case "Ordner-Hintergrund (Vista, 7, 8)"
                ContextExtName.Text = "Directory\Background"
                ValidateKey()
            Case "Arbeitsplatz"
                ContextExtName.Text = "CLSID\{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
                ValidateKey()
            Case "Papierkorb"
                ContextExtName.Text = "CLSID\{645FF040-5081-101B-9F08-00AA002F954E}"
                ValidateKey()
            Case "Netzwerkumgebung"
                ContextExtName.Text = "CLSID\{208D2C60-3AEA-1069-A2D7-08002B30309D}"
                ValidateKey()
            Case "Eigene Dateien"
                ContextExtName.Text = "CLSID\{450D8FBA-AD25-11D0-98A8-0800361B1103}"
                ValidateKey()
            Case "Alle Dateien & Ordner"
                ContextExtName.Text = "AllFilesystemObjects"
                ValidateKey()

        End Select
    End Sub

    '************************************************************
    ' Eingabe validieren
    '************************************************************

    Private Sub ContextExtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ContextExtName.KeyDown
        ' Pressing Return validates the typed key name.
        If e.KeyCode = Keys.Return Then ValidateKey()
    End Sub

    '************************************************************
    ' Buttons deaktivieren, wenn Eingabe geändert wird
    '************************************************************

    Private Sub ContextExtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextExtName.TextChanged
        ' Any edit resets the color and disables add, change and remove, so a result from an
        ' earlier validation cannot be applied to changed text.
        ContextExtName.StateActive.Back.Color1 = Color.White

        ContextAdd.Enabled = False
        ContextChange.Enabled = False
        ContextRemove.Enabled = False

    End Sub


    '************************************************************
    ' Template auswählen und Daten eintragen
    '************************************************************

    Private Sub ContextExamples_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextExamples.SelectedIndexChanged
        ' Matches by template name. The loop does not stop at a match, so when names are
        ' duplicated the last matching column fills the fields.
        For x = 0 To UBound(cTemplate, 2)
            If ContextExamples.Text = cTemplate(0, x) Then
                NewContextName.Text = cTemplate(0, x)
                NewContextCommand.Text = cTemplate(1, x)
                ' The registry key name defaults to the template name.
                NewContextKey.Text = cTemplate(0, x)

                ' The checkbox mirrors the flag row, so saving again keeps the template in its c-
                ' or x-group.
                If cTemplate(2, x) = "1" Then
                    ExpandedSZ.Checked = True
                Else
                    ExpandedSZ.Checked = False
                End If

                ' LCase and CompareMethod.Text both compare without regard to case, and a match
                ' anywhere in the command counts. "wscript C:\a.VBS" is highlighted, and so is a
                ' path containing ".json", because it contains ".js".
                If InStr(LCase(NewContextCommand.Text), ".vbs", CompareMethod.Text) <> 0 Or InStr(LCase(NewContextCommand.Text), ".js", CompareMethod.Text) <> 0 Or InStr(LCase(NewContextCommand.Text), ".bat", CompareMethod.Text) <> 0 Or InStr(LCase(NewContextCommand.Text), ".cmd", CompareMethod.Text) <> 0 Then
                    NewContextName.BackColor = Color.LightBlue
                    NewContextCommand.BackColor = Color.LightBlue
                Else
                    NewContextName.BackColor = Color.White
                    NewContextCommand.BackColor = Color.White
                End If

            End If
        Next

    End Sub

    '************************************************************
    ' neue Vorlage eintragen
    '************************************************************

    Private Sub AddTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTemplate.Click
        ' The new template is written under the next key number of its group, and the form is then
        ' reloaded from the INI.
        Dim IniDaten As New IniReader(Environment.CurrentDirectory & "\velveRen.ini")

        Dim upper, ca As Integer
        Dim text1, text2 As String
        ca = 0
        text1 = NewContextName.Text
        text2 = NewContextCommand.Text
        If text1 = "" Then Exit Sub

        ' Counts the existing templates in the chosen group, and upper takes that count. With c0
        ' and c1 present, ca ends at 2 and the template is written as c2. With no templates in the
        ' group, upper stays 0.
        If ExpandedSZ.Checked = True Then
            For x = 0 To UBound(cTemplate, 2)
                If cTemplate(2, x) = "1" Then
                    ca += 1
                    upper = ca
                End If
            Next
        Else
            For x = 0 To UBound(cTemplate, 2)
                If cTemplate(2, x) <> "1" Then
                    ca += 1
                    upper = ca
                End If
            Next
        End If

        If ExpandedSZ.Checked = True Then
            IniDaten.Write("ContextTemplateRoot", "x" & upper, text1)
        Else
            IniDaten.Write("ContextTemplateRoot", "c" & upper, text1)
        End If

        ' Details are keyed by name, so saving an existing name overwrites that template's
        ' command.
        IniDaten.Write("ContextTemplateDetails", text1, text2)

        'Reload
        ContextExamples.Items.Clear()
        ' The list is cleared before reloading, because OnFormloadContext adds items without
        ' clearing.
        ContextExamples.Text = "Vorlagen"
        OnFormloadContext()
    End Sub

#End Region

    ''' <summary>
    ''' Opens the system icon picker and stores the chosen file and icon index in MyCIcText.
    ''' </summary>
    Private Sub MyComputerIc_Click(sender As System.Object, e As System.EventArgs) Handles MyComputerIc.Click
        Dim iIndex As Integer = 0
        Dim FilePath As String


        If MyCPfText.Text = "" Then
            ' The path is padded with null characters to MAX_PATH, so the StringBuilder built from
            ' it already has the length the dialog is told it may fill.
            FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "shell32.dll").PadRight(MAX_PATH, vbNullChar)
        Else
            Dim file As New FileInfo(MyCPfText.Text)
            If file.Exists = True Then
                ' If MyCPfText holds an absolute path, Path.Combine returns it unchanged, so the
                ' system folder is prepended only to relative names.
                FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), MyCPfText.Text).PadRight(MAX_PATH, vbNullChar)
            Else
                FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "shell32.dll").PadRight(MAX_PATH, vbNullChar)
            End If

        End If

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(FilePath)

        ' Show the dialog
        Dim dwReturnValue As Integer = PickIconDlg(Me.Handle, sb, MAX_PATH, iIndex)

        ' Return value will be 0 if cancelled
        If dwReturnValue = 0 Then
            Exit Sub
        End If

        Dim strPath As String = sb.ToString

        Dim ipIconResource As IntPtr = New IntPtr(ExtractIcon(0, strPath, iIndex))

        Dim iaSystemIcon As System.Drawing.Icon

        ' Create an icon from the handle
        iaSystemIcon = System.Drawing.Icon.FromHandle(ipIconResource)

        ' Stored as "path,index", the same form MyCNew_Click writes into DefaultIcon.
        MyCIcText.Text = sb.ToString & "," & iIndex.ToString

    End Sub

    Private Sub MyComputerBrowser_Click(sender As System.Object, e As System.EventArgs) Handles MyComputerBrowser.Click
        Dim Browsedialog As New FolderBrowserDialog()
        If Browsedialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The chosen folder becomes the target path used by MyCNew_Click.
        MyCPfText.Text = Browsedialog.SelectedPath 'Pfad in Textbox übernehmen
    End Sub

    ''' <summary>
    ''' Registers a CLSID named by MyCNameText with an icon, ShellFolder attributes and an
    ''' InProcServer32 key, and adds it to MyComputer\NameSpace. What opening the entry does depends
    ''' on the target and on the class tested below.
    ''' </summary>
    Private Sub MyCNew_Click(sender As System.Object, e As System.EventArgs) Handles MyCNew.Click
        Dim ClassID_Neu As Long
        Dim Name As String = MyCNameText.Text
        Dim Zielpfad As String = MyCPfText.Text
        Dim Symbolpfad As String = MyCIcText.Text

        'ClassID finden
        Dim LocalMachineKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine
        ' The number is taken from the size of MyCompTemplate. If its UBound is 2, ClassID_Neu is
        ' 85279 and the key suffix is 85280. An empty first cell gives 85276 and suffix 85277.
        ClassID_Neu = UBound(MyCompTemplate, 2) + 85277
        If MyCompTemplate(0, 0) = "" Then ClassID_Neu = 85276


        'Prüfen ob alles ausgefüllt ist
        If Name = "" Or Zielpfad = "" Then
            Exit Sub
        End If

        ' 85307 is reached when MyCompTemplate has 31 columns, so no further entries are created
        ' beyond that.
        If ClassID_Neu = 85307 Then
            MsgBox("Sie können keine weiteren Einträge anlegen", MsgBoxStyle.Exclamation, "Zuviele EInträge")
            Exit Sub
        End If

        'Eintrag erstellen
        Dim CLSID As Microsoft.Win32.RegistryKey = hkcr.OpenSubKey("CLSID", True)


        'CLSID eintragen
        Dim CLSIDn As Microsoft.Win32.RegistryKey = CLSID.CreateSubKey("{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}")
        ' In the key name, ClassID_Neu + 1 is added before it is concatenated, because + binds
        ' more tightly than &.
        CLSIDn.SetValue("", Name, Microsoft.Win32.RegistryValueKind.String)

        'Symbol eintragen
        CLSID = CLSIDn.CreateSubKey("DefaultIcon")

        If Symbolpfad = "" Then
            CLSID.SetValue("", "shell32.dll,4", Microsoft.Win32.RegistryValueKind.String)
        Else
            CLSID.SetValue("", Symbolpfad, Microsoft.Win32.RegistryValueKind.String)
        End If

        ' Attribute eintragen
        CLSID = CLSIDn.CreateSubKey("ShellFolder")
        CLSID.SetValue("Attributes", 1879048432, Microsoft.Win32.RegistryValueKind.DWord)

        'Funktion eintragen
        CLSID = CLSIDn.CreateSubKey("InProcServer32")
        CLSID.SetValue("ThreadingModel", "Apartment", Microsoft.Win32.RegistryValueKind.String)

        ' Listing the CLSID under this HKLM NameSpace key is what places the entry in the My
        ' Computer folder. Writing here needs write access to HKLM.
        CLSID = LocalMachineKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\MyComputer\NameSpace", True)
        CLSIDn = CLSID.CreateSubKey("{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}")
        CLSIDn.SetValue("", Name, Microsoft.Win32.RegistryValueKind.String)

        '---------------
        'Namespacepath
        '---------------
        Dim Erg As String

        Try
            ' If the class key is missing, OpenSubKey returns Nothing and GetValue throws, so Erg
            ' becomes "". Erg is non-empty only when that class has a default value.
            CLSID = hkcr.OpenSubKey("CLSID\{0afaced1-e828-11d1-9187-b532f1e9575d}", True)
            Erg = CLSID.GetValue("")

        Catch ex As Exception
            Erg = ""

        End Try

        ' With the class present, a target that is not an existing folder becomes a shell32.dll
        ' Open command. An existing folder becomes an shdocvw.dll instance whose InitPropertyBag
        ' Target is the folder.
        If Erg <> "" Then
            Dim dir As New DirectoryInfo(Zielpfad)
            If dir.Exists = False Then
                CLSID = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\InProcServer32", True)
                CLSID.SetValue("", "shell32.dll", Microsoft.Win32.RegistryValueKind.String)

                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell")

                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open")
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open\Command")

                ' ExtendedC chooses ExpandString, so environment variables such as %windir% in the
                ' target are expanded when the command runs.
                If ExtendedC.Checked = True Then
                    CLSID.SetValue("", Zielpfad, RegistryValueKind.ExpandString)
                Else
                    CLSID.SetValue("", Zielpfad, RegistryValueKind.String)
                End If

            Else
                CLSID = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\InProcServer32", True)
                CLSID.SetValue("", "shdocvw.dll", Microsoft.Win32.RegistryValueKind.String)

                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Instance")
                ' The instance points at the class tested above and passes the folder through
                ' InitPropertyBag.
                CLSID.SetValue("CLSID", "{0AFACED1-E828-11D1-9187-B532F1E9575D}", Microsoft.Win32.RegistryValueKind.String)

                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Instance\InitPropertyBag")
                CLSID.SetValue("Attributes", 21, Microsoft.Win32.RegistryValueKind.DWord)
                CLSID.SetValue("Target", Zielpfad, Microsoft.Win32.RegistryValueKind.String)

            End If

        Else

            CLSID = hkcr.OpenSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\InProcServer32", True)
            CLSID.SetValue("", "shell32.dll", Microsoft.Win32.RegistryValueKind.String)

            Dim dir As New DirectoryInfo(Zielpfad)
            If dir.Exists = True Then
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell")
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open")
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open\Command")
                ' If the instance class above is absent, an existing folder is opened through
                ' Explorer with /e,. Any other target is stored as the command itself.
                CLSID.SetValue("", "Explorer.exe /e," & Zielpfad, Microsoft.Win32.RegistryValueKind.String)
            Else
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell")
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open")
                CLSID = hkcr.CreateSubKey("CLSID\{B83455AE-D3DE-492a-8FE0-0EA053B" & ClassID_Neu + 1 & "}\Shell\Open\Command")
                CLSID.SetValue("", Zielpfad, Microsoft.Win32.RegistryValueKind.String)
            End If

        End If

        OnFormloadComputer()
    End Sub

End Class
