Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picMaxM = New System.Windows.Forms.PictureBox()
        Me.picMaxQ = New System.Windows.Forms.PictureBox()
        Me.dgvMaxWerte = New System.Windows.Forms.DataGridView()
        Me.STW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RatioM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RatioQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmnuDgvMaxWerte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllesKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbANGEigengeweicht = New System.Windows.Forms.Label()
        Me.tbEigengewicht = New System.Windows.Forms.TextBox()
        Me.gbWagendaten = New System.Windows.Forms.GroupBox()
        Me.cbVereinfacht = New System.Windows.Forms.CheckBox()
        Me.cbHatGleicheAchslasten = New System.Windows.Forms.CheckBox()
        Me.picSkizze = New System.Windows.Forms.PictureBox()
        Me.tbNumAchsanzahl = New System.Windows.Forms.NumericUpDown()
        Me.btnBerechnen = New System.Windows.Forms.Button()
        Me.cbIstBestehend = New System.Windows.Forms.CheckBox()
        Me.cbIstSymmetrisch = New System.Windows.Forms.CheckBox()
        Me.lbGattungskennzahl = New System.Windows.Forms.Label()
        Me.lbName = New System.Windows.Forms.Label()
        Me.lbTypennummer = New System.Windows.Forms.Label()
        Me.tbGattungskennzahl = New System.Windows.Forms.TextBox()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.tbTypennummer = New System.Windows.Forms.TextBox()
        Me.lbAchsanzahl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbGesamtgewicht = New System.Windows.Forms.TextBox()
        Me.lbGesamtgewicht = New System.Windows.Forms.Label()
        Me.tbNutzlast = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbErgebnis = New System.Windows.Forms.GroupBox()
        Me.cbRefWagenListe = New System.Windows.Forms.ComboBox()
        Me.ReferenzwagenlisteBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CDatenSchichtBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbD4xL = New System.Windows.Forms.Label()
        Me.lbLGE5 = New System.Windows.Forms.Label()
        Me.lbLGE4 = New System.Windows.Forms.Label()
        Me.lbLGD4 = New System.Windows.Forms.Label()
        Me.lbLGD3 = New System.Windows.Forms.Label()
        Me.lbLGD2 = New System.Windows.Forms.Label()
        Me.lbLGC4 = New System.Windows.Forms.Label()
        Me.tbLGD4xL = New System.Windows.Forms.TextBox()
        Me.tbLGE5 = New System.Windows.Forms.TextBox()
        Me.tbLGE4 = New System.Windows.Forms.TextBox()
        Me.tbLGD4 = New System.Windows.Forms.TextBox()
        Me.tbLGD3 = New System.Windows.Forms.TextBox()
        Me.tbLGD2 = New System.Windows.Forms.TextBox()
        Me.tbLGC4 = New System.Windows.Forms.TextBox()
        Me.lbLGC3 = New System.Windows.Forms.Label()
        Me.lbLGC2 = New System.Windows.Forms.Label()
        Me.lbLGB2 = New System.Windows.Forms.Label()
        Me.lbLGB1 = New System.Windows.Forms.Label()
        Me.lbCheckLG = New System.Windows.Forms.Label()
        Me.lbLGA = New System.Windows.Forms.Label()
        Me.tbLGC3 = New System.Windows.Forms.TextBox()
        Me.tbLGC2 = New System.Windows.Forms.TextBox()
        Me.tbLGB2 = New System.Windows.Forms.TextBox()
        Me.tbLGB1 = New System.Windows.Forms.TextBox()
        Me.tbLGA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbReferenzwagen = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.slbBerechnung = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbarBerechnung = New System.Windows.Forms.ToolStripProgressBar()
        Me.btnCancelCalc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bwRechner = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalyseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenzwagendetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefWagenDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefWagenRechnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefWagenSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FranciseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DokumentationÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.PrintPreviewDialogBasic = New System.Windows.Forms.PrintPreviewDialog()
        Me.pdocUICBasic = New Codex700.pdocUICBasic()
        Me.ToolTipNormal = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDialogBasic = New System.Windows.Forms.PrintDialog()
        Me.ToolTipLaenger = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picMaxM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaxQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMaxWerte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuDgvMaxWerte.SuspendLayout()
        Me.gbWagendaten.SuspendLayout()
        CType(Me.picSkizze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbNumAchsanzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbErgebnis.SuspendLayout()
        CType(Me.ReferenzwagenlisteBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CDatenSchichtBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvMaxWerte)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.picMaxM, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picMaxQ, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.HelpProvider1.SetShowHelp(Me.TableLayoutPanel1, CType(resources.GetObject("TableLayoutPanel1.ShowHelp"), Boolean))
        '
        'picMaxM
        '
        resources.ApplyResources(Me.picMaxM, "picMaxM")
        Me.picMaxM.BackColor = System.Drawing.SystemColors.Control
        Me.picMaxM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaxM.Name = "picMaxM"
        Me.HelpProvider1.SetShowHelp(Me.picMaxM, CType(resources.GetObject("picMaxM.ShowHelp"), Boolean))
        Me.picMaxM.TabStop = False
        '
        'picMaxQ
        '
        resources.ApplyResources(Me.picMaxQ, "picMaxQ")
        Me.picMaxQ.BackColor = System.Drawing.SystemColors.Control
        Me.picMaxQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaxQ.Name = "picMaxQ"
        Me.HelpProvider1.SetShowHelp(Me.picMaxQ, CType(resources.GetObject("picMaxQ.ShowHelp"), Boolean))
        Me.picMaxQ.TabStop = False
        '
        'dgvMaxWerte
        '
        Me.dgvMaxWerte.AllowUserToAddRows = False
        Me.dgvMaxWerte.AllowUserToDeleteRows = False
        Me.dgvMaxWerte.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvMaxWerte, "dgvMaxWerte")
        Me.dgvMaxWerte.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvMaxWerte.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvMaxWerte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STW, Me.MaxM, Me.RatioM, Me.MaxQ, Me.RatioQ})
        Me.dgvMaxWerte.ContextMenuStrip = Me.cmnuDgvMaxWerte
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMaxWerte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMaxWerte.GridColor = System.Drawing.SystemColors.Control
        Me.dgvMaxWerte.Name = "dgvMaxWerte"
        Me.dgvMaxWerte.ReadOnly = True
        Me.dgvMaxWerte.RowHeadersVisible = False
        Me.dgvMaxWerte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMaxWerte.ShowCellToolTips = False
        Me.HelpProvider1.SetShowHelp(Me.dgvMaxWerte, CType(resources.GetObject("dgvMaxWerte.ShowHelp"), Boolean))
        Me.ToolTipLaenger.SetToolTip(Me.dgvMaxWerte, resources.GetString("dgvMaxWerte.ToolTip"))
        '
        'STW
        '
        Me.STW.DataPropertyName = "STW"
        resources.ApplyResources(Me.STW, "STW")
        Me.STW.Name = "STW"
        Me.STW.ReadOnly = True
        Me.STW.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.STW.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MaxM
        '
        Me.MaxM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MaxM.DataPropertyName = "maxM"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.MaxM.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.MaxM, "MaxM")
        Me.MaxM.Name = "MaxM"
        Me.MaxM.ReadOnly = True
        Me.MaxM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RatioM
        '
        Me.RatioM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RatioM.DataPropertyName = "RatioM"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.RatioM.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.RatioM, "RatioM")
        Me.RatioM.Name = "RatioM"
        Me.RatioM.ReadOnly = True
        Me.RatioM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MaxQ
        '
        Me.MaxQ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MaxQ.DataPropertyName = "maxQ"
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.MaxQ.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.MaxQ, "MaxQ")
        Me.MaxQ.Name = "MaxQ"
        Me.MaxQ.ReadOnly = True
        Me.MaxQ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RatioQ
        '
        Me.RatioQ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RatioQ.DataPropertyName = "RatioQ"
        DataGridViewCellStyle5.Format = "N4"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.RatioQ.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.RatioQ, "RatioQ")
        Me.RatioQ.Name = "RatioQ"
        Me.RatioQ.ReadOnly = True
        Me.RatioQ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cmnuDgvMaxWerte
        '
        Me.cmnuDgvMaxWerte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllesKopieren})
        Me.cmnuDgvMaxWerte.Name = "ContextMenuStripdgv"
        Me.cmnuDgvMaxWerte.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.HelpProvider1.SetShowHelp(Me.cmnuDgvMaxWerte, CType(resources.GetObject("cmnuDgvMaxWerte.ShowHelp"), Boolean))
        Me.cmnuDgvMaxWerte.ShowImageMargin = False
        resources.ApplyResources(Me.cmnuDgvMaxWerte, "cmnuDgvMaxWerte")
        '
        'AllesKopieren
        '
        resources.ApplyResources(Me.AllesKopieren, "AllesKopieren")
        Me.AllesKopieren.Name = "AllesKopieren"
        '
        'lbANGEigengeweicht
        '
        resources.ApplyResources(Me.lbANGEigengeweicht, "lbANGEigengeweicht")
        Me.lbANGEigengeweicht.Name = "lbANGEigengeweicht"
        Me.HelpProvider1.SetShowHelp(Me.lbANGEigengeweicht, CType(resources.GetObject("lbANGEigengeweicht.ShowHelp"), Boolean))
        '
        'tbEigengewicht
        '
        Me.HelpProvider1.SetHelpKeyword(Me.tbEigengewicht, resources.GetString("tbEigengewicht.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me.tbEigengewicht, CType(resources.GetObject("tbEigengewicht.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        resources.ApplyResources(Me.tbEigengewicht, "tbEigengewicht")
        Me.tbEigengewicht.Name = "tbEigengewicht"
        Me.HelpProvider1.SetShowHelp(Me.tbEigengewicht, CType(resources.GetObject("tbEigengewicht.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbEigengewicht, resources.GetString("tbEigengewicht.ToolTip"))
        '
        'gbWagendaten
        '
        resources.ApplyResources(Me.gbWagendaten, "gbWagendaten")
        Me.gbWagendaten.Controls.Add(Me.cbVereinfacht)
        Me.gbWagendaten.Controls.Add(Me.cbHatGleicheAchslasten)
        Me.gbWagendaten.Controls.Add(Me.picSkizze)
        Me.gbWagendaten.Controls.Add(Me.tbNumAchsanzahl)
        Me.gbWagendaten.Controls.Add(Me.btnBerechnen)
        Me.gbWagendaten.Controls.Add(Me.cbIstBestehend)
        Me.gbWagendaten.Controls.Add(Me.cbIstSymmetrisch)
        Me.gbWagendaten.Controls.Add(Me.lbGattungskennzahl)
        Me.gbWagendaten.Controls.Add(Me.lbName)
        Me.gbWagendaten.Controls.Add(Me.lbTypennummer)
        Me.gbWagendaten.Controls.Add(Me.tbGattungskennzahl)
        Me.gbWagendaten.Controls.Add(Me.tbName)
        Me.gbWagendaten.Controls.Add(Me.tbTypennummer)
        Me.gbWagendaten.Controls.Add(Me.lbAchsanzahl)
        Me.gbWagendaten.Controls.Add(Me.Label3)
        Me.gbWagendaten.Controls.Add(Me.Label6)
        Me.gbWagendaten.Controls.Add(Me.Label4)
        Me.gbWagendaten.Controls.Add(Me.tbEigengewicht)
        Me.gbWagendaten.Controls.Add(Me.lbANGEigengeweicht)
        Me.gbWagendaten.Controls.Add(Me.tbGesamtgewicht)
        Me.gbWagendaten.Controls.Add(Me.lbGesamtgewicht)
        Me.gbWagendaten.Controls.Add(Me.tbNutzlast)
        Me.gbWagendaten.Controls.Add(Me.Label2)
        Me.gbWagendaten.Name = "gbWagendaten"
        Me.HelpProvider1.SetShowHelp(Me.gbWagendaten, CType(resources.GetObject("gbWagendaten.ShowHelp"), Boolean))
        Me.gbWagendaten.TabStop = False
        '
        'cbVereinfacht
        '
        resources.ApplyResources(Me.cbVereinfacht, "cbVereinfacht")
        Me.cbVereinfacht.Name = "cbVereinfacht"
        Me.HelpProvider1.SetShowHelp(Me.cbVereinfacht, CType(resources.GetObject("cbVereinfacht.ShowHelp"), Boolean))
        Me.ToolTipLaenger.SetToolTip(Me.cbVereinfacht, resources.GetString("cbVereinfacht.ToolTip"))
        Me.cbVereinfacht.UseVisualStyleBackColor = True
        '
        'cbHatGleicheAchslasten
        '
        resources.ApplyResources(Me.cbHatGleicheAchslasten, "cbHatGleicheAchslasten")
        Me.cbHatGleicheAchslasten.Checked = True
        Me.cbHatGleicheAchslasten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHatGleicheAchslasten.Name = "cbHatGleicheAchslasten"
        Me.HelpProvider1.SetShowHelp(Me.cbHatGleicheAchslasten, CType(resources.GetObject("cbHatGleicheAchslasten.ShowHelp"), Boolean))
        Me.cbHatGleicheAchslasten.UseVisualStyleBackColor = True
        '
        'picSkizze
        '
        resources.ApplyResources(Me.picSkizze, "picSkizze")
        Me.picSkizze.Name = "picSkizze"
        Me.HelpProvider1.SetShowHelp(Me.picSkizze, CType(resources.GetObject("picSkizze.ShowHelp"), Boolean))
        Me.picSkizze.TabStop = False
        '
        'tbNumAchsanzahl
        '
        Me.tbNumAchsanzahl.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        resources.ApplyResources(Me.tbNumAchsanzahl, "tbNumAchsanzahl")
        Me.tbNumAchsanzahl.Name = "tbNumAchsanzahl"
        Me.tbNumAchsanzahl.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.tbNumAchsanzahl, CType(resources.GetObject("tbNumAchsanzahl.ShowHelp"), Boolean))
        '
        'btnBerechnen
        '
        resources.ApplyResources(Me.btnBerechnen, "btnBerechnen")
        Me.btnBerechnen.Name = "btnBerechnen"
        Me.HelpProvider1.SetShowHelp(Me.btnBerechnen, CType(resources.GetObject("btnBerechnen.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.btnBerechnen, resources.GetString("btnBerechnen.ToolTip"))
        Me.btnBerechnen.UseVisualStyleBackColor = True
        '
        'cbIstBestehend
        '
        resources.ApplyResources(Me.cbIstBestehend, "cbIstBestehend")
        Me.cbIstBestehend.Name = "cbIstBestehend"
        Me.HelpProvider1.SetShowHelp(Me.cbIstBestehend, CType(resources.GetObject("cbIstBestehend.ShowHelp"), Boolean))
        Me.cbIstBestehend.UseVisualStyleBackColor = True
        '
        'cbIstSymmetrisch
        '
        resources.ApplyResources(Me.cbIstSymmetrisch, "cbIstSymmetrisch")
        Me.cbIstSymmetrisch.Checked = True
        Me.cbIstSymmetrisch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIstSymmetrisch.Name = "cbIstSymmetrisch"
        Me.HelpProvider1.SetShowHelp(Me.cbIstSymmetrisch, CType(resources.GetObject("cbIstSymmetrisch.ShowHelp"), Boolean))
        Me.cbIstSymmetrisch.UseVisualStyleBackColor = True
        '
        'lbGattungskennzahl
        '
        resources.ApplyResources(Me.lbGattungskennzahl, "lbGattungskennzahl")
        Me.lbGattungskennzahl.Name = "lbGattungskennzahl"
        Me.HelpProvider1.SetShowHelp(Me.lbGattungskennzahl, CType(resources.GetObject("lbGattungskennzahl.ShowHelp"), Boolean))
        '
        'lbName
        '
        resources.ApplyResources(Me.lbName, "lbName")
        Me.lbName.Name = "lbName"
        Me.HelpProvider1.SetShowHelp(Me.lbName, CType(resources.GetObject("lbName.ShowHelp"), Boolean))
        '
        'lbTypennummer
        '
        resources.ApplyResources(Me.lbTypennummer, "lbTypennummer")
        Me.lbTypennummer.Name = "lbTypennummer"
        Me.HelpProvider1.SetShowHelp(Me.lbTypennummer, CType(resources.GetObject("lbTypennummer.ShowHelp"), Boolean))
        '
        'tbGattungskennzahl
        '
        resources.ApplyResources(Me.tbGattungskennzahl, "tbGattungskennzahl")
        Me.tbGattungskennzahl.Name = "tbGattungskennzahl"
        Me.HelpProvider1.SetShowHelp(Me.tbGattungskennzahl, CType(resources.GetObject("tbGattungskennzahl.ShowHelp"), Boolean))
        '
        'tbName
        '
        resources.ApplyResources(Me.tbName, "tbName")
        Me.tbName.Name = "tbName"
        Me.HelpProvider1.SetShowHelp(Me.tbName, CType(resources.GetObject("tbName.ShowHelp"), Boolean))
        '
        'tbTypennummer
        '
        resources.ApplyResources(Me.tbTypennummer, "tbTypennummer")
        Me.tbTypennummer.Name = "tbTypennummer"
        Me.HelpProvider1.SetShowHelp(Me.tbTypennummer, CType(resources.GetObject("tbTypennummer.ShowHelp"), Boolean))
        '
        'lbAchsanzahl
        '
        resources.ApplyResources(Me.lbAchsanzahl, "lbAchsanzahl")
        Me.lbAchsanzahl.Name = "lbAchsanzahl"
        Me.HelpProvider1.SetShowHelp(Me.lbAchsanzahl, CType(resources.GetObject("lbAchsanzahl.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.HelpProvider1.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.HelpProvider1.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'tbGesamtgewicht
        '
        resources.ApplyResources(Me.tbGesamtgewicht, "tbGesamtgewicht")
        Me.tbGesamtgewicht.Name = "tbGesamtgewicht"
        Me.HelpProvider1.SetShowHelp(Me.tbGesamtgewicht, CType(resources.GetObject("tbGesamtgewicht.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbGesamtgewicht, resources.GetString("tbGesamtgewicht.ToolTip"))
        '
        'lbGesamtgewicht
        '
        resources.ApplyResources(Me.lbGesamtgewicht, "lbGesamtgewicht")
        Me.lbGesamtgewicht.Name = "lbGesamtgewicht"
        Me.HelpProvider1.SetShowHelp(Me.lbGesamtgewicht, CType(resources.GetObject("lbGesamtgewicht.ShowHelp"), Boolean))
        '
        'tbNutzlast
        '
        resources.ApplyResources(Me.tbNutzlast, "tbNutzlast")
        Me.tbNutzlast.Name = "tbNutzlast"
        Me.HelpProvider1.SetShowHelp(Me.tbNutzlast, CType(resources.GetObject("tbNutzlast.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbNutzlast, resources.GetString("tbNutzlast.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.HelpProvider1.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        '
        'gbErgebnis
        '
        resources.ApplyResources(Me.gbErgebnis, "gbErgebnis")
        Me.gbErgebnis.Controls.Add(Me.SplitContainer1)
        Me.gbErgebnis.Controls.Add(Me.cbRefWagenListe)
        Me.gbErgebnis.Controls.Add(Me.lbD4xL)
        Me.gbErgebnis.Controls.Add(Me.lbLGE5)
        Me.gbErgebnis.Controls.Add(Me.lbLGE4)
        Me.gbErgebnis.Controls.Add(Me.lbLGD4)
        Me.gbErgebnis.Controls.Add(Me.lbLGD3)
        Me.gbErgebnis.Controls.Add(Me.lbLGD2)
        Me.gbErgebnis.Controls.Add(Me.lbLGC4)
        Me.gbErgebnis.Controls.Add(Me.tbLGD4xL)
        Me.gbErgebnis.Controls.Add(Me.tbLGE5)
        Me.gbErgebnis.Controls.Add(Me.tbLGE4)
        Me.gbErgebnis.Controls.Add(Me.tbLGD4)
        Me.gbErgebnis.Controls.Add(Me.tbLGD3)
        Me.gbErgebnis.Controls.Add(Me.tbLGD2)
        Me.gbErgebnis.Controls.Add(Me.tbLGC4)
        Me.gbErgebnis.Controls.Add(Me.lbLGC3)
        Me.gbErgebnis.Controls.Add(Me.lbLGC2)
        Me.gbErgebnis.Controls.Add(Me.lbLGB2)
        Me.gbErgebnis.Controls.Add(Me.lbLGB1)
        Me.gbErgebnis.Controls.Add(Me.lbCheckLG)
        Me.gbErgebnis.Controls.Add(Me.lbLGA)
        Me.gbErgebnis.Controls.Add(Me.tbLGC3)
        Me.gbErgebnis.Controls.Add(Me.tbLGC2)
        Me.gbErgebnis.Controls.Add(Me.tbLGB2)
        Me.gbErgebnis.Controls.Add(Me.tbLGB1)
        Me.gbErgebnis.Controls.Add(Me.tbLGA)
        Me.gbErgebnis.Controls.Add(Me.Label5)
        Me.gbErgebnis.Controls.Add(Me.lbReferenzwagen)
        Me.gbErgebnis.Name = "gbErgebnis"
        Me.HelpProvider1.SetShowHelp(Me.gbErgebnis, CType(resources.GetObject("gbErgebnis.ShowHelp"), Boolean))
        Me.gbErgebnis.TabStop = False
        '
        'cbRefWagenListe
        '
        Me.cbRefWagenListe.DataSource = Me.ReferenzwagenlisteBindingSource
        Me.cbRefWagenListe.DisplayMember = "Klasse"
        Me.cbRefWagenListe.FormattingEnabled = True
        resources.ApplyResources(Me.cbRefWagenListe, "cbRefWagenListe")
        Me.cbRefWagenListe.Name = "cbRefWagenListe"
        Me.HelpProvider1.SetShowHelp(Me.cbRefWagenListe, CType(resources.GetObject("cbRefWagenListe.ShowHelp"), Boolean))
        Me.cbRefWagenListe.ValueMember = "Klasse"
        '
        'ReferenzwagenlisteBindingSource
        '
        Me.ReferenzwagenlisteBindingSource.DataMember = "Referenzwagenliste"
        Me.ReferenzwagenlisteBindingSource.DataSource = Me.CDatenSchichtBindingSource
        '
        'CDatenSchichtBindingSource
        '
        Me.CDatenSchichtBindingSource.DataSource = GetType(Codex700Core.CDatenSchicht)
        '
        'lbD4xL
        '
        resources.ApplyResources(Me.lbD4xL, "lbD4xL")
        Me.lbD4xL.Name = "lbD4xL"
        Me.HelpProvider1.SetShowHelp(Me.lbD4xL, CType(resources.GetObject("lbD4xL.ShowHelp"), Boolean))
        '
        'lbLGE5
        '
        resources.ApplyResources(Me.lbLGE5, "lbLGE5")
        Me.lbLGE5.Name = "lbLGE5"
        Me.HelpProvider1.SetShowHelp(Me.lbLGE5, CType(resources.GetObject("lbLGE5.ShowHelp"), Boolean))
        '
        'lbLGE4
        '
        resources.ApplyResources(Me.lbLGE4, "lbLGE4")
        Me.lbLGE4.Name = "lbLGE4"
        Me.HelpProvider1.SetShowHelp(Me.lbLGE4, CType(resources.GetObject("lbLGE4.ShowHelp"), Boolean))
        '
        'lbLGD4
        '
        resources.ApplyResources(Me.lbLGD4, "lbLGD4")
        Me.lbLGD4.Name = "lbLGD4"
        Me.HelpProvider1.SetShowHelp(Me.lbLGD4, CType(resources.GetObject("lbLGD4.ShowHelp"), Boolean))
        '
        'lbLGD3
        '
        resources.ApplyResources(Me.lbLGD3, "lbLGD3")
        Me.lbLGD3.Name = "lbLGD3"
        Me.HelpProvider1.SetShowHelp(Me.lbLGD3, CType(resources.GetObject("lbLGD3.ShowHelp"), Boolean))
        '
        'lbLGD2
        '
        resources.ApplyResources(Me.lbLGD2, "lbLGD2")
        Me.lbLGD2.Name = "lbLGD2"
        Me.HelpProvider1.SetShowHelp(Me.lbLGD2, CType(resources.GetObject("lbLGD2.ShowHelp"), Boolean))
        '
        'lbLGC4
        '
        resources.ApplyResources(Me.lbLGC4, "lbLGC4")
        Me.lbLGC4.Name = "lbLGC4"
        Me.HelpProvider1.SetShowHelp(Me.lbLGC4, CType(resources.GetObject("lbLGC4.ShowHelp"), Boolean))
        '
        'tbLGD4xL
        '
        Me.tbLGD4xL.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGD4xL, "tbLGD4xL")
        Me.tbLGD4xL.Name = "tbLGD4xL"
        Me.HelpProvider1.SetShowHelp(Me.tbLGD4xL, CType(resources.GetObject("tbLGD4xL.ShowHelp"), Boolean))
        Me.ToolTipLaenger.SetToolTip(Me.tbLGD4xL, resources.GetString("tbLGD4xL.ToolTip"))
        '
        'tbLGE5
        '
        Me.tbLGE5.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGE5, "tbLGE5")
        Me.tbLGE5.Name = "tbLGE5"
        Me.HelpProvider1.SetShowHelp(Me.tbLGE5, CType(resources.GetObject("tbLGE5.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGE5, resources.GetString("tbLGE5.ToolTip"))
        '
        'tbLGE4
        '
        Me.tbLGE4.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGE4, "tbLGE4")
        Me.tbLGE4.Name = "tbLGE4"
        Me.HelpProvider1.SetShowHelp(Me.tbLGE4, CType(resources.GetObject("tbLGE4.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGE4, resources.GetString("tbLGE4.ToolTip"))
        '
        'tbLGD4
        '
        Me.tbLGD4.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGD4, "tbLGD4")
        Me.tbLGD4.Name = "tbLGD4"
        Me.HelpProvider1.SetShowHelp(Me.tbLGD4, CType(resources.GetObject("tbLGD4.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGD4, resources.GetString("tbLGD4.ToolTip"))
        '
        'tbLGD3
        '
        Me.tbLGD3.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGD3, "tbLGD3")
        Me.tbLGD3.Name = "tbLGD3"
        Me.HelpProvider1.SetShowHelp(Me.tbLGD3, CType(resources.GetObject("tbLGD3.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGD3, resources.GetString("tbLGD3.ToolTip"))
        '
        'tbLGD2
        '
        Me.tbLGD2.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGD2, "tbLGD2")
        Me.tbLGD2.Name = "tbLGD2"
        Me.HelpProvider1.SetShowHelp(Me.tbLGD2, CType(resources.GetObject("tbLGD2.ShowHelp"), Boolean))
        '
        'tbLGC4
        '
        Me.tbLGC4.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGC4, "tbLGC4")
        Me.tbLGC4.Name = "tbLGC4"
        Me.HelpProvider1.SetShowHelp(Me.tbLGC4, CType(resources.GetObject("tbLGC4.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGC4, resources.GetString("tbLGC4.ToolTip"))
        '
        'lbLGC3
        '
        resources.ApplyResources(Me.lbLGC3, "lbLGC3")
        Me.lbLGC3.Name = "lbLGC3"
        Me.HelpProvider1.SetShowHelp(Me.lbLGC3, CType(resources.GetObject("lbLGC3.ShowHelp"), Boolean))
        '
        'lbLGC2
        '
        resources.ApplyResources(Me.lbLGC2, "lbLGC2")
        Me.lbLGC2.Name = "lbLGC2"
        Me.HelpProvider1.SetShowHelp(Me.lbLGC2, CType(resources.GetObject("lbLGC2.ShowHelp"), Boolean))
        '
        'lbLGB2
        '
        resources.ApplyResources(Me.lbLGB2, "lbLGB2")
        Me.lbLGB2.Name = "lbLGB2"
        Me.HelpProvider1.SetShowHelp(Me.lbLGB2, CType(resources.GetObject("lbLGB2.ShowHelp"), Boolean))
        '
        'lbLGB1
        '
        resources.ApplyResources(Me.lbLGB1, "lbLGB1")
        Me.lbLGB1.Name = "lbLGB1"
        Me.HelpProvider1.SetShowHelp(Me.lbLGB1, CType(resources.GetObject("lbLGB1.ShowHelp"), Boolean))
        '
        'lbCheckLG
        '
        resources.ApplyResources(Me.lbCheckLG, "lbCheckLG")
        Me.lbCheckLG.Name = "lbCheckLG"
        Me.HelpProvider1.SetShowHelp(Me.lbCheckLG, CType(resources.GetObject("lbCheckLG.ShowHelp"), Boolean))
        '
        'lbLGA
        '
        resources.ApplyResources(Me.lbLGA, "lbLGA")
        Me.lbLGA.Name = "lbLGA"
        Me.HelpProvider1.SetShowHelp(Me.lbLGA, CType(resources.GetObject("lbLGA.ShowHelp"), Boolean))
        '
        'tbLGC3
        '
        Me.tbLGC3.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGC3, "tbLGC3")
        Me.tbLGC3.Name = "tbLGC3"
        Me.HelpProvider1.SetShowHelp(Me.tbLGC3, CType(resources.GetObject("tbLGC3.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGC3, resources.GetString("tbLGC3.ToolTip"))
        '
        'tbLGC2
        '
        Me.tbLGC2.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGC2, "tbLGC2")
        Me.tbLGC2.Name = "tbLGC2"
        Me.HelpProvider1.SetShowHelp(Me.tbLGC2, CType(resources.GetObject("tbLGC2.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGC2, resources.GetString("tbLGC2.ToolTip"))
        '
        'tbLGB2
        '
        Me.tbLGB2.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGB2, "tbLGB2")
        Me.tbLGB2.Name = "tbLGB2"
        Me.HelpProvider1.SetShowHelp(Me.tbLGB2, CType(resources.GetObject("tbLGB2.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGB2, resources.GetString("tbLGB2.ToolTip"))
        '
        'tbLGB1
        '
        Me.tbLGB1.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGB1, "tbLGB1")
        Me.tbLGB1.Name = "tbLGB1"
        Me.HelpProvider1.SetShowHelp(Me.tbLGB1, CType(resources.GetObject("tbLGB1.ShowHelp"), Boolean))
        '
        'tbLGA
        '
        Me.tbLGA.BackColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.tbLGA, "tbLGA")
        Me.tbLGA.Name = "tbLGA"
        Me.HelpProvider1.SetShowHelp(Me.tbLGA, CType(resources.GetObject("tbLGA.ShowHelp"), Boolean))
        Me.ToolTipNormal.SetToolTip(Me.tbLGA, resources.GetString("tbLGA.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'lbReferenzwagen
        '
        resources.ApplyResources(Me.lbReferenzwagen, "lbReferenzwagen")
        Me.lbReferenzwagen.Name = "lbReferenzwagen"
        Me.HelpProvider1.SetShowHelp(Me.lbReferenzwagen, CType(resources.GetObject("lbReferenzwagen.ShowHelp"), Boolean))
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slbBerechnung, Me.pbarBerechnung, Me.btnCancelCalc})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.HelpProvider1.SetShowHelp(Me.StatusStrip1, CType(resources.GetObject("StatusStrip1.ShowHelp"), Boolean))
        '
        'slbBerechnung
        '
        resources.ApplyResources(Me.slbBerechnung, "slbBerechnung")
        Me.slbBerechnung.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.slbBerechnung.Name = "slbBerechnung"
        '
        'pbarBerechnung
        '
        Me.pbarBerechnung.Name = "pbarBerechnung"
        resources.ApplyResources(Me.pbarBerechnung, "pbarBerechnung")
        '
        'btnCancelCalc
        '
        Me.btnCancelCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnCancelCalc, "btnCancelCalc")
        Me.btnCancelCalc.Image = My.Resources.Resources.Critical
        Me.btnCancelCalc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.btnCancelCalc.Name = "btnCancelCalc"
        '
        'bwRechner
        '
        Me.bwRechner.WorkerReportsProgress = True
        Me.bwRechner.WorkerSupportsCancellation = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.HelpProvider1.SetShowHelp(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.ShowHelp"), Boolean))
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'NewToolStripMenuItem
        '
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        '
        'OpenToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenToolStripMenuItem, "OpenToolStripMenuItem")
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'SaveToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        resources.ApplyResources(Me.SaveAsToolStripMenuItem, "SaveAsToolStripMenuItem")
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        resources.ApplyResources(Me.toolStripSeparator1, "toolStripSeparator1")
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        '
        'PrintPreviewToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem, Me.AnalyseToolStripMenuItem, Me.ReferenzwagendetailsToolStripMenuItem, Me.SpracheToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        resources.ApplyResources(Me.CustomizeToolStripMenuItem, "CustomizeToolStripMenuItem")
        '
        'AnalyseToolStripMenuItem
        '
        Me.AnalyseToolStripMenuItem.Name = "AnalyseToolStripMenuItem"
        resources.ApplyResources(Me.AnalyseToolStripMenuItem, "AnalyseToolStripMenuItem")
        '
        'ReferenzwagendetailsToolStripMenuItem
        '
        Me.ReferenzwagendetailsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefWagenDetailsToolStripMenuItem, Me.RefWagenRechnenToolStripMenuItem, Me.RefWagenSpeichernToolStripMenuItem})
        Me.ReferenzwagendetailsToolStripMenuItem.Name = "ReferenzwagendetailsToolStripMenuItem"
        resources.ApplyResources(Me.ReferenzwagendetailsToolStripMenuItem, "ReferenzwagendetailsToolStripMenuItem")
        '
        'RefWagenDetailsToolStripMenuItem
        '
        Me.RefWagenDetailsToolStripMenuItem.Name = "RefWagenDetailsToolStripMenuItem"
        resources.ApplyResources(Me.RefWagenDetailsToolStripMenuItem, "RefWagenDetailsToolStripMenuItem")
        '
        'RefWagenRechnenToolStripMenuItem
        '
        Me.RefWagenRechnenToolStripMenuItem.Name = "RefWagenRechnenToolStripMenuItem"
        resources.ApplyResources(Me.RefWagenRechnenToolStripMenuItem, "RefWagenRechnenToolStripMenuItem")
        '
        'RefWagenSpeichernToolStripMenuItem
        '
        Me.RefWagenSpeichernToolStripMenuItem.Name = "RefWagenSpeichernToolStripMenuItem"
        resources.ApplyResources(Me.RefWagenSpeichernToolStripMenuItem, "RefWagenSpeichernToolStripMenuItem")
        '
        'SpracheToolStripMenuItem
        '
        Me.SpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschToolStripMenuItem, Me.EnglishToolStripMenuItem, Me.FranciseToolStripMenuItem})
        Me.SpracheToolStripMenuItem.Name = "SpracheToolStripMenuItem"
        resources.ApplyResources(Me.SpracheToolStripMenuItem, "SpracheToolStripMenuItem")
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.CheckOnClick = True
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        resources.ApplyResources(Me.DeutschToolStripMenuItem, "DeutschToolStripMenuItem")
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.CheckOnClick = True
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        '
        'FranciseToolStripMenuItem
        '
        Me.FranciseToolStripMenuItem.CheckOnClick = True
        Me.FranciseToolStripMenuItem.Name = "FranciseToolStripMenuItem"
        resources.ApplyResources(Me.FranciseToolStripMenuItem, "FranciseToolStripMenuItem")
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.DokumentationÖffnenToolStripMenuItem, Me.InfoAnzeigenToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        resources.ApplyResources(Me.ContentsToolStripMenuItem, "ContentsToolStripMenuItem")
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        resources.ApplyResources(Me.IndexToolStripMenuItem, "IndexToolStripMenuItem")
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        '
        'DokumentationÖffnenToolStripMenuItem
        '
        Me.DokumentationÖffnenToolStripMenuItem.Name = "DokumentationÖffnenToolStripMenuItem"
        resources.ApplyResources(Me.DokumentationÖffnenToolStripMenuItem, "DokumentationÖffnenToolStripMenuItem")
        '
        'InfoAnzeigenToolStripMenuItem
        '
        Me.InfoAnzeigenToolStripMenuItem.Name = "InfoAnzeigenToolStripMenuItem"
        resources.ApplyResources(Me.InfoAnzeigenToolStripMenuItem, "InfoAnzeigenToolStripMenuItem")
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        resources.ApplyResources(Me.toolStripSeparator5, "toolStripSeparator5")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator6, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator7, Me.HelpToolStripButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.ShowHelp"), Boolean))
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.NewToolStripButton, "NewToolStripButton")
        Me.NewToolStripButton.Name = "NewToolStripButton"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.OpenToolStripButton, "OpenToolStripButton")
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PrintPreviewToolStripButton, "PrintPreviewToolStripButton")
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PrintToolStripButton, "PrintToolStripButton")
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        resources.ApplyResources(Me.toolStripSeparator6, "toolStripSeparator6")
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.CutToolStripButton, "CutToolStripButton")
        Me.CutToolStripButton.Name = "CutToolStripButton"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.CopyToolStripButton, "CopyToolStripButton")
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PasteToolStripButton, "PasteToolStripButton")
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        resources.ApplyResources(Me.toolStripSeparator7, "toolStripSeparator7")
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.HelpToolStripButton, "HelpToolStripButton")
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'PrintPreviewDialogBasic
        '
        resources.ApplyResources(Me.PrintPreviewDialogBasic, "PrintPreviewDialogBasic")
        Me.PrintPreviewDialogBasic.Document = Me.pdocUICBasic
        Me.PrintPreviewDialogBasic.Name = "PrintPreviewDialog1"
        Me.HelpProvider1.SetShowHelp(Me.PrintPreviewDialogBasic, CType(resources.GetObject("PrintPreviewDialogBasic.ShowHelp"), Boolean))
        '
        'pdocUICBasic
        '
        Me.pdocUICBasic.BemerkungHeight = 77.0!
        Me.pdocUICBasic.DefaultReportFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.pdocUICBasic.DetailFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.pdocUICBasic.DetailFontSmall = New System.Drawing.Font("Tahoma", 10.0!)
        Me.pdocUICBasic.EingabeHeight = 105.0!
        Me.pdocUICBasic.ErgebnisHeight = 55.0!
        Me.pdocUICBasic.FooterFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.pdocUICBasic.FooterHeight = 15.0!
        Me.pdocUICBasic.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.pdocUICBasic.HeaderHeight = 15.0!
        Me.pdocUICBasic.Wagen = Nothing
        '
        'ToolTipNormal
        '
        Me.ToolTipNormal.Active = False
        Me.ToolTipNormal.IsBalloon = True
        Me.ToolTipNormal.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTipNormal.ToolTipTitle = "Lastgrenzen der Güterwagen"
        '
        'PrintDialogBasic
        '
        Me.PrintDialogBasic.Document = Me.pdocUICBasic
        Me.PrintDialogBasic.UseEXDialog = True
        '
        'ToolTipLaenger
        '
        Me.ToolTipLaenger.Active = False
        Me.ToolTipLaenger.AutoPopDelay = 30000
        Me.ToolTipLaenger.InitialDelay = 500
        Me.ToolTipLaenger.IsBalloon = True
        Me.ToolTipLaenger.ReshowDelay = 100
        Me.ToolTipLaenger.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTipLaenger.ToolTipTitle = "Lastgrenzen der Güterwagen"
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbErgebnis)
        Me.Controls.Add(Me.gbWagendaten)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picMaxM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaxQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMaxWerte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuDgvMaxWerte.ResumeLayout(False)
        Me.gbWagendaten.ResumeLayout(False)
        Me.gbWagendaten.PerformLayout()
        CType(Me.picSkizze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbNumAchsanzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbErgebnis.ResumeLayout(False)
        Me.gbErgebnis.PerformLayout()
        CType(Me.ReferenzwagenlisteBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDatenSchichtBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
