Imports System.Reflection

''' <summary>
''' Each test drives the form as a user would, by filling in fields and calling PerformClick, and
''' then checks two things: what landed in HKEY_CLASSES_ROOT and what ContextList shows. Several
''' tests write verbs into the machine's own txtfile\Shell key.
''' </summary>
Public Class ContextTests
    Inherits FormTest

    ''' <summary>
    ''' A read-only key is opened afresh on each access, so every read sees what the form has just
    ''' written. The keys returned here are never disposed.
    ''' </summary>
    Private ReadOnly Property TxtShell As RegistryKey
        Get
            Return Registry.ClassesRoot.OpenSubKey("txtfile\Shell")
        End Get
    End Property

    ''' <summary>
    ''' Column layout, as the assertions below use it: SubItems(1) is the key name, (2) the command
    ''' and (3) the value kind. Single throws when no row, or more than one row, has that key, so a
    ''' missing verb fails the test at this call.
    ''' </summary>
    Private Function Row(ByVal key As String) As ListViewItem
        Return Form.ContextList.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = key)
    End Function

    ''' <summary>
    ''' The extension is typed without its dot; ValidierenOpensTypedExtension shows the form turns
    ''' "txt" into ".txt" when validating.
    ''' </summary>
    Private Sub OpenTxt()
        Start().ContextExtName.Text = "txt"
        Form.ValExt.PerformClick()
    End Sub

    ''' <summary>
    ''' The value kind of the stored command follows ExpandedSZ as it stands at the moment Add is
    ''' clicked, so set that box before calling this.
    ''' </summary>
    Private Sub AddVerb(ByVal name As String, ByVal command As String)
        Form.NewContextName.Text = name
        Form.NewContextCommand.Text = command
        Form.ContextAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub ValidierenOpensTypedExtension()
        OpenTxt()

        Assert.Equal(".txt", Form.ContextExtName.Text)
        Assert.Equal("Hkey_Classes_Root\txtfile\Shell", Form.HiveLabel.Text)
        Assert.Equal("open", Row("open").Text)
        ' Only the end of the path is compared, so the test does not depend on where Windows is
        ' installed.
        Assert.EndsWith("\system32\NOTEPAD.EXE %1", Row("open").SubItems(2).Text)
        Assert.Equal("ExpandString", Row("open").SubItems(3).Text)
        Assert.True(Form.ContextAdd.Enabled AndAlso Form.ContextChange.Enabled AndAlso Form.ContextRemove.Enabled)
    End Sub

    <Fact>
    Public Sub EnterOpensTypedExtensionAndEditingDisablesButtons()
        Start().ContextExtName.Text = "txt"
        ' OnKeyDown is protected on Control, so reflection calls it to feed an Enter key straight
        ' to the text box.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.ContextExtName, {New KeyEventArgs(Keys.Return)})
        Assert.Equal("Hkey_Classes_Root\txtfile\Shell", Form.HiveLabel.Text)
        Assert.True(Form.ContextAdd.Enabled)

        ' Editing the field after a key is open disables Add, Change and Remove until the field is
        ' validated again.
        Form.ContextExtName.Text = ".tx"
        Assert.False(Form.ContextAdd.Enabled OrElse Form.ContextChange.Enabled OrElse Form.ContextRemove.Enabled)
    End Sub

    <Fact>
    Public Sub SpecialObjectFromListIsOpened()
        ' Choosing an entry in ContextObject opens its Shell key without pressing ValExt. The
        ' NotNull check shows that Shell key exists afterwards.
        Start().ContextObject.SelectedItem = "Papierkorb"

        Assert.Equal("Hkey_Classes_Root\CLSID\{645FF040-5081-101B-9F08-00AA002F954E}\Shell", Form.HiveLabel.Text)
        Assert.NotNull(Registry.ClassesRoot.OpenSubKey("CLSID\{645FF040-5081-101B-9F08-00AA002F954E}\Shell"))
        Assert.True(Form.ContextAdd.Enabled)
    End Sub

    <Fact>
    Public Sub ClassWithoutShellGetsShellUnderClass()
        ' The extension's default value names a class that has no Shell subkey. The asserts below
        ' show Shell is created under the class and not under the extension.
        Registry.ClassesRoot.CreateSubKey(".ohne").SetValue("", "ohnefile")
        Registry.ClassesRoot.CreateSubKey("ohnefile")
        Start().ContextExtName.Text = "ohne"
        Form.ValExt.PerformClick()

        Assert.Equal("Hkey_Classes_Root\ohnefile\Shell", Form.HiveLabel.Text)
        Assert.NotNull(Registry.ClassesRoot.OpenSubKey("ohnefile\Shell"))
        Assert.Null(Registry.ClassesRoot.OpenSubKey(".ohne\Shell"))
    End Sub

    <Fact>
    Public Sub KeyThatCannotBeOpenedGivesMessageOnly()
        ' 300 characters exceeds the registry's 255-character limit for a key name, so opening
        ' fails. A dialog is expected and Add stays disabled.
        Start().ContextExtName.Text = New String("x"c, 300)

        Assert.NotNull(Answer(DialogResult.OK, AddressOf Form.ValExt.PerformClick))
        Assert.False(Form.ContextAdd.Enabled)
    End Sub

    <Fact>
    Public Sub EmptyFieldDoesNothing()
        OpenTxt()
        Form.ContextExtName.Text = ""

        ' Null from Answer means no dialog came up. The key opened before stays shown, but the
        ' buttons are disabled because the field was edited.
        Assert.Null(Answer(DialogResult.OK, AddressOf Form.ValExt.PerformClick))
        Assert.Equal("Hkey_Classes_Root\txtfile\Shell", Form.HiveLabel.Text)
        Assert.False(Form.ContextAdd.Enabled)
    End Sub

    <Fact>
    Public Sub MissingExtensionAnsweredNoIsMarked()
        Start().ContextExtName.Text = "fehlt"

        ' Answering No to the create prompt leaves the registry untouched, marks the field Salmon
        ' and keeps all three buttons disabled.
        Assert.Equal("Neue Erweiterung anlegen", Answer(DialogResult.No, AddressOf Form.ValExt.PerformClick))
        Assert.Equal(Color.Salmon, Form.ContextExtName.BackColor)
        Assert.False(Form.ContextAdd.Enabled OrElse Form.ContextChange.Enabled OrElse Form.ContextRemove.Enabled)
        Assert.Null(Registry.ClassesRoot.OpenSubKey(".fehlt"))
    End Sub

    ''' <summary>
    ''' The theory runs once per value kind. Appending kind to "Drucken" gives each run its own verb
    ''' key, so the two runs do not write over each other.
    ''' </summary>
    <Theory>
    <InlineData(False, RegistryValueKind.String)>
    <InlineData(True, RegistryValueKind.ExpandString)>
    Public Sub AddWritesCommand(ByVal expand As Boolean, ByVal kind As RegistryValueKind)
        OpenTxt()
        Form.ExpandedSZ.Checked = expand
        AddVerb("Drucken" & kind, "druck.exe %1")

        Dim command As RegistryKey = TxtShell.OpenSubKey("Drucken" & kind & "\Command")
        ' DoNotExpandEnvironmentNames makes the value come back exactly as stored, whichever kind
        ' was written.
        Assert.Equal("druck.exe %1", command.GetValue("", Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames))
        Assert.Equal(kind, command.GetValueKind(""))
        ' The list shows key names in lower case, hence LCase; the same holds for "alt" for a key
        ' created as "Alt".
        Assert.Equal("druck.exe %1", Row(LCase("Drucken" & kind)).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub ChangeWithNewNameRenamesKey()
        OpenTxt()
        AddVerb("Alt", "alt.exe")
        Row("alt").Selected = True
        Form.NewContextName.Text = "Neu"
        Form.NewContextCommand.Text = "neu.exe"
        Form.ContextChange.PerformClick()

        ' Change with a new name renames the verb key. The old key is gone, and the new key's
        ' default value holds the new display name "Neu".
        Assert.Null(TxtShell.OpenSubKey("Alt"))
        Assert.Equal("Neu", TxtShell.OpenSubKey("Neu").GetValue(""))
        Assert.Equal("neu.exe", TxtShell.OpenSubKey("Neu\Command").GetValue(""))

        Form.NewContextName.Text = "Nochmal"
        ' The second Change, made after the rename, gets the same message as Change with nothing
        ' selected, and neither "Neu" nor "Nochmal" is altered.
        Assert.Equal("Eintrag auswählen", Answer(DialogResult.OK, AddressOf Form.ContextChange.PerformClick))
        Assert.Equal("Neu", TxtShell.OpenSubKey("Neu").GetValue(""))
        Assert.Null(TxtShell.OpenSubKey("Nochmal"))
    End Sub

    <Fact>
    Public Sub ChangeOfCommandAloneKeepsKeyOfNamedVerb()
        ' Here the key name "zeigen" differs from its display name "Anzeigen". Changing only the
        ' command must keep the key where it is and must not rename it after the display text.
        Registry.ClassesRoot.CreateSubKey("txtfile\Shell\zeigen").SetValue("", "Anzeigen")
        Registry.ClassesRoot.CreateSubKey("txtfile\Shell\zeigen\Command").SetValue("", "alt.exe")
        OpenTxt()
        Row("zeigen").Selected = True
        Form.NewContextCommand.Text = "neu.exe"
        Form.ContextChange.PerformClick()

        Assert.Null(TxtShell.OpenSubKey("Anzeigen"))
        Assert.Equal("neu.exe", TxtShell.OpenSubKey("zeigen\Command").GetValue(""))
    End Sub

    <Fact>
    Public Sub ChangeWithNothingSelectedGivesMessage()
        OpenTxt()
        Assert.Equal("Eintrag auswählen", Answer(DialogResult.OK, AddressOf Form.ContextChange.PerformClick))
    End Sub

    <Fact>
    Public Sub RemoveAfterConfirmDeletesKeyTree()
        OpenTxt()
        AddVerb("Weg", "weg.exe")
        Row("weg").Selected = True

        ' The confirmation text quotes the row's lower-case name. Answering Yes deletes the verb
        ' key together with its Command subkey.
        Assert.Equal("'weg' löschen?", Answer(DialogResult.Yes, AddressOf Form.ContextRemove.PerformClick))
        Assert.Null(TxtShell.OpenSubKey("Weg"))
    End Sub

    <Fact>
    Public Sub DefaultVerbIsSetAndRemoved()
        OpenTxt()
        Row("open").Selected = True
        ' SetDefault writes the selected verb's key name into Shell's default value and shows that
        ' row in bold.
        Form.SetDefault.PerformClick()
        Assert.Equal("open", TxtShell.GetValue(""))
        Assert.True(Row("open").Font.Bold)

        ' DelDefault deletes that value, so GetValue returns Nothing, and the bold is cleared.
        Form.DelDefault.PerformClick()
        Assert.Null(TxtShell.GetValue(""))
        Assert.False(Row("open").Font.Bold)
    End Sub

    <Fact>
    Public Sub ChoosingTemplateFillsFields()
        ' A template fills the command and sets ExpandedSZ to suit it. The two templates differ in
        ' the Expand flag and in which field's back colour is asserted.
        Start().ContextExamples.SelectedItem = "Im Explorer anzeigen"
        Assert.Equal("%SystemRoot%\explorer.exe /select,""%1""", Form.NewContextCommand.Text)
        Assert.True(Form.ExpandedSZ.Checked)
        Assert.Equal(Color.White, Form.NewContextName.BackColor)

        Form.ContextExamples.SelectedItem = "Ordnerliste speichern"
        Assert.Equal("Ordnerliste speichern", Form.NewContextName.Text)
        Assert.False(Form.ExpandedSZ.Checked)
        Assert.Equal(Color.LightBlue, Form.NewContextCommand.BackColor)
    End Sub

    <Fact>
    Public Sub SavedTemplateIsWrittenAndListed()
        Start().NewContextName.Text = "Packen"
        Form.NewContextCommand.Text = "packer.exe ""%1"""
        Form.AddTemplate.PerformClick()

        ' Saving writes two entries to the INI file: a numbered one ("c2=Packen") and one of the
        ' form "name=command". The template then appears exactly once in ContextExamples.
        Dim text As String = IO.File.ReadAllText(Ini)
        Assert.Contains("c2=Packen", text)
        Assert.Contains("Packen=packer.exe ""%1""", text)
        Assert.Equal(1, Form.ContextExamples.Items.Cast(Of String).Count(Function(t) t = "Packen"))
    End Sub

    <Fact>
    Public Sub HelpShowsMessage()
        Assert.Equal("Hilfe", Answer(DialogResult.OK, AddressOf Start().ExtHelp.PerformClick))
    End Sub
End Class
