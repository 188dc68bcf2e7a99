Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.lanverixLogo = New System.Windows.Forms.PictureBox()
        Me.KryptonManager1 = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.ShellExt = New velveRen.CustomTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SetDefault = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.AddTemplate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ExpandedSZ = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.ContextRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ContextChange = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ContextAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ContextExtName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.DelDefault = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ExtHelp = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ValExt = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ContextExamples = New System.Windows.Forms.ComboBox()
        Me.ContextObject = New System.Windows.Forms.ComboBox()
        Me.NewContextKey = New System.Windows.Forms.TextBox()
        Me.ContextList = New System.Windows.Forms.ListView()
        Me.ContextNameHead = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextKeyHead = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextCommandHead = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnTypeHead = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NewContextCommand = New System.Windows.Forms.TextBox()
        Me.ContextCommandLabel = New System.Windows.Forms.Label()
        Me.NewContextName = New System.Windows.Forms.TextBox()
        Me.ContextValLabel = New System.Windows.Forms.Label()
        Me.HiveLabel = New System.Windows.Forms.Label()
        Me.Extensions = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MyComputerBrowser = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ExtendedC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.MyCNew = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.MyCDel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.MyComputerIc = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ArbeitsplatzLabel = New System.Windows.Forms.Label()
        Me.MyComputerList = New System.Windows.Forms.ListView()
        Me.MyCName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MyCPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MyCIcText = New System.Windows.Forms.TextBox()
        Me.MyComputerIcon = New System.Windows.Forms.Label()
        Me.MyCPfText = New System.Windows.Forms.TextBox()
        Me.MyComputerPfad = New System.Windows.Forms.Label()
        Me.MyComputerLabel = New System.Windows.Forms.Label()
        Me.MyCNameText = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CPanIconBrowse = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.CpanBrowse = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ExtendedS = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.CPanDel = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton()
        Me.CpanNew = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CPanelList = New System.Windows.Forms.ListView()
        Me.CPanelHead1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CPanelHead2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CPanIcon = New System.Windows.Forms.TextBox()
        Me.CPanIconLabel = New System.Windows.Forms.Label()
        Me.CPanPath = New System.Windows.Forms.TextBox()
        Me.CPanPathLabel = New System.Windows.Forms.Label()
        Me.CpanNameLabel = New System.Windows.Forms.Label()
        Me.CPanName = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.AddFold = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.AddFoldTemplate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.FoldDel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fTemplateCombo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RegValOff = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RegValOn = New System.Windows.Forms.TextBox()
        Me.Typ2 = New System.Windows.Forms.RadioButton()
        Me.Typ1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RegEintrag = New System.Windows.Forms.TextBox()
        Me.FRubKeyLab = New System.Windows.Forms.Label()
        Me.FRubLab = New System.Windows.Forms.Label()
        Me.Beschreibung = New System.Windows.Forms.TextBox()
        Me.Standardwert = New System.Windows.Forms.TextBox()
        Me.KeyBox = New System.Windows.Forms.TextBox()
        Me.Rubrik = New System.Windows.Forms.TextBox()
        Me.FolderTree = New System.Windows.Forms.TreeView()
        CType(Me.lanverixLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShellExt.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lanverixLogo
        '
        Me.lanverixLogo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lanverixLogo.Image = CType(resources.GetObject("lanverixLogo.Image"), System.Drawing.Image)
        Me.lanverixLogo.InitialImage = CType(resources.GetObject("lanverixLogo.InitialImage"), System.Drawing.Image)
        Me.lanverixLogo.Location = New System.Drawing.Point(0, 0)
        Me.lanverixLogo.Margin = New System.Windows.Forms.Padding(2)
        Me.lanverixLogo.Name = "lanverixLogo"
        Me.lanverixLogo.Size = New System.Drawing.Size(826, 97)
        Me.lanverixLogo.TabIndex = 1
        Me.lanverixLogo.TabStop = False
        '
        'KryptonManager1
        '
        Me.KryptonManager1.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2007Blue
        '
        'ShellExt
        '
        Me.ShellExt.Controls.Add(Me.TabPage1)
        Me.ShellExt.Controls.Add(Me.TabPage2)
        Me.ShellExt.Controls.Add(Me.TabPage3)
        Me.ShellExt.Controls.Add(Me.TabPage4)
        Me.ShellExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ShellExt.ItemSize = New System.Drawing.Size(0, 20)
        Me.ShellExt.Location = New System.Drawing.Point(12, 102)
        Me.ShellExt.Name = "ShellExt"
        Me.ShellExt.Padding = New System.Drawing.Point(30, 0)
        Me.ShellExt.SelectedIndex = 0
        Me.ShellExt.Size = New System.Drawing.Size(855, 498)
        Me.ShellExt.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.SetDefault)
        Me.TabPage1.Controls.Add(Me.AddTemplate)
        Me.TabPage1.Controls.Add(Me.ExpandedSZ)
        Me.TabPage1.Controls.Add(Me.ContextRemove)
        Me.TabPage1.Controls.Add(Me.ContextChange)
        Me.TabPage1.Controls.Add(Me.ContextAdd)
        Me.TabPage1.Controls.Add(Me.ContextExtName)
        Me.TabPage1.Controls.Add(Me.DelDefault)
        Me.TabPage1.Controls.Add(Me.ExtHelp)
        Me.TabPage1.Controls.Add(Me.ValExt)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.ContextExamples)
        Me.TabPage1.Controls.Add(Me.ContextObject)
        Me.TabPage1.Controls.Add(Me.NewContextKey)
        Me.TabPage1.Controls.Add(Me.ContextList)
        Me.TabPage1.Controls.Add(Me.NewContextCommand)
        Me.TabPage1.Controls.Add(Me.ContextCommandLabel)
        Me.TabPage1.Controls.Add(Me.NewContextName)
        Me.TabPage1.Controls.Add(Me.ContextValLabel)
        Me.TabPage1.Controls.Add(Me.HiveLabel)
        Me.TabPage1.Controls.Add(Me.Extensions)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(847, 470)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Kontextmenü"
        '
        'SetDefault
        '
        Me.SetDefault.Location = New System.Drawing.Point(659, 62)
        Me.SetDefault.Name = "SetDefault"
        Me.SetDefault.Size = New System.Drawing.Size(131, 25)
        Me.SetDefault.TabIndex = 47
        Me.SetDefault.Values.Text = "Als Standardbefehl"
        '
        'AddTemplate
        '
        Me.AddTemplate.Location = New System.Drawing.Point(683, 431)
        Me.AddTemplate.Name = "AddTemplate"
        Me.AddTemplate.Size = New System.Drawing.Size(90, 25)
        Me.AddTemplate.TabIndex = 46
        Me.AddTemplate.Values.Text = "Zu Vorlage"
        '
        'ExpandedSZ
        '
        Me.ExpandedSZ.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.ExpandedSZ.Location = New System.Drawing.Point(331, 409)
        Me.ExpandedSZ.Name = "ExpandedSZ"
        Me.ExpandedSZ.Size = New System.Drawing.Size(206, 20)
        Me.ExpandedSZ.StateNormal.ShortText.Color1 = System.Drawing.Color.White
        Me.ExpandedSZ.TabIndex = 45
        Me.ExpandedSZ.Text = "Erweiterte Zeichenfolge erzeugen"
        Me.ExpandedSZ.Values.Text = "Erweiterte Zeichenfolge erzeugen"
        '
        'ContextRemove
        '
        Me.ContextRemove.Location = New System.Drawing.Point(228, 375)
        Me.ContextRemove.Name = "ContextRemove"
        Me.ContextRemove.Size = New System.Drawing.Size(90, 25)
        Me.ContextRemove.TabIndex = 44
        Me.ContextRemove.Values.Text = "Entfernen"
        '
        'ContextChange
        '
        Me.ContextChange.Location = New System.Drawing.Point(127, 375)
        Me.ContextChange.Name = "ContextChange"
        Me.ContextChange.Size = New System.Drawing.Size(90, 25)
        Me.ContextChange.TabIndex = 43
        Me.ContextChange.Values.Text = "Ändern"
        '
        'ContextAdd
        '
        Me.ContextAdd.Location = New System.Drawing.Point(25, 375)
        Me.ContextAdd.Name = "ContextAdd"
        Me.ContextAdd.Size = New System.Drawing.Size(90, 25)
        Me.ContextAdd.TabIndex = 42
        Me.ContextAdd.Values.Text = "Hinzufügen"
        '
        'ContextExtName
        '
        Me.ContextExtName.Location = New System.Drawing.Point(203, 36)
        Me.ContextExtName.Name = "ContextExtName"
        Me.ContextExtName.Size = New System.Drawing.Size(426, 20)
        Me.ContextExtName.TabIndex = 41
        '
        'DelDefault
        '
        Me.DelDefault.Location = New System.Drawing.Point(796, 62)
        Me.DelDefault.Name = "DelDefault"
        Me.DelDefault.Size = New System.Drawing.Size(27, 25)
        Me.DelDefault.TabIndex = 40
        Me.DelDefault.Values.Text = "X"
        '
        'ExtHelp
        '
        Me.ExtHelp.Location = New System.Drawing.Point(796, 31)
        Me.ExtHelp.Name = "ExtHelp"
        Me.ExtHelp.Size = New System.Drawing.Size(27, 25)
        Me.ExtHelp.TabIndex = 38
        Me.ExtHelp.Values.Text = "?"
        '
        'ValExt
        '
        Me.ValExt.Location = New System.Drawing.Point(659, 31)
        Me.ValExt.Name = "ValExt"
        Me.ValExt.Size = New System.Drawing.Size(131, 25)
        Me.ValExt.TabIndex = 37
        Me.ValExt.Values.Text = "Validieren"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(641, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ContextExamples
        '
        Me.ContextExamples.FormattingEnabled = True
        Me.ContextExamples.Location = New System.Drawing.Point(331, 378)
        Me.ContextExamples.Margin = New System.Windows.Forms.Padding(2)
        Me.ContextExamples.Name = "ContextExamples"
        Me.ContextExamples.Size = New System.Drawing.Size(296, 21)
        Me.ContextExamples.Sorted = True
        Me.ContextExamples.TabIndex = 31
        Me.ContextExamples.Text = "Vorlagen"
        '
        'ContextObject
        '
        Me.ContextObject.FormattingEnabled = True
        Me.ContextObject.Items.AddRange(New Object() {"Dateierweiterung", "Alle Dateien", "Alle Dateien & Ordner", "Ordner (Directory)", "Ordner (Folder)", "Arbeitsplatz", "Eigene Dateien", "Papierkorb", "Netzwerkumgebung", "Ordner-Hintergrund (Vista, 7, 8)"})
        Me.ContextObject.Location = New System.Drawing.Point(24, 36)
        Me.ContextObject.Margin = New System.Windows.Forms.Padding(2)
        Me.ContextObject.Name = "ContextObject"
        Me.ContextObject.Size = New System.Drawing.Size(174, 21)
        Me.ContextObject.TabIndex = 27
        Me.ContextObject.Text = "Dateierweiterung"
        '
        'NewContextKey
        '
        Me.NewContextKey.Location = New System.Drawing.Point(627, 433)
        Me.NewContextKey.Margin = New System.Windows.Forms.Padding(2)
        Me.NewContextKey.Name = "NewContextKey"
        Me.NewContextKey.Size = New System.Drawing.Size(42, 20)
        Me.NewContextKey.TabIndex = 35
        Me.NewContextKey.Visible = False
        '
        'ContextList
        '
        Me.ContextList.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ContextList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ContextNameHead, Me.ContextKeyHead, Me.ContextCommandHead, Me.ColumnTypeHead})
        Me.ContextList.FullRowSelect = True
        Me.ContextList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ContextList.Location = New System.Drawing.Point(24, 93)
        Me.ContextList.Margin = New System.Windows.Forms.Padding(2)
        Me.ContextList.Name = "ContextList"
        Me.ContextList.Size = New System.Drawing.Size(800, 277)
        Me.ContextList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ContextList.TabIndex = 29
        Me.ContextList.UseCompatibleStateImageBehavior = False
        Me.ContextList.View = System.Windows.Forms.View.Details
        '
        'ContextNameHead
        '
        Me.ContextNameHead.Text = "Kontextmenü"
        Me.ContextNameHead.Width = 185
        '
        'ContextKeyHead
        '
        Me.ContextKeyHead.DisplayIndex = 2
        Me.ContextKeyHead.Text = "Registry-Key"
        Me.ContextKeyHead.Width = 120
        '
        'ContextCommandHead
        '
        Me.ContextCommandHead.DisplayIndex = 1
        Me.ContextCommandHead.Text = "Befehl"
        Me.ContextCommandHead.Width = 430
        '
        'ColumnTypeHead
        '
        Me.ColumnTypeHead.Text = "Datentyp"
        '
        'NewContextCommand
        '
        Me.NewContextCommand.AllowDrop = True
        Me.NewContextCommand.Location = New System.Drawing.Point(238, 433)
        Me.NewContextCommand.Margin = New System.Windows.Forms.Padding(2)
        Me.NewContextCommand.Name = "NewContextCommand"
        Me.NewContextCommand.Size = New System.Drawing.Size(385, 20)
        Me.NewContextCommand.TabIndex = 34
        '
        'ContextCommandLabel
        '
        Me.ContextCommandLabel.AutoSize = True
        Me.ContextCommandLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ContextCommandLabel.ForeColor = System.Drawing.Color.White
        Me.ContextCommandLabel.Location = New System.Drawing.Point(235, 411)
        Me.ContextCommandLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ContextCommandLabel.Name = "ContextCommandLabel"
        Me.ContextCommandLabel.Size = New System.Drawing.Size(77, 13)
        Me.ContextCommandLabel.TabIndex = 33
        Me.ContextCommandLabel.Text = "Befehlszeile:"
        '
        'NewContextName
        '
        Me.NewContextName.Location = New System.Drawing.Point(25, 433)
        Me.NewContextName.Margin = New System.Windows.Forms.Padding(2)
        Me.NewContextName.Name = "NewContextName"
        Me.NewContextName.Size = New System.Drawing.Size(192, 20)
        Me.NewContextName.TabIndex = 32
        '
        'ContextValLabel
        '
        Me.ContextValLabel.AutoSize = True
        Me.ContextValLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ContextValLabel.ForeColor = System.Drawing.Color.White
        Me.ContextValLabel.Location = New System.Drawing.Point(22, 411)
        Me.ContextValLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ContextValLabel.Name = "ContextValLabel"
        Me.ContextValLabel.Size = New System.Drawing.Size(168, 13)
        Me.ContextValLabel.TabIndex = 30
        Me.ContextValLabel.Text = "Neuer Kontextmenü-Eintrag:"
        '
        'HiveLabel
        '
        Me.HiveLabel.AutoSize = True
        Me.HiveLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.HiveLabel.ForeColor = System.Drawing.Color.White
        Me.HiveLabel.Location = New System.Drawing.Point(22, 66)
        Me.HiveLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HiveLabel.Name = "HiveLabel"
        Me.HiveLabel.Size = New System.Drawing.Size(134, 13)
        Me.HiveLabel.TabIndex = 28
        Me.HiveLabel.Text = "HKEY_CLASSES_ROOT\"
        '
        'Extensions
        '
        Me.Extensions.AutoSize = True
        Me.Extensions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Extensions.ForeColor = System.Drawing.Color.White
        Me.Extensions.Location = New System.Drawing.Point(22, 17)
        Me.Extensions.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Extensions.Name = "Extensions"
        Me.Extensions.Size = New System.Drawing.Size(480, 13)
        Me.Extensions.TabIndex = 26
        Me.Extensions.Text = "Dateierweiterung oder Spezialordner, dessen Kontextmenü berarbeitet werden soll:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.MyComputerBrowser)
        Me.TabPage2.Controls.Add(Me.ExtendedC)
        Me.TabPage2.Controls.Add(Me.MyCNew)
        Me.TabPage2.Controls.Add(Me.MyCDel)
        Me.TabPage2.Controls.Add(Me.MyComputerIc)
        Me.TabPage2.Controls.Add(Me.ArbeitsplatzLabel)
        Me.TabPage2.Controls.Add(Me.MyComputerList)
        Me.TabPage2.Controls.Add(Me.MyCIcText)
        Me.TabPage2.Controls.Add(Me.MyComputerIcon)
        Me.TabPage2.Controls.Add(Me.MyCPfText)
        Me.TabPage2.Controls.Add(Me.MyComputerPfad)
        Me.TabPage2.Controls.Add(Me.MyComputerLabel)
        Me.TabPage2.Controls.Add(Me.MyCNameText)
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.TabPage2.Size = New System.Drawing.Size(847, 470)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Arbeitsplatz"
        '
        'MyComputerBrowser
        '
        Me.MyComputerBrowser.Location = New System.Drawing.Point(552, 358)
        Me.MyComputerBrowser.Name = "MyComputerBrowser"
        Me.MyComputerBrowser.Size = New System.Drawing.Size(90, 25)
        Me.MyComputerBrowser.TabIndex = 48
        Me.MyComputerBrowser.Values.Text = "Durchsuchen"
        '
        'ExtendedC
        '
        Me.ExtendedC.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.ExtendedC.Location = New System.Drawing.Point(276, 434)
        Me.ExtendedC.Name = "ExtendedC"
        Me.ExtendedC.Size = New System.Drawing.Size(206, 20)
        Me.ExtendedC.StateNormal.ShortText.Color1 = System.Drawing.Color.White
        Me.ExtendedC.TabIndex = 38
        Me.ExtendedC.Text = "Erweiterte Zeichenfolge erzeugen"
        Me.ExtendedC.Values.Text = "Erweiterte Zeichenfolge erzeugen"
        '
        'MyCNew
        '
        Me.MyCNew.Location = New System.Drawing.Point(25, 431)
        Me.MyCNew.Name = "MyCNew"
        Me.MyCNew.Size = New System.Drawing.Size(110, 25)
        Me.MyCNew.TabIndex = 37
        Me.MyCNew.Values.Text = "Neuer Eintrag"
        '
        'MyCDel
        '
        Me.MyCDel.Location = New System.Drawing.Point(151, 431)
        Me.MyCDel.Name = "MyCDel"
        Me.MyCDel.Size = New System.Drawing.Size(110, 25)
        Me.MyCDel.TabIndex = 36
        Me.MyCDel.Values.Text = "Löschen"
        '
        'MyComputerIc
        '
        Me.MyComputerIc.Location = New System.Drawing.Point(551, 396)
        Me.MyComputerIc.Name = "MyComputerIc"
        Me.MyComputerIc.Size = New System.Drawing.Size(90, 25)
        Me.MyComputerIc.TabIndex = 34
        Me.MyComputerIc.Values.Text = "Icon wählen"
        '
        'ArbeitsplatzLabel
        '
        Me.ArbeitsplatzLabel.AutoSize = True
        Me.ArbeitsplatzLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ArbeitsplatzLabel.ForeColor = System.Drawing.Color.White
        Me.ArbeitsplatzLabel.Location = New System.Drawing.Point(22, 17)
        Me.ArbeitsplatzLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ArbeitsplatzLabel.Name = "ArbeitsplatzLabel"
        Me.ArbeitsplatzLabel.Size = New System.Drawing.Size(292, 13)
        Me.ArbeitsplatzLabel.TabIndex = 33
        Me.ArbeitsplatzLabel.Text = "Fügt neue Einträge in Ihr 'Arbeitsplatz'-Fenster ein"
        '
        'MyComputerList
        '
        Me.MyComputerList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MyCName, Me.MyCPath})
        Me.MyComputerList.FullRowSelect = True
        Me.MyComputerList.Location = New System.Drawing.Point(25, 42)
        Me.MyComputerList.Margin = New System.Windows.Forms.Padding(2)
        Me.MyComputerList.Name = "MyComputerList"
        Me.MyComputerList.Size = New System.Drawing.Size(617, 254)
        Me.MyComputerList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.MyComputerList.TabIndex = 32
        Me.MyComputerList.UseCompatibleStateImageBehavior = False
        Me.MyComputerList.View = System.Windows.Forms.View.Details
        '
        'MyCName
        '
        Me.MyCName.Text = "Name"
        Me.MyCName.Width = 181
        '
        'MyCPath
        '
        Me.MyCPath.Text = "Befehl/Pfad"
        Me.MyCPath.Width = 636
        '
        'MyCIcText
        '
        Me.MyCIcText.Location = New System.Drawing.Point(24, 397)
        Me.MyCIcText.Margin = New System.Windows.Forms.Padding(2)
        Me.MyCIcText.Name = "MyCIcText"
        Me.MyCIcText.Size = New System.Drawing.Size(522, 20)
        Me.MyCIcText.TabIndex = 31
        Me.MyCIcText.Text = "shell32.dll,4"
        '
        'MyComputerIcon
        '
        Me.MyComputerIcon.AutoSize = True
        Me.MyComputerIcon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MyComputerIcon.ForeColor = System.Drawing.Color.White
        Me.MyComputerIcon.Location = New System.Drawing.Point(22, 381)
        Me.MyComputerIcon.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MyComputerIcon.Name = "MyComputerIcon"
        Me.MyComputerIcon.Size = New System.Drawing.Size(35, 13)
        Me.MyComputerIcon.TabIndex = 30
        Me.MyComputerIcon.Text = "Icon:"
        '
        'MyCPfText
        '
        Me.MyCPfText.AllowDrop = True
        Me.MyCPfText.Location = New System.Drawing.Point(24, 360)
        Me.MyCPfText.Margin = New System.Windows.Forms.Padding(2)
        Me.MyCPfText.Name = "MyCPfText"
        Me.MyCPfText.Size = New System.Drawing.Size(522, 20)
        Me.MyCPfText.TabIndex = 29
        '
        'MyComputerPfad
        '
        Me.MyComputerPfad.AutoSize = True
        Me.MyComputerPfad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MyComputerPfad.ForeColor = System.Drawing.Color.White
        Me.MyComputerPfad.Location = New System.Drawing.Point(22, 344)
        Me.MyComputerPfad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MyComputerPfad.Name = "MyComputerPfad"
        Me.MyComputerPfad.Size = New System.Drawing.Size(76, 13)
        Me.MyComputerPfad.TabIndex = 28
        Me.MyComputerPfad.Text = "Befehl/Pfad:"
        '
        'MyComputerLabel
        '
        Me.MyComputerLabel.AutoSize = True
        Me.MyComputerLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MyComputerLabel.ForeColor = System.Drawing.Color.White
        Me.MyComputerLabel.Location = New System.Drawing.Point(22, 307)
        Me.MyComputerLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MyComputerLabel.Name = "MyComputerLabel"
        Me.MyComputerLabel.Size = New System.Drawing.Size(152, 13)
        Me.MyComputerLabel.TabIndex = 27
        Me.MyComputerLabel.Text = "Name des neuen Eintrags:"
        '
        'MyCNameText
        '
        Me.MyCNameText.Location = New System.Drawing.Point(24, 323)
        Me.MyCNameText.Margin = New System.Windows.Forms.Padding(2)
        Me.MyCNameText.Name = "MyCNameText"
        Me.MyCNameText.Size = New System.Drawing.Size(522, 20)
        Me.MyCNameText.TabIndex = 26
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.CPanIconBrowse)
        Me.TabPage3.Controls.Add(Me.CpanBrowse)
        Me.TabPage3.Controls.Add(Me.ExtendedS)
        Me.TabPage3.Controls.Add(Me.CPanDel)
        Me.TabPage3.Controls.Add(Me.CpanNew)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.CPanelList)
        Me.TabPage3.Controls.Add(Me.CPanIcon)
        Me.TabPage3.Controls.Add(Me.CPanIconLabel)
        Me.TabPage3.Controls.Add(Me.CPanPath)
        Me.TabPage3.Controls.Add(Me.CPanPathLabel)
        Me.TabPage3.Controls.Add(Me.CpanNameLabel)
        Me.TabPage3.Controls.Add(Me.CPanName)
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(847, 470)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Systemsteuerung"
        '
        'CPanIconBrowse
        '
        Me.CPanIconBrowse.Location = New System.Drawing.Point(551, 396)
        Me.CPanIconBrowse.Name = "CPanIconBrowse"
        Me.CPanIconBrowse.Size = New System.Drawing.Size(90, 25)
        Me.CPanIconBrowse.TabIndex = 50
        Me.CPanIconBrowse.Values.Text = "Icon wählen"
        '
        'CpanBrowse
        '
        Me.CpanBrowse.Location = New System.Drawing.Point(552, 358)
        Me.CpanBrowse.Name = "CpanBrowse"
        Me.CpanBrowse.Size = New System.Drawing.Size(90, 25)
        Me.CpanBrowse.TabIndex = 49
        Me.CpanBrowse.Values.Text = "Durchsuchen"
        '
        'ExtendedS
        '
        Me.ExtendedS.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.ExtendedS.Location = New System.Drawing.Point(276, 434)
        Me.ExtendedS.Name = "ExtendedS"
        Me.ExtendedS.Size = New System.Drawing.Size(206, 20)
        Me.ExtendedS.StateCommon.ShortText.Color1 = System.Drawing.Color.White
        Me.ExtendedS.TabIndex = 45
        Me.ExtendedS.Text = "Erweiterte Zeichenfolge erzeugen"
        Me.ExtendedS.Values.Text = "Erweiterte Zeichenfolge erzeugen"
        '
        'CPanDel
        '
        Me.CPanDel.Location = New System.Drawing.Point(151, 431)
        Me.CPanDel.Name = "CPanDel"
        Me.CPanDel.Size = New System.Drawing.Size(110, 25)
        Me.CPanDel.TabIndex = 44
        Me.CPanDel.Values.Text = "Löschen"
        '
        'CpanNew
        '
        Me.CpanNew.Location = New System.Drawing.Point(25, 431)
        Me.CpanNew.Name = "CpanNew"
        Me.CpanNew.Size = New System.Drawing.Size(110, 25)
        Me.CpanNew.TabIndex = 43
        Me.CpanNew.Values.Text = "Neuer Eintrag"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(277, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Fügt neue Einträge in Ihre Systemsteuerung ein"
        '
        'CPanelList
        '
        Me.CPanelList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CPanelHead1, Me.CPanelHead2})
        Me.CPanelList.FullRowSelect = True
        Me.CPanelList.Location = New System.Drawing.Point(25, 42)
        Me.CPanelList.Margin = New System.Windows.Forms.Padding(2)
        Me.CPanelList.Name = "CPanelList"
        Me.CPanelList.Size = New System.Drawing.Size(617, 254)
        Me.CPanelList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CPanelList.TabIndex = 39
        Me.CPanelList.UseCompatibleStateImageBehavior = False
        Me.CPanelList.View = System.Windows.Forms.View.Details
        '
        'CPanelHead1
        '
        Me.CPanelHead1.Text = "Name"
        Me.CPanelHead1.Width = 181
        '
        'CPanelHead2
        '
        Me.CPanelHead2.Text = "Befehl/Pfad"
        Me.CPanelHead2.Width = 636
        '
        'CPanIcon
        '
        Me.CPanIcon.Location = New System.Drawing.Point(24, 397)
        Me.CPanIcon.Margin = New System.Windows.Forms.Padding(2)
        Me.CPanIcon.Name = "CPanIcon"
        Me.CPanIcon.Size = New System.Drawing.Size(522, 20)
        Me.CPanIcon.TabIndex = 38
        Me.CPanIcon.Text = "shell32.dll,4"
        '
        'CPanIconLabel
        '
        Me.CPanIconLabel.AutoSize = True
        Me.CPanIconLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CPanIconLabel.ForeColor = System.Drawing.Color.White
        Me.CPanIconLabel.Location = New System.Drawing.Point(22, 381)
        Me.CPanIconLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CPanIconLabel.Name = "CPanIconLabel"
        Me.CPanIconLabel.Size = New System.Drawing.Size(35, 13)
        Me.CPanIconLabel.TabIndex = 37
        Me.CPanIconLabel.Text = "Icon:"
        '
        'CPanPath
        '
        Me.CPanPath.AllowDrop = True
        Me.CPanPath.Location = New System.Drawing.Point(24, 360)
        Me.CPanPath.Margin = New System.Windows.Forms.Padding(2)
        Me.CPanPath.Name = "CPanPath"
        Me.CPanPath.Size = New System.Drawing.Size(522, 20)
        Me.CPanPath.TabIndex = 36
        '
        'CPanPathLabel
        '
        Me.CPanPathLabel.AutoSize = True
        Me.CPanPathLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CPanPathLabel.ForeColor = System.Drawing.Color.White
        Me.CPanPathLabel.Location = New System.Drawing.Point(22, 344)
        Me.CPanPathLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CPanPathLabel.Name = "CPanPathLabel"
        Me.CPanPathLabel.Size = New System.Drawing.Size(76, 13)
        Me.CPanPathLabel.TabIndex = 35
        Me.CPanPathLabel.Text = "Befehl/Pfad:"
        '
        'CpanNameLabel
        '
        Me.CpanNameLabel.AutoSize = True
        Me.CpanNameLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CpanNameLabel.ForeColor = System.Drawing.Color.White
        Me.CpanNameLabel.Location = New System.Drawing.Point(22, 307)
        Me.CpanNameLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CpanNameLabel.Name = "CpanNameLabel"
        Me.CpanNameLabel.Size = New System.Drawing.Size(152, 13)
        Me.CpanNameLabel.TabIndex = 34
        Me.CpanNameLabel.Text = "Name des neuen Eintrags:"
        '
        'CPanName
        '
        Me.CPanName.Location = New System.Drawing.Point(24, 323)
        Me.CPanName.Margin = New System.Windows.Forms.Padding(2)
        Me.CPanName.Name = "CPanName"
        Me.CPanName.Size = New System.Drawing.Size(522, 20)
        Me.CPanName.TabIndex = 33
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.AddFold)
        Me.TabPage4.Controls.Add(Me.AddFoldTemplate)
        Me.TabPage4.Controls.Add(Me.FoldDel)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.fTemplateCombo)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.RegValOff)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.RegValOn)
        Me.TabPage4.Controls.Add(Me.Typ2)
        Me.TabPage4.Controls.Add(Me.Typ1)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.RegEintrag)
        Me.TabPage4.Controls.Add(Me.FRubKeyLab)
        Me.TabPage4.Controls.Add(Me.FRubLab)
        Me.TabPage4.Controls.Add(Me.Beschreibung)
        Me.TabPage4.Controls.Add(Me.Standardwert)
        Me.TabPage4.Controls.Add(Me.KeyBox)
        Me.TabPage4.Controls.Add(Me.Rubrik)
        Me.TabPage4.Controls.Add(Me.FolderTree)
        Me.TabPage4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(847, 470)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Ordneroptionen"
        '
        'AddFold
        '
        Me.AddFold.Location = New System.Drawing.Point(26, 431)
        Me.AddFold.Name = "AddFold"
        Me.AddFold.Size = New System.Drawing.Size(164, 25)
        Me.AddFold.TabIndex = 50
        Me.AddFold.Values.Text = "Eintrag hinzufügen/ändern"
        '
        'AddFoldTemplate
        '
        Me.AddFoldTemplate.Location = New System.Drawing.Point(366, 431)
        Me.AddFoldTemplate.Name = "AddFoldTemplate"
        Me.AddFoldTemplate.Size = New System.Drawing.Size(164, 25)
        Me.AddFoldTemplate.TabIndex = 49
        Me.AddFoldTemplate.Values.Text = "Zu Vorlage hinzufügen"
        '
        'FoldDel
        '
        Me.FoldDel.Location = New System.Drawing.Point(196, 431)
        Me.FoldDel.Name = "FoldDel"
        Me.FoldDel.Size = New System.Drawing.Size(164, 25)
        Me.FoldDel.TabIndex = 48
        Me.FoldDel.Values.Text = "Eintrag/Rubrik löschen"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(434, 384)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Einstellungs-Vorlagen:"
        '
        'fTemplateCombo
        '
        Me.fTemplateCombo.FormattingEnabled = True
        Me.fTemplateCombo.Location = New System.Drawing.Point(436, 401)
        Me.fTemplateCombo.Margin = New System.Windows.Forms.Padding(2)
        Me.fTemplateCombo.Name = "fTemplateCombo"
        Me.fTemplateCombo.Size = New System.Drawing.Size(202, 21)
        Me.fTemplateCombo.Sorted = True
        Me.fTemplateCombo.TabIndex = 46
        Me.fTemplateCombo.Text = "Vorlagen"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(22, 17)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(524, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Erweitert die Explorer-Optionen unter 'Extras, Ordneroptionen, Ansicht' um weite" & _
            "re Einträge"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(229, 384)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(186, 13)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Registry-Wert wenn abgewählt:"
        '
        'RegValOff
        '
        Me.RegValOff.Location = New System.Drawing.Point(231, 401)
        Me.RegValOff.Margin = New System.Windows.Forms.Padding(2)
        Me.RegValOff.Name = "RegValOff"
        Me.RegValOff.Size = New System.Drawing.Size(202, 20)
        Me.RegValOff.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(26, 384)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(186, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Registry-Wert wenn angewählt:"
        '
        'RegValOn
        '
        Me.RegValOn.Location = New System.Drawing.Point(26, 401)
        Me.RegValOn.Margin = New System.Windows.Forms.Padding(2)
        Me.RegValOn.Name = "RegValOn"
        Me.RegValOn.Size = New System.Drawing.Size(202, 20)
        Me.RegValOn.TabIndex = 41
        '
        'Typ2
        '
        Me.Typ2.AutoSize = True
        Me.Typ2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Typ2.ForeColor = System.Drawing.Color.White
        Me.Typ2.Location = New System.Drawing.Point(231, 358)
        Me.Typ2.Margin = New System.Windows.Forms.Padding(2)
        Me.Typ2.Name = "Typ2"
        Me.Typ2.Size = New System.Drawing.Size(146, 17)
        Me.Typ2.TabIndex = 40
        Me.Typ2.TabStop = True
        Me.Typ2.Text = "Dword (REG_DWORD)"
        Me.Typ2.UseVisualStyleBackColor = True
        '
        'Typ1
        '
        Me.Typ1.AutoSize = True
        Me.Typ1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Typ1.ForeColor = System.Drawing.Color.White
        Me.Typ1.Location = New System.Drawing.Point(28, 358)
        Me.Typ1.Margin = New System.Windows.Forms.Padding(2)
        Me.Typ1.Name = "Typ1"
        Me.Typ1.Size = New System.Drawing.Size(153, 17)
        Me.Typ1.TabIndex = 39
        Me.Typ1.TabStop = True
        Me.Typ1.Text = "Zeichenfolge (REG_SZ)"
        Me.Typ1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(437, 313)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Standardwert:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(229, 313)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Registry-Eintrag:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(24, 313)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Beschreibungstext:"
        '
        'RegEintrag
        '
        Me.RegEintrag.Location = New System.Drawing.Point(231, 329)
        Me.RegEintrag.Margin = New System.Windows.Forms.Padding(2)
        Me.RegEintrag.Name = "RegEintrag"
        Me.RegEintrag.Size = New System.Drawing.Size(202, 20)
        Me.RegEintrag.TabIndex = 35
        '
        'FRubKeyLab
        '
        Me.FRubKeyLab.AutoSize = True
        Me.FRubKeyLab.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FRubKeyLab.ForeColor = System.Drawing.Color.White
        Me.FRubKeyLab.Location = New System.Drawing.Point(229, 273)
        Me.FRubKeyLab.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FRubKeyLab.Name = "FRubKeyLab"
        Me.FRubKeyLab.Size = New System.Drawing.Size(115, 13)
        Me.FRubKeyLab.TabIndex = 34
        Me.FRubKeyLab.Text = "Registry-Schlüssel:"
        '
        'FRubLab
        '
        Me.FRubLab.AutoSize = True
        Me.FRubLab.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FRubLab.ForeColor = System.Drawing.Color.White
        Me.FRubLab.Location = New System.Drawing.Point(24, 273)
        Me.FRubLab.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FRubLab.Name = "FRubLab"
        Me.FRubLab.Size = New System.Drawing.Size(47, 13)
        Me.FRubLab.TabIndex = 33
        Me.FRubLab.Text = "Rubrik:"
        '
        'Beschreibung
        '
        Me.Beschreibung.Location = New System.Drawing.Point(26, 329)
        Me.Beschreibung.Margin = New System.Windows.Forms.Padding(2)
        Me.Beschreibung.Name = "Beschreibung"
        Me.Beschreibung.Size = New System.Drawing.Size(202, 20)
        Me.Beschreibung.TabIndex = 32
        '
        'Standardwert
        '
        Me.Standardwert.Location = New System.Drawing.Point(438, 329)
        Me.Standardwert.Margin = New System.Windows.Forms.Padding(2)
        Me.Standardwert.Name = "Standardwert"
        Me.Standardwert.Size = New System.Drawing.Size(202, 20)
        Me.Standardwert.TabIndex = 31
        '
        'KeyBox
        '
        Me.KeyBox.Location = New System.Drawing.Point(231, 289)
        Me.KeyBox.Margin = New System.Windows.Forms.Padding(2)
        Me.KeyBox.Name = "KeyBox"
        Me.KeyBox.Size = New System.Drawing.Size(407, 20)
        Me.KeyBox.TabIndex = 30
        '
        'Rubrik
        '
        Me.Rubrik.Location = New System.Drawing.Point(26, 289)
        Me.Rubrik.Margin = New System.Windows.Forms.Padding(2)
        Me.Rubrik.Name = "Rubrik"
        Me.Rubrik.Size = New System.Drawing.Size(202, 20)
        Me.Rubrik.TabIndex = 29
        '
        'FolderTree
        '
        Me.FolderTree.FullRowSelect = True
        Me.FolderTree.Location = New System.Drawing.Point(25, 42)
        Me.FolderTree.Margin = New System.Windows.Forms.Padding(2)
        Me.FolderTree.Name = "FolderTree"
        Me.FolderTree.Size = New System.Drawing.Size(617, 219)
        Me.FolderTree.TabIndex = 28
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(874, 608)
        Me.Controls.Add(Me.ShellExt)
        Me.Controls.Add(Me.lanverixLogo)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form1"
        Me.Text = "BRITETRO-WindowsMaster 2014"
        CType(Me.lanverixLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShellExt.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
