''' <summary>
''' These tests drive the folder-options tab of Form1 and check what it does to the Explorer
''' Advanced registry keys, the folder tree, the template combo and the ini file. Each test either
''' seeds the registry with WriteOption or types into the form with Fill, then clicks a button or
''' selects an item. Answer handles any dialog, and its returned title shows which message appeared.
''' The registry is shared by the whole run while the ini is fresh per test, so every test uses its
''' own group names. WindowPositionTests checks that closing the form stores its location and the
''' next Start restores it.
''' </summary>
Public Class FolderOptionTests
    Inherits FormTest

    Private Const Advanced As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\"

    ''' <summary>
    ''' Marks the group key with Type "group" and gives the option key no Type value, yet selecting
    ''' it still checks Typ2.
    ''' </summary>
    Private Shared Sub WriteOption(ByVal group As String, ByVal name As String)
        Registry.LocalMachine.CreateSubKey(Advanced & group).SetValue("Type", "group")
        Dim opt As RegistryKey = Registry.LocalMachine.CreateSubKey(Advanced & group & "\" & name)
        opt.SetValue("Text", name)
        opt.SetValue("DefaultValue", 0, RegistryValueKind.DWord)
        opt.SetValue("CheckedValue", 1, RegistryValueKind.DWord)
        opt.SetValue("UncheckedValue", 0, RegistryValueKind.DWord)
        ' When this number is read back, KeyBox shows HKEY_CURRENT_USER, and AddFold writes the
        ' same number for that root.
        opt.SetValue("HKeyRoot", -2147483647, RegistryValueKind.DWord)
        opt.SetValue("RegPath", "Software\Test")
        opt.SetValue("ValueName", "TestWert")
    End Sub

    ''' <summary>
    ''' Passing Nothing for type leaves the type buttons as Start left them, which the untyped
    ''' MissingField case needs.
    ''' </summary>
    Private Sub Fill(ByVal group As String, ByVal name As String, ByVal type As RadioButton)
        Form.Rubrik.Text = group
        Form.Beschreibung.Text = name
        Form.KeyBox.Text = "HKEY_CURRENT_USER\Software\Test"
        Form.RegEintrag.Text = "Wert"
        Form.Standardwert.Text = "1"
        Form.RegValOn.Text = "1"
        Form.RegValOff.Text = "0"
        If type IsNot Nothing Then type.Checked = True
    End Sub

    <Fact>
    Public Sub TreeShowsOptionAndSelectionFillsFields()
        WriteOption("baumgruppe", "baumoption")
        ' Start(3) opens "Ordneroptionen", the fourth tab. Groups are top-level nodes and options
        ' are their children.
        Dim group As TreeNode = Start(3).FolderTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "baumgruppe")
        Form.FolderTree.SelectedNode = group.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "baumoption")

        Assert.Equal("baumgruppe", Form.Rubrik.Text)
        Assert.Equal("baumoption", Form.Beschreibung.Text)
        Assert.Equal("HKEY_CURRENT_USER\Software\Test", Form.KeyBox.Text)
        Assert.Equal("TestWert", Form.RegEintrag.Text)
        ' The order is DefaultValue, CheckedValue, UncheckedValue, shown as text.
        Assert.Equal({"0", "1", "0"}, {Form.Standardwert.Text, Form.RegValOn.Text, Form.RegValOff.Text})
        Assert.True(Form.Typ2.Checked)
    End Sub

    <Fact>
    Public Sub AddOptionWritesGroupAndOption()
        Start(3)
        Fill("neuegruppe", "neueoption", Form.Typ2)
        Form.AddFold.PerformClick()

        Assert.Equal("group", Registry.LocalMachine.OpenSubKey(Advanced & "neuegruppe").GetValue("Type"))
        Dim opt As RegistryKey = Registry.LocalMachine.OpenSubKey(Advanced & "neuegruppe\neueoption")
        Assert.Equal(RegistryValueKind.DWord, opt.GetValueKind("CheckedValue"))
        ' The "1" typed into Standardwert becomes DefaultValue 1, so it is not taken from
        ' RegValOff.
        Assert.Equal({1, 1, 0, -2147483647}, {opt.GetValue("CheckedValue"), opt.GetValue("DefaultValue"), opt.GetValue("UncheckedValue"), opt.GetValue("HKeyRoot")})
        ' RegPath is KeyBox with its root stripped, so "HKEY_CURRENT_USER\Software\Test" becomes
        ' "Software\Test". Typ2 writes Type "checkbox".
        Assert.Equal({"Software\Test", "neueoption", "checkbox", "Wert"}, {opt.GetValue("RegPath"), opt.GetValue("Text"), opt.GetValue("Type"), opt.GetValue("ValueName")})
        Assert.Contains("neuegruppe", Form.FolderTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Adding an option leaves the combo with the two templates from the copied ini.
        Assert.Equal(2, Form.fTemplateCombo.Items.Count)
    End Sub

    ''' <summary>
    ''' Each case leaves out one required input: the group, the description, or the type.
    ''' </summary>
    <Theory>
    <InlineData("", "ohnegruppe", True)>
    <InlineData("ohnetext", "", True)>
    <InlineData("ohnetyp", "ohnetyp", False)>
    Public Sub MissingFieldGivesMessageAndWritesNothing(ByVal group As String, ByVal name As String, ByVal typed As Boolean)
        Start(3)
        Fill(group, name, If(typed, Form.Typ1, Nothing))

        Assert.Equal("Fehler", Answer(DialogResult.OK, AddressOf Form.AddFold.PerformClick))
        Assert.Null(Registry.LocalMachine.OpenSubKey(Advanced & group & "\" & name))
        ' No case may create the group key, even when only the description is missing.
        Assert.Null(Registry.LocalMachine.OpenSubKey(Advanced & "ohnetext"))
    End Sub

    <Fact>
    Public Sub DeleteOptionThenGroup()
        WriteOption("loeschgruppe", "loeschoption")
        Start(3).Rubrik.Text = "loeschgruppe"
        Form.Beschreibung.Text = "loeschoption"

        ' When both fields are set, only the option key is removed and its group stays.
        Assert.Equal("Eintrag löschen?", Answer(DialogResult.Yes, AddressOf Form.FoldDel.PerformClick))
        Assert.Null(Registry.LocalMachine.OpenSubKey(Advanced & "loeschgruppe\loeschoption"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(Advanced & "loeschgruppe"))

        Form.Beschreibung.Text = ""
        ' With Beschreibung empty, FoldDel asks about the group and deletes the whole group key.
        Assert.Equal("Rubrik löschen?", Answer(DialogResult.Yes, AddressOf Form.FoldDel.PerformClick))
        Assert.Null(Registry.LocalMachine.OpenSubKey(Advanced & "loeschgruppe"))
        Assert.Equal(2, Form.fTemplateCombo.Items.Count)
    End Sub

    <Fact>
    Public Sub ChoosingTemplateFillsFields()
        Start(3).fTemplateCombo.SelectedItem = "Versteckte Dateien anzeigen"

        ' The order is Rubrik, Standardwert, RegValOn, RegValOff, RegEintrag.
        Assert.Equal({"Erweitert", "2", "1", "2", "Hidden"}, {Form.Rubrik.Text, Form.Standardwert.Text, Form.RegValOn.Text, Form.RegValOff.Text, Form.RegEintrag.Text})
        Assert.Equal("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", Form.KeyBox.Text)
        Assert.True(Form.Typ2.Checked)
    End Sub

    <Fact>
    Public Sub SavedTemplateIsWrittenAndListedOnce()
        Start(3)
        Fill("Vorlagengruppe", "Neue Option", Form.Typ1)
        Form.AddFoldTemplate.PerformClick()

        ' The fields are joined by "$$" in this order: Rubrik, Beschreibung, Standardwert,
        ' RegValOn, RegValOff, KeyBox, RegEintrag. The Typ1 choice is saved as REG_SZ.
        Assert.Contains("f2=Vorlagengruppe$$Neue Option$$1$$1$$0$$HKEY_CURRENT_USER\Software\Test$$Wert$$REG_SZ", IO.File.ReadAllText(Ini))
        ' The new name appears once, between the two existing templates in alphabetical order.
        Assert.Equal({"Dateierweiterungen ausblenden", "Neue Option", "Versteckte Dateien anzeigen"}, Form.fTemplateCombo.Items.Cast(Of String))
    End Sub
End Class

Public Class WindowPositionTests
    Inherits FormTest

    <Fact>
    Public Sub PositionIsSavedOnCloseAndRestoredAtNextStart()
        Start().Location = New Point(123, 45)
        Form.Close()
        Dim text As String = IO.File.ReadAllText(Ini)
        Assert.Contains("form_location_X=123", text)
        Assert.Contains("form_location_Y=45", text)

        ' A new Form1 reads the stored location from the ini.
        Assert.Equal(New Point(123, 45), Start().Location)
    End Sub
End Class
