Partial Public Class frmDBWindow

    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDBWindow))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDatenbankdiagramme = New System.Windows.Forms.Button()
        Me.btnTables = New System.Windows.Forms.Button()
        Me.btnModules = New System.Windows.Forms.Button()
        Me.btnQuerys = New System.Windows.Forms.Button()
        Me.btnScripts = New System.Windows.Forms.Button()
        Me.btnForms = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntwurfsansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebseitenvorschauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeitenansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpeichernunterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EigenschaftenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnsichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EinfuegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.VisualBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnOptionen = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnOeffnen = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnEntwurf = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.btnPages = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 29)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnPages)
        Me.SplitContainer1.Size = New System.Drawing.Size(698, 443)
        Me.SplitContainer1.SplitterDistance = 155
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.btnDatenbankdiagramme)
        Me.GroupBox1.Controls.Add(Me.btnTables)
        Me.GroupBox1.Controls.Add(Me.btnModules)
        Me.GroupBox1.Controls.Add(Me.btnQuerys)
        Me.GroupBox1.Controls.Add(Me.btnScripts)
        Me.GroupBox1.Controls.Add(Me.btnForms)
        Me.GroupBox1.Controls.Add(Me.btnReports)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(149, 421)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Objekte"
        '
        'btnDatenbankdiagramme
        '
        Me.btnDatenbankdiagramme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDatenbankdiagramme.AutoEllipsis = True
        Me.btnDatenbankdiagramme.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDatenbankdiagramme.FlatAppearance.BorderSize = 0
        Me.btnDatenbankdiagramme.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnDatenbankdiagramme.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDatenbankdiagramme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDatenbankdiagramme.Image = My.Resources.Resources.DBDiagramme
        Me.btnDatenbankdiagramme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDatenbankdiagramme.Location = New System.Drawing.Point(5, 91)
        Me.btnDatenbankdiagramme.Name = "btnDatenbankdiagramme"
        Me.btnDatenbankdiagramme.Size = New System.Drawing.Size(139, 26)
        Me.btnDatenbankdiagramme.TabIndex = 2
        Me.btnDatenbankdiagramme.Tag = "x"
        Me.btnDatenbankdiagramme.Text = "Datenbankdiagramme"
        Me.btnDatenbankdiagramme.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDatenbankdiagramme.UseVisualStyleBackColor = False
        '
        'btnTables
        '
        Me.btnTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTables.AutoEllipsis = True
        Me.btnTables.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTables.FlatAppearance.BorderSize = 0
        Me.btnTables.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnTables.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnTables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTables.Image = My.Resources.Resources.Tabellen
        Me.btnTables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTables.Location = New System.Drawing.Point(5, 29)
        Me.btnTables.Name = "btnTables"
        Me.btnTables.Size = New System.Drawing.Size(139, 24)
        Me.btnTables.TabIndex = 0
        Me.btnTables.Tag = "x"
        Me.btnTables.Text = "Tabellen"
        Me.btnTables.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTables.UseVisualStyleBackColor = False
        '
        'btnModules
        '
        Me.btnModules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModules.AutoEllipsis = True
        Me.btnModules.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnModules.FlatAppearance.BorderSize = 0
        Me.btnModules.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnModules.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnModules.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModules.Image = My.Resources.Resources.ModuleIcon
        Me.btnModules.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModules.Location = New System.Drawing.Point(5, 219)
        Me.btnModules.Name = "btnModules"
        Me.btnModules.Size = New System.Drawing.Size(139, 26)
        Me.btnModules.TabIndex = 7
        Me.btnModules.Tag = "x"
        Me.btnModules.Text = "Module"
        Me.btnModules.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnModules.UseVisualStyleBackColor = False
        '
        'btnQuerys
        '
        Me.btnQuerys.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuerys.AutoEllipsis = True
        Me.btnQuerys.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnQuerys.FlatAppearance.BorderSize = 0
        Me.btnQuerys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnQuerys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnQuerys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuerys.Image = My.Resources.Resources.Query
        Me.btnQuerys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnQuerys.Location = New System.Drawing.Point(5, 59)
        Me.btnQuerys.Name = "btnQuerys"
        Me.btnQuerys.Size = New System.Drawing.Size(139, 26)
        Me.btnQuerys.TabIndex = 1
        Me.btnQuerys.Tag = "x"
        Me.btnQuerys.Text = "Abfragen"
        Me.btnQuerys.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnQuerys.UseVisualStyleBackColor = False
        '
        'btnScripts
        '
        Me.btnScripts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScripts.AutoEllipsis = True
        Me.btnScripts.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnScripts.FlatAppearance.BorderSize = 0
        Me.btnScripts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnScripts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnScripts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScripts.Image = My.Resources.Resources.Makros
        Me.btnScripts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnScripts.Location = New System.Drawing.Point(5, 187)
        Me.btnScripts.Name = "btnScripts"
        Me.btnScripts.Size = New System.Drawing.Size(139, 26)
        Me.btnScripts.TabIndex = 6
        Me.btnScripts.Tag = "x"
        Me.btnScripts.Text = "Makros"
        Me.btnScripts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScripts.UseVisualStyleBackColor = False
        '
        'btnForms
        '
        Me.btnForms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnForms.AutoEllipsis = True
        Me.btnForms.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnForms.FlatAppearance.BorderSize = 0
        Me.btnForms.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnForms.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnForms.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForms.Image = My.Resources.Resources.Formulare
        Me.btnForms.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnForms.Location = New System.Drawing.Point(5, 123)
        Me.btnForms.Name = "btnForms"
        Me.btnForms.Size = New System.Drawing.Size(139, 26)
        Me.btnForms.TabIndex = 3
        Me.btnForms.Tag = "x"
        Me.btnForms.Text = "Formulare"
        Me.btnForms.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnForms.UseVisualStyleBackColor = False
        '
        'btnReports
        '
        Me.btnReports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReports.AutoEllipsis = True
        Me.btnReports.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnReports.FlatAppearance.BorderSize = 0
        Me.btnReports.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnReports.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Image = My.Resources.Resources.Reports
        Me.btnReports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReports.Location = New System.Drawing.Point(5, 155)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(139, 26)
        Me.btnReports.TabIndex = 4
        Me.btnReports.Tag = "x"
        Me.btnReports.Text = "Berichte"
        Me.btnReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReports.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.LabelEdit = True
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(5, 9)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowGroups = False
        Me.ListView1.Size = New System.Drawing.Size(533, 415)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 6
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Beschreibung"
        Me.ColumnHeader2.Width = 171
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Geändert"
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Erstellt"
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Typ"
        Me.ColumnHeader5.Width = 75
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÖffnenToolStripMenuItem, Me.AusfToolStripMenuItem1, Me.EntwurfsansichtToolStripMenuItem, Me.TriggerToolStripMenuItem, Me.DruckenToolStripMenuItem, Me.WebseitenvorschauToolStripMenuItem, Me.SeitenansichtToolStripMenuItem, Me.ToolStripSeparator1, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.ToolStripSeparator2, Me.SpeichernunterToolStripMenuItem, Me.LöschenToolStripMenuItem, Me.UmbenennenToolStripMenuItem, Me.ToolStripSeparator3, Me.EigenschaftenToolStripMenuItem, Me.ToolStripSeparator4, Me.AnsichtToolStripMenuItem, Me.ToolStripSeparator5, Me.EinfuegenToolStripMenuItem, Me.ToolStripSeparator6, Me.VisualBasicToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 392)
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Image = My.Resources.Resources.TblOeffnen
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Ö&ffnen"
        '
        'AusfToolStripMenuItem1
        '
        Me.AusfToolStripMenuItem1.Image = My.Resources.Resources.MakroStart
        Me.AusfToolStripMenuItem1.Name = "AusfToolStripMenuItem1"
        Me.AusfToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.AusfToolStripMenuItem1.Text = "Ausfü&hren"
        '
        'EntwurfsansichtToolStripMenuItem
        '
        Me.EntwurfsansichtToolStripMenuItem.Image = My.Resources.Resources.TblEntwurf
        Me.EntwurfsansichtToolStripMenuItem.Name = "EntwurfsansichtToolStripMenuItem"
        Me.EntwurfsansichtToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EntwurfsansichtToolStripMenuItem.Text = "Ent&wurfsansicht"
        '
        'TriggerToolStripMenuItem
        '
        Me.TriggerToolStripMenuItem.Image = My.Resources.Resources.Trigger
        Me.TriggerToolStripMenuItem.Name = "TriggerToolStripMenuItem"
        Me.TriggerToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TriggerToolStripMenuItem.Text = "&Trigger"
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Image = My.Resources.Resources.PrintXP
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.DruckenToolStripMenuItem.Text = "&Drucken"
        '
        'WebseitenvorschauToolStripMenuItem
        '
        Me.WebseitenvorschauToolStripMenuItem.Name = "WebseitenvorschauToolStripMenuItem"
        Me.WebseitenvorschauToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.WebseitenvorschauToolStripMenuItem.Text = "&Webseitenvorschau"
        '
        'SeitenansichtToolStripMenuItem
        '
        Me.SeitenansichtToolStripMenuItem.Image = My.Resources.Resources.RptPreview
        Me.SeitenansichtToolStripMenuItem.Name = "SeitenansichtToolStripMenuItem"
        Me.SeitenansichtToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SeitenansichtToolStripMenuItem.Text = "Seiten&ansicht"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'AusschneidenToolStripMenuItem
        '
        Me.AusschneidenToolStripMenuItem.Image = My.Resources.Resources.Cut
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        Me.AusschneidenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AusschneidenToolStripMenuItem.Text = "Ausschnei&den"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Image = My.Resources.Resources.Copy
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.KopierenToolStripMenuItem.Text = "&Kopieren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(174, 6)
        '
        'SpeichernunterToolStripMenuItem
        '
        Me.SpeichernunterToolStripMenuItem.Name = "SpeichernunterToolStripMenuItem"
        Me.SpeichernunterToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SpeichernunterToolStripMenuItem.Text = "Speichern &unter..."
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Image = My.Resources.Resources.Delete
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.LöschenToolStripMenuItem.Text = "&Löschen"
        '
        'UmbenennenToolStripMenuItem
        '
        Me.UmbenennenToolStripMenuItem.Name = "UmbenennenToolStripMenuItem"
        Me.UmbenennenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.UmbenennenToolStripMenuItem.Text = "U&mbenennen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(174, 6)
        '
        'EigenschaftenToolStripMenuItem
        '
        Me.EigenschaftenToolStripMenuItem.Image = My.Resources.Resources.Eigenschaften
        Me.EigenschaftenToolStripMenuItem.Name = "EigenschaftenToolStripMenuItem"
        Me.EigenschaftenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EigenschaftenToolStripMenuItem.Text = "&Eigenschaften"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(174, 6)
        '
        'AnsichtToolStripMenuItem
        '
        Me.AnsichtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListeToolStripMenuItem, Me.DetailsToolStripMenuItem})
        Me.AnsichtToolStripMenuItem.Name = "AnsichtToolStripMenuItem"
        Me.AnsichtToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AnsichtToolStripMenuItem.Text = "&Ansicht"
        '
        'ListeToolStripMenuItem
        '
        Me.ListeToolStripMenuItem.Image = My.Resources.Resources.Liste
        Me.ListeToolStripMenuItem.Name = "ListeToolStripMenuItem"
        Me.ListeToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ListeToolStripMenuItem.Text = "&Liste"
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsToolStripMenuItem.Image = My.Resources.Resources.Details
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.DetailsToolStripMenuItem.Text = "&Details"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(174, 6)
        '
        'EinfuegenToolStripMenuItem
        '
        Me.EinfuegenToolStripMenuItem.Image = My.Resources.Resources.Einfuegen
        Me.EinfuegenToolStripMenuItem.Name = "EinfuegenToolStripMenuItem"
        Me.EinfuegenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EinfuegenToolStripMenuItem.Text = "E&infügen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(174, 6)
        '
        'VisualBasicToolStripMenuItem
        '
        Me.VisualBasicToolStripMenuItem.Image = My.Resources.Resources.VB
        Me.VisualBasicToolStripMenuItem.Name = "VisualBasicToolStripMenuItem"
        Me.VisualBasicToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.VisualBasicToolStripMenuItem.Text = "&Visual Basic"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "TblVerkText.ico")
        Me.ImageList1.Images.SetKeyName(1, "NEWObject.ico")
        Me.ImageList1.Images.SetKeyName(2, "Tabellen.ico")
        Me.ImageList1.Images.SetKeyName(3, "TblVerkAcc.ico")
        Me.ImageList1.Images.SetKeyName(4, "TblVerkExcel.ico")
        Me.ImageList1.Images.SetKeyName(5, "Forms.ico")
        Me.ImageList1.Images.SetKeyName(6, "Reports.ico")
        Me.ImageList1.Images.SetKeyName(7, "Pages.ico")
        Me.ImageList1.Images.SetKeyName(8, "Makros.ico")
        Me.ImageList1.Images.SetKeyName(9, "Module.ico")
        Me.ImageList1.Images.SetKeyName(10, "Klasse.ico")
        Me.ImageList1.Images.SetKeyName(11, "Query.ico")
        Me.ImageList1.Images.SetKeyName(12, "qryAnfuege.ico")
        Me.ImageList1.Images.SetKeyName(13, "qryKreuz.ico")
        Me.ImageList1.Images.SetKeyName(14, "qryLoesch.ico")
        Me.ImageList1.Images.SetKeyName(15, "qryNewTable.ico")
        Me.ImageList1.Images.SetKeyName(16, "qryUnion.ico")
        Me.ImageList1.Images.SetKeyName(17, "qryUpdate.ico")
        Me.ImageList1.Images.SetKeyName(18, "DBDiagramme.png")
        Me.ImageList1.Images.SetKeyName(19, "StoredProcedres.png")
        Me.ImageList1.Images.SetKeyName(20, "Refresh.png")
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = My.Resources.Resources.Refresh
        Me.btnRefresh.Location = New System.Drawing.Point(645, 2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(24, 24)
        Me.btnRefresh.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Datenbankfenster aktualisieren")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnOptionen
        '
        Me.btnOptionen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOptionen.FlatAppearance.BorderSize = 0
        Me.btnOptionen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnOptionen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnOptionen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptionen.Image = My.Resources.Resources.Schluessel
        Me.btnOptionen.Location = New System.Drawing.Point(675, 2)
        Me.btnOptionen.Name = "btnOptionen"
        Me.btnOptionen.Size = New System.Drawing.Size(24, 24)
        Me.btnOptionen.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnOptionen, "Optionen des Datenbankfensters")
        Me.btnOptionen.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNew.FlatAppearance.BorderSize = 0
        Me.btnNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = My.Resources.Resources.TblNeu
        Me.btnNew.Location = New System.Drawing.Point(165, 2)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(55, 24)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "Ne&u"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnNew, "Neu")
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnOeffnen
        '
        Me.btnOeffnen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOeffnen.FlatAppearance.BorderSize = 0
        Me.btnOeffnen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnOeffnen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnOeffnen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOeffnen.Image = My.Resources.Resources.TblOeffnen
        Me.btnOeffnen.Location = New System.Drawing.Point(1, 2)
        Me.btnOeffnen.Name = "btnOeffnen"
        Me.btnOeffnen.Size = New System.Drawing.Size(87, 24)
        Me.btnOeffnen.TabIndex = 0
        Me.btnOeffnen.Text = "Au&sführen"
        Me.btnOeffnen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnOeffnen, "Öffnen")
        Me.btnOeffnen.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Location = New System.Drawing.Point(230, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnDelete.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Löschen")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEntwurf
        '
        Me.btnEntwurf.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEntwurf.FlatAppearance.BorderSize = 0
        Me.btnEntwurf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnEntwurf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnEntwurf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEntwurf.Image = My.Resources.Resources.TblEntwurf
        Me.btnEntwurf.Location = New System.Drawing.Point(89, 2)
        Me.btnEntwurf.Name = "btnEntwurf"
        Me.btnEntwurf.Size = New System.Drawing.Size(76, 24)
        Me.btnEntwurf.TabIndex = 1
        Me.btnEntwurf.Text = "Ent&wurf"
        Me.btnEntwurf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnEntwurf, "Entwurf")
        Me.btnEntwurf.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.Liste
        Me.Button1.Location = New System.Drawing.Point(264, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.Button1, "Liste")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.Details
        Me.Button2.Location = New System.Drawing.Point(288, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 7
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.Button2, "Details")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(258, 5)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(2, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.No
        Me.TextBox2.Location = New System.Drawing.Point(224, 6)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ShortcutsEnabled = False
        Me.TextBox2.Size = New System.Drawing.Size(2, 20)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.TabStop = False
        '
        'btnPages
        '
        Me.btnPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPages.AutoEllipsis = True
        Me.btnPages.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPages.FlatAppearance.BorderSize = 0
        Me.btnPages.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnPages.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPages.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPages.Image = My.Resources.Resources.Pages2
        Me.btnPages.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPages.Location = New System.Drawing.Point(348, 355)
        Me.btnPages.Name = "btnPages"
        Me.btnPages.Size = New System.Drawing.Size(139, 26)
        Me.btnPages.TabIndex = 5
        Me.btnPages.Tag = "x"
        Me.btnPages.Text = "Seiten"
        Me.btnPages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPages.UseVisualStyleBackColor = False
        '
        'frmDBWindow
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 475)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.btnOptionen)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnOeffnen)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEntwurf)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(517, 400)
        Me.Name = "frmDBWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbankfenster"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
