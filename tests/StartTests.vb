''' <summary>
''' Removes the .lanverix and britetro.File keys from HKEY_CLASSES_ROOT, where a missing key raises
''' no error, and then starts Form1. The test expects four tabs, three context examples, and a fresh
''' registration that points .lanverix to britetro.File, with three shell verbs, their command
''' values and a DefaultIcon key.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub FirstStartListsTemplatesAndRegistersLanverix()
        Registry.ClassesRoot.DeleteSubKeyTree(".lanverix", False)
        Registry.ClassesRoot.DeleteSubKeyTree("britetro.File", False)
        Start()

        Assert.Equal({"Kontextmenü", "Arbeitsplatz", "Systemsteuerung", "Ordneroptionen"}, Form.ShellExt.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Equal({"Im Explorer anzeigen", "Mit Editor öffnen", "Ordnerliste speichern"}, Form.ContextExamples.Items.Cast(Of String))
        Assert.Equal("britetro.File", Registry.ClassesRoot.OpenSubKey(".lanverix").GetValue(""))
        Dim shell As RegistryKey = Registry.ClassesRoot.OpenSubKey("britetro.File\Shell")
        Assert.Equal(3, shell.SubKeyCount)
        Assert.Equal(RegistryValueKind.ExpandString, shell.OpenSubKey("Im Explorer anzeigen\Command").GetValueKind(""))
        Assert.Equal("notepad.exe ""%1""", shell.OpenSubKey("Mit Editor öffnen\Command").GetValue(""))
        Assert.NotNull(Registry.ClassesRoot.OpenSubKey("britetro.File\DefaultIcon"))
    End Sub
End Class
