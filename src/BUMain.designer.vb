Partial Class BUMain
    Inherits ISH.PlugInLib.AbstractPlugInUC

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BUMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.toolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmnuFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOpLike = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllCells = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.errPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.panMain = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpLiegList = New System.Windows.Forms.TabPage()
        Me.TabBucherPersonal = New System.Windows.Forms.TabControl()
        Me.tabBuch = New System.Windows.Forms.TabPage()
        Me.panKUInv = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.filterboxBuch = New ISH.DataGridFilterBox()
        Me.dgInv = New ISH.ADGV.AdvancedDataGridView()
        Me.colSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colInventarnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFreieNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAutor1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAutor2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVerlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStandort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRoom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVRaum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEntlehner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVerleihdatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBeschlagwortung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPreis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colErscheinungsjahr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHerausgeber1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHerausgeber2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLieferfirma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKaufdatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKategorie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAnkaufsdatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBibliothek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGeloescht = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSpan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmnuKU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFirstLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLastLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUncutLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.dtpFilterBis = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFilterVon = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.cmdReload = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbFilterTyp = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFilterKategorie = New System.Windows.Forms.ComboBox()
        Me.chkGeloeschte = New System.Windows.Forms.CheckBox()
        Me.chkRaumZuw = New System.Windows.Forms.CheckBox()
        Me.chkVerlieheneAnzeigen = New System.Windows.Forms.CheckBox()
        Me.chkAusgebbareBuecher = New System.Windows.Forms.CheckBox()
        Me.cmdEditBibliothek = New System.Windows.Forms.Button()
        Me.lnkDetails = New System.Windows.Forms.LinkLabel()
        Me.tabPersonal = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New ISH.DataGridFilterBox()
        Me.dgPersonal = New ISH.ISH_DataGridView()
        Me.cmsReportPers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuReportAusgabePerson = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbAnzahl = New System.Windows.Forms.Label()
        Me.cmdReload2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgBuecherauflistung = New ISH.ISH_DataGridView()
        Me.cmsReportAusgabebestaetigung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuAlle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuKeine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AusgabebestätigungenAusdruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPersRuckgabe = New System.Windows.Forms.Button()
        Me.tpDesign = New System.Windows.Forms.TabPage()
        Me.lblNoRights = New System.Windows.Forms.Label()
        Me.panNoDataSource = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmnuFilter.SuspendLayout()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tpLiegList.SuspendLayout()
        Me.TabBucherPersonal.SuspendLayout()
        Me.tabBuch.SuspendLayout()
        CType(Me.panKUInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panKUInv.Panel1.SuspendLayout()
        Me.panKUInv.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuKU.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.tabPersonal.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        CType(Me.dgPersonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsReportPers.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgBuecherauflistung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsReportAusgabebestaetigung.SuspendLayout()
        Me.tpDesign.SuspendLayout()
        Me.panNoDataSource.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolTipMain
        '
        Me.toolTipMain.AutoPopDelay = 5000
        Me.toolTipMain.InitialDelay = 300
        Me.toolTipMain.ReshowDelay = 100
        '
        'cmnuFilter
        '
        Me.cmnuFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpLike, Me.ToolStripSeparator1, Me.mnuAllCells})
        Me.cmnuFilter.Name = "cmnuFilter"
        Me.cmnuFilter.Size = New System.Drawing.Size(213, 54)
        '
        'mnuOpLike
        '
        Me.mnuOpLike.Checked = True
        Me.mnuOpLike.CheckOnClick = True
        Me.mnuOpLike.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOpLike.Name = "mnuOpLike"
        Me.mnuOpLike.Size = New System.Drawing.Size(212, 22)
        Me.mnuOpLike.Text = "Teil des Feldes vergleichen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'mnuAllCells
        '
        Me.mnuAllCells.Checked = True
        Me.mnuAllCells.CheckOnClick = True
        Me.mnuAllCells.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAllCells.Name = "mnuAllCells"
        Me.mnuAllCells.Size = New System.Drawing.Size(212, 22)
        Me.mnuAllCells.Text = "Alle Felder"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Web Link"
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'errPro
        '
        Me.errPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errPro.ContainerControl = Me
        '
        'panMain
        '
        Me.panMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMain.BackColor = System.Drawing.Color.Transparent
        Me.panMain.Controls.Add(Me.tabMain)
        Me.panMain.Location = New System.Drawing.Point(11, 66)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(1026, 539)
        Me.panMain.TabIndex = 6
        '
        'tabMain
        '
        Me.tabMain.AllowDrop = True
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpLiegList)
        Me.tabMain.Controls.Add(Me.tpDesign)
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Location = New System.Drawing.Point(3, -17)
        Me.tabMain.Multiline = True
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1020, 553)
        Me.tabMain.TabIndex = 3
        '
        'tpLiegList
        '
        Me.tpLiegList.Controls.Add(Me.TabBucherPersonal)
        Me.tpLiegList.Location = New System.Drawing.Point(4, 22)
        Me.tpLiegList.Name = "tpLiegList"
        Me.tpLiegList.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLiegList.Size = New System.Drawing.Size(1012, 527)
        Me.tpLiegList.TabIndex = 0
        Me.tpLiegList.Text = "Liegenschaften"
        Me.tpLiegList.UseVisualStyleBackColor = True
        '
        'TabBucherPersonal
        '
        Me.TabBucherPersonal.Controls.Add(Me.tabBuch)
        Me.TabBucherPersonal.Controls.Add(Me.tabPersonal)
        Me.TabBucherPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabBucherPersonal.Location = New System.Drawing.Point(3, 3)
        Me.TabBucherPersonal.Name = "TabBucherPersonal"
        Me.TabBucherPersonal.SelectedIndex = 0
        Me.TabBucherPersonal.Size = New System.Drawing.Size(1006, 521)
        Me.TabBucherPersonal.TabIndex = 3
        '
        'tabBuch
        '
        Me.tabBuch.Controls.Add(Me.panKUInv)
        Me.tabBuch.Location = New System.Drawing.Point(4, 22)
        Me.tabBuch.Name = "tabBuch"
        Me.tabBuch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBuch.Size = New System.Drawing.Size(998, 495)
        Me.tabBuch.TabIndex = 0
        Me.tabBuch.Text = "Auflistung Bücher"
        Me.tabBuch.UseVisualStyleBackColor = True
        '
        'panKUInv
        '
        Me.panKUInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panKUInv.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.panKUInv.IsSplitterFixed = True
        Me.panKUInv.Location = New System.Drawing.Point(3, 3)
        Me.panKUInv.Name = "panKUInv"
        Me.panKUInv.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'panKUInv.Panel1
        '
        Me.panKUInv.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.panKUInv.Panel1.Controls.Add(Me.lnkDetails)
        Me.panKUInv.Panel1.Controls.Add(Me.lblFilter)
        Me.panKUInv.Panel1.Controls.Add(Me.dgInv)
        Me.panKUInv.Panel2Collapsed = True
        Me.panKUInv.Size = New System.Drawing.Size(992, 489)
        Me.panKUInv.SplitterDistance = 25
        Me.panKUInv.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.filterboxBuch)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFilterBis)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpFilterVon)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdReload)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkGeloeschte)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkRaumZuw)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkVerlieheneAnzeigen)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkAusgebbareBuecher)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdEditBibliothek)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(113, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(873, 99)
        Me.FlowLayoutPanel1.TabIndex = 24
        '
        'filterboxBuch
        '
        Me.filterboxBuch.Datagrid = Me.dgInv
        Me.filterboxBuch.ExcludeColumns = New String(-1) {}
        Me.filterboxBuch.FilterDelay = 250
        Me.filterboxBuch.FilterLabel = Me.lblFilter
        Me.filterboxBuch.FilterPrefix = Nothing
        Me.filterboxBuch.FilterPrefixOr = False
        Me.filterboxBuch.Location = New System.Drawing.Point(702, 3)
        Me.filterboxBuch.ManualFilter = Nothing
        Me.filterboxBuch.ManualFilterOr = False
        Me.filterboxBuch.MinimumSize = New System.Drawing.Size(0, 22)
        Me.filterboxBuch.Name = "filterboxBuch"
        Me.filterboxBuch.SetFiltertext = ""
        Me.filterboxBuch.Size = New System.Drawing.Size(168, 22)
        Me.filterboxBuch.TabIndex = 34
        '
        'dgInv
        '
        Me.dgInv.AllowUserToAddRows = False
        Me.dgInv.AllowUserToDeleteRows = False
        Me.dgInv.AllowUserToOrderColumns = True
        Me.dgInv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgInv.BackgroundColor = System.Drawing.Color.White
        Me.dgInv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgInv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgInv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgInv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelected, Me.colInventarnr, Me.colFreieNr, Me.colTitel, Me.colAutor1, Me.colAutor2, Me.colVerlag, Me.colStandort, Me.colRoom, Me.colVRaum, Me.colEntlehner, Me.colVerleihdatum, Me.colArt, Me.colBeschlagwortung, Me.colPreis, Me.colErscheinungsjahr, Me.colHerausgeber1, Me.colHerausgeber2, Me.colISBN, Me.colTyp, Me.colLieferfirma, Me.colKaufdatum, Me.colSatus, Me.colKategorie, Me.colAnkaufsdatum, Me.colBibliothek, Me.colGeloescht, Me.colSpan})
        Me.dgInv.ContextMenuStrip = Me.cmnuKU
        Me.dgInv.DefaultCellBehavior = ISH.ADGV.ADGVColumnHeaderCellBehavior.[Default]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle5.ForeColor = ISH.ISH_Theming.Theming.CurrentTheme.TextColor
        DataGridViewCellStyle5.SelectionBackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInv.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgInv.DefaultDateTimeGrouping = ISH.ADGV.ADGVFilterMenuDateTimeGrouping.Year
        Me.dgInv.EnableHeadersVisualStyles = False
        Me.dgInv.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgInv.GridColor = System.Drawing.Color.White
        Me.dgInv.Location = New System.Drawing.Point(0, 105)
        Me.dgInv.MultiSelect = False
        Me.dgInv.Name = "dgInv"
        Me.dgInv.ReadOnly = True
        Me.dgInv.RowHeadersVisible = False
        Me.dgInv.RowHeadersWidth = 25
        Me.dgInv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInv.Size = New System.Drawing.Size(992, 361)
        Me.dgInv.SortDescription = CType(resources.GetObject("dgInv.SortDescription"), System.Collections.Generic.Dictionary(Of String, String))
        Me.dgInv.TabIndex = 0
        '
        'colSelected
        '
        Me.colSelected.DataPropertyName = "SELECTED"
        Me.colSelected.HeaderText = ""
        Me.colSelected.MinimumWidth = 24
        Me.colSelected.Name = "colSelected"
        Me.colSelected.ReadOnly = True
        Me.colSelected.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colSelected.Width = 30
        '
        'colInventarnr
        '
        Me.colInventarnr.DataPropertyName = "InvNr"
        Me.colInventarnr.HeaderText = "InventarNr."
        Me.colInventarnr.MinimumWidth = 24
        Me.colInventarnr.Name = "colInventarnr"
        Me.colInventarnr.ReadOnly = True
        Me.colInventarnr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colInventarnr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colInventarnr.Width = 90
        '
        'colFreieNr
        '
        Me.colFreieNr.DataPropertyName = "freienr"
        Me.colFreieNr.HeaderText = "Freie Nr."
        Me.colFreieNr.MinimumWidth = 24
        Me.colFreieNr.Name = "colFreieNr"
        Me.colFreieNr.ReadOnly = True
        Me.colFreieNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colTitel
        '
        Me.colTitel.DataPropertyName = "Titel"
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.colTitel.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTitel.HeaderText = "Titel"
        Me.colTitel.MinimumWidth = 24
        Me.colTitel.Name = "colTitel"
        Me.colTitel.ReadOnly = True
        Me.colTitel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTitel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colTitel.Width = 330
        '
        'colAutor1
        '
        Me.colAutor1.DataPropertyName = "Autor1"
        Me.colAutor1.HeaderText = "Autor1"
        Me.colAutor1.MinimumWidth = 24
        Me.colAutor1.Name = "colAutor1"
        Me.colAutor1.ReadOnly = True
        Me.colAutor1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colAutor1.Width = 130
        '
        'colAutor2
        '
        Me.colAutor2.DataPropertyName = "Autor2"
        Me.colAutor2.HeaderText = "Autor2"
        Me.colAutor2.MinimumWidth = 24
        Me.colAutor2.Name = "colAutor2"
        Me.colAutor2.ReadOnly = True
        Me.colAutor2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colVerlag
        '
        Me.colVerlag.DataPropertyName = "Verlag"
        Me.colVerlag.HeaderText = "Verlag"
        Me.colVerlag.MinimumWidth = 24
        Me.colVerlag.Name = "colVerlag"
        Me.colVerlag.ReadOnly = True
        Me.colVerlag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colVerlag.Width = 150
        '
        'colStandort
        '
        Me.colStandort.DataPropertyName = "standortbez"
        Me.colStandort.HeaderText = "Standort"
        Me.colStandort.MinimumWidth = 24
        Me.colStandort.Name = "colStandort"
        Me.colStandort.ReadOnly = True
        Me.colStandort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colStandort.Width = 210
        '
        'colRoom
        '
        Me.colRoom.DataPropertyName = "raum_bez"
        Me.colRoom.HeaderText = "Raum"
        Me.colRoom.MinimumWidth = 24
        Me.colRoom.Name = "colRoom"
        Me.colRoom.ReadOnly = True
        Me.colRoom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colRoom.Width = 80
        '
        'colVRaum
        '
        Me.colVRaum.DataPropertyName = "orgraumbez"
        Me.colVRaum.HeaderText = "Virtueller Raum"
        Me.colVRaum.MinimumWidth = 24
        Me.colVRaum.Name = "colVRaum"
        Me.colVRaum.ReadOnly = True
        Me.colVRaum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colVRaum.Width = 210
        '
        'colEntlehner
        '
        Me.colEntlehner.DataPropertyName = "Entlehner"
        Me.colEntlehner.HeaderText = "Entlehner"
        Me.colEntlehner.MinimumWidth = 24
        Me.colEntlehner.Name = "colEntlehner"
        Me.colEntlehner.ReadOnly = True
        Me.colEntlehner.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colEntlehner.Visible = False
        '
        'colVerleihdatum
        '
        Me.colVerleihdatum.DataPropertyName = "Verleihdatum"
        Me.colVerleihdatum.HeaderText = "Verleihdatum"
        Me.colVerleihdatum.MinimumWidth = 24
        Me.colVerleihdatum.Name = "colVerleihdatum"
        Me.colVerleihdatum.ReadOnly = True
        Me.colVerleihdatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colArt
        '
        Me.colArt.DataPropertyName = "Bemerkung"
        Me.colArt.HeaderText = "Bemerkung"
        Me.colArt.MinimumWidth = 24
        Me.colArt.Name = "colArt"
        Me.colArt.ReadOnly = True
        Me.colArt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colArt.Width = 110
        '
        'colBeschlagwortung
        '
        Me.colBeschlagwortung.DataPropertyName = "Beschlagwortung"
        Me.colBeschlagwortung.HeaderText = "Beschlagwortung"
        Me.colBeschlagwortung.MinimumWidth = 24
        Me.colBeschlagwortung.Name = "colBeschlagwortung"
        Me.colBeschlagwortung.ReadOnly = True
        Me.colBeschlagwortung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colBeschlagwortung.Visible = False
        Me.colBeschlagwortung.Width = 110
        '
        'colPreis
        '
        Me.colPreis.DataPropertyName = "Preis"
        DataGridViewCellStyle7.Format = "N2"
        Me.colPreis.DefaultCellStyle = DataGridViewCellStyle7
        Me.colPreis.HeaderText = "Preis"
        Me.colPreis.MinimumWidth = 24
        Me.colPreis.Name = "colPreis"
        Me.colPreis.ReadOnly = True
        Me.colPreis.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colPreis.Visible = False
        '
        'colErscheinungsjahr
        '
        Me.colErscheinungsjahr.DataPropertyName = "Erscheinungsjahr"
        Me.colErscheinungsjahr.HeaderText = "Erscheinungsjahr"
        Me.colErscheinungsjahr.MinimumWidth = 24
        Me.colErscheinungsjahr.Name = "colErscheinungsjahr"
        Me.colErscheinungsjahr.ReadOnly = True
        Me.colErscheinungsjahr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colErscheinungsjahr.Visible = False
        Me.colErscheinungsjahr.Width = 115
        '
        'colHerausgeber1
        '
        Me.colHerausgeber1.DataPropertyName = "Herausgeber1"
        Me.colHerausgeber1.HeaderText = "Herausgeber1"
        Me.colHerausgeber1.MinimumWidth = 24
        Me.colHerausgeber1.Name = "colHerausgeber1"
        Me.colHerausgeber1.ReadOnly = True
        Me.colHerausgeber1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colHerausgeber1.Visible = False
        '
        'colHerausgeber2
        '
        Me.colHerausgeber2.DataPropertyName = "Herausgeber2"
        Me.colHerausgeber2.HeaderText = "Herausgeber2"
        Me.colHerausgeber2.MinimumWidth = 24
        Me.colHerausgeber2.Name = "colHerausgeber2"
        Me.colHerausgeber2.ReadOnly = True
        Me.colHerausgeber2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colHerausgeber2.Visible = False
        '
        'colISBN
        '
        Me.colISBN.DataPropertyName = "ISBN"
        Me.colISBN.HeaderText = "ISBN"
        Me.colISBN.MinimumWidth = 24
        Me.colISBN.Name = "colISBN"
        Me.colISBN.ReadOnly = True
        Me.colISBN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colISBN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colISBN.Visible = False
        Me.colISBN.Width = 90
        '
        'colTyp
        '
        Me.colTyp.DataPropertyName = "Typ"
        Me.colTyp.HeaderText = "Typ"
        Me.colTyp.MinimumWidth = 24
        Me.colTyp.Name = "colTyp"
        Me.colTyp.ReadOnly = True
        Me.colTyp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colTyp.Visible = False
        Me.colTyp.Width = 50
        '
        'colLieferfirma
        '
        Me.colLieferfirma.DataPropertyName = "Lieferfirma"
        Me.colLieferfirma.HeaderText = "Lieferfirma"
        Me.colLieferfirma.MinimumWidth = 24
        Me.colLieferfirma.Name = "colLieferfirma"
        Me.colLieferfirma.ReadOnly = True
        Me.colLieferfirma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colLieferfirma.Visible = False
        Me.colLieferfirma.Width = 70
        '
        'colKaufdatum
        '
        Me.colKaufdatum.DataPropertyName = "Kaufdatum"
        Me.colKaufdatum.HeaderText = "Kaufdatum"
        Me.colKaufdatum.MinimumWidth = 24
        Me.colKaufdatum.Name = "colKaufdatum"
        Me.colKaufdatum.ReadOnly = True
        Me.colKaufdatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colKaufdatum.Visible = False
        Me.colKaufdatum.Width = 85
        '
        'colSatus
        '
        Me.colSatus.DataPropertyName = "Status"
        Me.colSatus.HeaderText = "Satus"
        Me.colSatus.MinimumWidth = 24
        Me.colSatus.Name = "colSatus"
        Me.colSatus.ReadOnly = True
        Me.colSatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colSatus.Visible = False
        Me.colSatus.Width = 70
        '
        'colKategorie
        '
        Me.colKategorie.DataPropertyName = "Kategorie"
        Me.colKategorie.HeaderText = "Kategorie"
        Me.colKategorie.MinimumWidth = 24
        Me.colKategorie.Name = "colKategorie"
        Me.colKategorie.ReadOnly = True
        Me.colKategorie.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colKategorie.Visible = False
        Me.colKategorie.Width = 120
        '
        'colAnkaufsdatum
        '
        Me.colAnkaufsdatum.DataPropertyName = "Ankaufsdatum"
        Me.colAnkaufsdatum.HeaderText = "Ankaufsdatum"
        Me.colAnkaufsdatum.MinimumWidth = 24
        Me.colAnkaufsdatum.Name = "colAnkaufsdatum"
        Me.colAnkaufsdatum.ReadOnly = True
        Me.colAnkaufsdatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colBibliothek
        '
        Me.colBibliothek.DataPropertyName = "BibName"
        Me.colBibliothek.HeaderText = "Bibliothek"
        Me.colBibliothek.MinimumWidth = 24
        Me.colBibliothek.Name = "colBibliothek"
        Me.colBibliothek.ReadOnly = True
        Me.colBibliothek.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colGeloescht
        '
        Me.colGeloescht.DataPropertyName = "del"
        Me.colGeloescht.HeaderText = "Gelöscht"
        Me.colGeloescht.MinimumWidth = 24
        Me.colGeloescht.Name = "colGeloescht"
        Me.colGeloescht.ReadOnly = True
        Me.colGeloescht.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colGeloescht.Width = 80
        '
        'colSpan
        '
        Me.colSpan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSpan.HeaderText = ""
        Me.colSpan.MinimumWidth = 24
        Me.colSpan.Name = "colSpan"
        Me.colSpan.ReadOnly = True
        Me.colSpan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cmnuKU
        '
        Me.cmnuKU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuDelete, Me.KopierenToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuSelectAll, Me.mnuDeselectAll, Me.mnuInvert, Me.ToolStripSeparator3, Me.mnuFirstLine, Me.mnuLastLine, Me.mnuUncutLines})
        Me.cmnuKU.Name = "cmnuKU"
        Me.cmnuKU.Size = New System.Drawing.Size(199, 214)
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(198, 22)
        Me.mnuNew.Text = "Neu..."
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = CType(resources.GetObject("mnuDelete.Image"), System.Drawing.Image)
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(198, 22)
        Me.mnuDelete.Text = "Löschen"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Image = CType(resources.GetObject("KopierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(198, 22)
        Me.mnuSelectAll.Text = "Alle wählen"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Name = "mnuDeselectAll"
        Me.mnuDeselectAll.Size = New System.Drawing.Size(198, 22)
        Me.mnuDeselectAll.Text = "Keine wählen"
        '
        'mnuInvert
        '
        Me.mnuInvert.Name = "mnuInvert"
        Me.mnuInvert.Size = New System.Drawing.Size(198, 22)
        Me.mnuInvert.Text = "Auswahl umkehren"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        '
        'mnuFirstLine
        '
        Me.mnuFirstLine.Name = "mnuFirstLine"
        Me.mnuFirstLine.Size = New System.Drawing.Size(198, 22)
        Me.mnuFirstLine.Text = "Erste Zeile"
        '
        'mnuLastLine
        '
        Me.mnuLastLine.Name = "mnuLastLine"
        Me.mnuLastLine.Size = New System.Drawing.Size(198, 22)
        Me.mnuLastLine.Text = "Letzte Zeile"
        '
        'mnuUncutLines
        '
        Me.mnuUncutLines.Name = "mnuUncutLines"
        Me.mnuUncutLines.Size = New System.Drawing.Size(198, 22)
        Me.mnuUncutLines.Text = "Zeilensperren aufheben"
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilter.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFilter.Location = New System.Drawing.Point(6, 4)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(135, 15)
        Me.lblFilter.TabIndex = 17
        Me.lblFilter.Text = "keine Daten gefunden!"
        '
        'dtpFilterBis
        '
        Me.dtpFilterBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFilterBis.Location = New System.Drawing.Point(598, 3)
        Me.dtpFilterBis.Name = "dtpFilterBis"
        Me.dtpFilterBis.Size = New System.Drawing.Size(98, 20)
        Me.dtpFilterBis.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(572, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "bis"
        '
        'dtpFilterVon
        '
        Me.dtpFilterVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFilterVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFilterVon.Location = New System.Drawing.Point(470, 3)
        Me.dtpFilterVon.Name = "dtpFilterVon"
        Me.dtpFilterVon.Size = New System.Drawing.Size(96, 20)
        Me.dtpFilterVon.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(439, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "von"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel3.Controls.Add(Me.cmbFilter)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(181, 0)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(255, 33)
        Me.FlowLayoutPanel3.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Filter Datum"
        '
        'cmbFilter
        '
        Me.cmbFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter.FormattingEnabled = True
        Me.cmbFilter.Location = New System.Drawing.Point(72, 3)
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(171, 21)
        Me.cmbFilter.TabIndex = 22
        '
        'cmdReload
        '
        Me.cmdReload.Image = CType(resources.GetObject("cmdReload.Image"), System.Drawing.Image)
        Me.cmdReload.Location = New System.Drawing.Point(142, 3)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.Size = New System.Drawing.Size(36, 23)
        Me.cmdReload.TabIndex = 36
        Me.cmdReload.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel4.Controls.Add(Me.cmbFilterTyp)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(552, 33)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(321, 25)
        Me.FlowLayoutPanel4.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Filter Typ"
        '
        'cmbFilterTyp
        '
        Me.cmbFilterTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterTyp.FormattingEnabled = True
        Me.cmbFilterTyp.Location = New System.Drawing.Point(59, 3)
        Me.cmbFilterTyp.Name = "cmbFilterTyp"
        Me.cmbFilterTyp.Size = New System.Drawing.Size(232, 21)
        Me.cmbFilterTyp.TabIndex = 31
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmbFilterKategorie)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(216, 33)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(336, 25)
        Me.FlowLayoutPanel2.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 8)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Filter Kategorie"
        '
        'cmbFilterKategorie
        '
        Me.cmbFilterKategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterKategorie.FormattingEnabled = True
        Me.cmbFilterKategorie.Location = New System.Drawing.Point(86, 3)
        Me.cmbFilterKategorie.Name = "cmbFilterKategorie"
        Me.cmbFilterKategorie.Size = New System.Drawing.Size(232, 21)
        Me.cmbFilterKategorie.TabIndex = 31
        '
        'chkGeloeschte
        '
        Me.chkGeloeschte.AutoSize = True
        Me.chkGeloeschte.Location = New System.Drawing.Point(56, 39)
        Me.chkGeloeschte.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.chkGeloeschte.Name = "chkGeloeschte"
        Me.chkGeloeschte.Size = New System.Drawing.Size(157, 17)
        Me.chkGeloeschte.TabIndex = 27
        Me.chkGeloeschte.Text = "Gelöschte Bücher anzeigen"
        Me.chkGeloeschte.UseVisualStyleBackColor = True
        '
        'chkRaumZuw
        '
        Me.chkRaumZuw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRaumZuw.AutoSize = True
        Me.chkRaumZuw.Location = New System.Drawing.Point(636, 64)
        Me.chkRaumZuw.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRaumZuw.Name = "chkRaumZuw"
        Me.chkRaumZuw.Size = New System.Drawing.Size(234, 17)
        Me.chkRaumZuw.TabIndex = 21
        Me.chkRaumZuw.Text = "Nur Bücher ohne Raumzuweisung anzeigen"
        Me.chkRaumZuw.UseVisualStyleBackColor = True
        '
        'chkVerlieheneAnzeigen
        '
        Me.chkVerlieheneAnzeigen.AutoSize = True
        Me.chkVerlieheneAnzeigen.Location = New System.Drawing.Point(451, 64)
        Me.chkVerlieheneAnzeigen.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkVerlieheneAnzeigen.Name = "chkVerlieheneAnzeigen"
        Me.chkVerlieheneAnzeigen.Size = New System.Drawing.Size(179, 17)
        Me.chkVerlieheneAnzeigen.TabIndex = 28
        Me.chkVerlieheneAnzeigen.Text = "Nur Verliehene Bücher anzeigen"
        Me.chkVerlieheneAnzeigen.UseVisualStyleBackColor = True
        '
        'chkAusgebbareBuecher
        '
        Me.chkAusgebbareBuecher.AutoSize = True
        Me.chkAusgebbareBuecher.Location = New System.Drawing.Point(325, 64)
        Me.chkAusgebbareBuecher.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkAusgebbareBuecher.Name = "chkAusgebbareBuecher"
        Me.chkAusgebbareBuecher.Size = New System.Drawing.Size(120, 17)
        Me.chkAusgebbareBuecher.TabIndex = 35
        Me.chkAusgebbareBuecher.Text = "Ausgebbare Bücher"
        Me.chkAusgebbareBuecher.UseVisualStyleBackColor = True
        '
        'cmdEditBibliothek
        '
        Me.cmdEditBibliothek.Location = New System.Drawing.Point(185, 62)
        Me.cmdEditBibliothek.Name = "cmdEditBibliothek"
        Me.cmdEditBibliothek.Size = New System.Drawing.Size(134, 23)
        Me.cmdEditBibliothek.TabIndex = 37
        Me.cmdEditBibliothek.Text = "Bibliothek bearbeiten"
        Me.cmdEditBibliothek.UseVisualStyleBackColor = True
        '
        'lnkDetails
        '
        Me.lnkDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDetails.AutoSize = True
        Me.lnkDetails.Location = New System.Drawing.Point(7, 471)
        Me.lnkDetails.Name = "lnkDetails"
        Me.lnkDetails.Size = New System.Drawing.Size(103, 13)
        Me.lnkDetails.TabIndex = 20
        Me.lnkDetails.TabStop = True
        Me.lnkDetails.Text = "Details einblenden..."
        '
        'tabPersonal
        '
        Me.tabPersonal.Controls.Add(Me.SplitContainer1)
        Me.tabPersonal.Location = New System.Drawing.Point(4, 22)
        Me.tabPersonal.Name = "tabPersonal"
        Me.tabPersonal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPersonal.Size = New System.Drawing.Size(998, 495)
        Me.tabPersonal.TabIndex = 1
        Me.tabPersonal.Text = "Auflistung Personal"
        Me.tabPersonal.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 489)
        Me.SplitContainer1.SplitterDistance = 244
        Me.SplitContainer1.TabIndex = 34
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgPersonal, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(992, 244)
        Me.TableLayoutPanel2.TabIndex = 34
        '
        'FlowLayoutPanel5
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel5, 2)
        Me.FlowLayoutPanel5.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel5.Controls.Add(Me.lbAnzahl)
        Me.FlowLayoutPanel5.Controls.Add(Me.cmdReload2)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(986, 29)
        Me.FlowLayoutPanel5.TabIndex = 34
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Datagrid = Me.dgPersonal
        Me.DataGridFilterBox1.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox1.FilterDelay = 250
        Me.DataGridFilterBox1.FilterLabel = Me.lbAnzahl
        Me.DataGridFilterBox1.FilterPrefix = Nothing
        Me.DataGridFilterBox1.FilterPrefixOr = False
        Me.DataGridFilterBox1.Location = New System.Drawing.Point(818, 0)
        Me.DataGridFilterBox1.ManualFilter = Nothing
        Me.DataGridFilterBox1.ManualFilterOr = False
        Me.DataGridFilterBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridFilterBox1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.SetFiltertext = ""
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(168, 22)
        Me.DataGridFilterBox1.TabIndex = 2
        '
        'dgPersonal
        '
        Me.dgPersonal.AllowUserToAddRows = False
        Me.dgPersonal.AllowUserToDeleteRows = False
        Me.dgPersonal.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgPersonal.BackgroundColor = System.Drawing.Color.White
        Me.dgPersonal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPersonal.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgPersonal.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgPersonal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel2.SetColumnSpan(Me.dgPersonal, 2)
        Me.dgPersonal.ContextMenuStrip = Me.cmsReportPers
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle1.ForeColor = ISH.ISH_Theming.Theming.CurrentTheme.TextColor
        DataGridViewCellStyle1.SelectionBackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPersonal.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPersonal.EnableHeadersVisualStyles = False
        Me.dgPersonal.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgPersonal.GridColor = System.Drawing.Color.White
        Me.dgPersonal.Location = New System.Drawing.Point(0, 35)
        Me.dgPersonal.Margin = New System.Windows.Forms.Padding(0)
        Me.dgPersonal.MultiSelect = False
        Me.dgPersonal.Name = "dgPersonal"
        Me.dgPersonal.RowHeadersVisible = False
        Me.dgPersonal.RowHeadersWidth = 25
        Me.dgPersonal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPersonal.ShowEditingIcon = False
        Me.dgPersonal.Size = New System.Drawing.Size(992, 209)
        Me.dgPersonal.TabIndex = 33
        '
        'cmsReportPers
        '
        Me.cmsReportPers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuReportAusgabePerson})
        Me.cmsReportPers.Name = "cmsReportPers"
        Me.cmsReportPers.Size = New System.Drawing.Size(306, 26)
        '
        'cmnuReportAusgabePerson
        '
        Me.cmnuReportAusgabePerson.Image = CType(resources.GetObject("cmnuReportAusgabePerson.Image"), System.Drawing.Image)
        Me.cmnuReportAusgabePerson.Name = "cmnuReportAusgabePerson"
        Me.cmnuReportAusgabePerson.Size = New System.Drawing.Size(305, 22)
        Me.cmnuReportAusgabePerson.Text = "Welche Bücher hat der Benutzer ausgeborgt"
        '
        'lbAnzahl
        '
        Me.lbAnzahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAnzahl.AutoSize = True
        Me.lbAnzahl.Location = New System.Drawing.Point(699, 5)
        Me.lbAnzahl.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbAnzahl.Name = "lbAnzahl"
        Me.lbAnzahl.Size = New System.Drawing.Size(116, 13)
        Me.lbAnzahl.TabIndex = 3
        Me.lbAnzahl.Text = "keine Daten gefunden!"
        '
        'cmdReload2
        '
        Me.cmdReload2.Image = CType(resources.GetObject("cmdReload2.Image"), System.Drawing.Image)
        Me.cmdReload2.Location = New System.Drawing.Point(657, 3)
        Me.cmdReload2.Name = "cmdReload2"
        Me.cmdReload2.Size = New System.Drawing.Size(36, 23)
        Me.cmdReload2.TabIndex = 37
        Me.cmdReload2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 672.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgBuecherauflistung, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdPersRuckgabe, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(992, 241)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(986, 3)
        Me.Panel1.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 27)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Ausgeborgte Bücher"
        '
        'dgBuecherauflistung
        '
        Me.dgBuecherauflistung.AllowUserToAddRows = False
        Me.dgBuecherauflistung.AllowUserToDeleteRows = False
        Me.dgBuecherauflistung.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgBuecherauflistung.BackgroundColor = System.Drawing.Color.White
        Me.dgBuecherauflistung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgBuecherauflistung.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgBuecherauflistung.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgBuecherauflistung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgBuecherauflistung, 3)
        Me.dgBuecherauflistung.ContextMenuStrip = Me.cmsReportAusgabebestaetigung
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle2.ForeColor = ISH.ISH_Theming.Theming.CurrentTheme.TextColor
        DataGridViewCellStyle2.SelectionBackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgBuecherauflistung.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgBuecherauflistung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgBuecherauflistung.EnableHeadersVisualStyles = False
        Me.dgBuecherauflistung.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgBuecherauflistung.GridColor = System.Drawing.Color.White
        Me.dgBuecherauflistung.Location = New System.Drawing.Point(0, 50)
        Me.dgBuecherauflistung.Margin = New System.Windows.Forms.Padding(0)
        Me.dgBuecherauflistung.MultiSelect = False
        Me.dgBuecherauflistung.Name = "dgBuecherauflistung"
        Me.dgBuecherauflistung.RowHeadersVisible = False
        Me.dgBuecherauflistung.RowHeadersWidth = 25
        Me.dgBuecherauflistung.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBuecherauflistung.ShowEditingIcon = False
        Me.dgBuecherauflistung.Size = New System.Drawing.Size(992, 191)
        Me.dgBuecherauflistung.TabIndex = 34
        '
        'cmsReportAusgabebestaetigung
        '
        Me.cmsReportAusgabebestaetigung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAlle, Me.cmnuKeine, Me.ToolStripSeparator4, Me.AusgabebestätigungenAusdruckenToolStripMenuItem})
        Me.cmsReportAusgabebestaetigung.Name = "cmsReportAusgabebestaetigung"
        Me.cmsReportAusgabebestaetigung.Size = New System.Drawing.Size(261, 76)
        '
        'cmnuAlle
        '
        Me.cmnuAlle.Name = "cmnuAlle"
        Me.cmnuAlle.Size = New System.Drawing.Size(260, 22)
        Me.cmnuAlle.Text = "Alle auswählen"
        '
        'cmnuKeine
        '
        Me.cmnuKeine.Name = "cmnuKeine"
        Me.cmnuKeine.Size = New System.Drawing.Size(260, 22)
        Me.cmnuKeine.Text = "Keine auswählen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(257, 6)
        '
        'AusgabebestätigungenAusdruckenToolStripMenuItem
        '
        Me.AusgabebestätigungenAusdruckenToolStripMenuItem.Image = CType(resources.GetObject("AusgabebestätigungenAusdruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AusgabebestätigungenAusdruckenToolStripMenuItem.Name = "AusgabebestätigungenAusdruckenToolStripMenuItem"
        Me.AusgabebestätigungenAusdruckenToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AusgabebestätigungenAusdruckenToolStripMenuItem.Text = "Ausgabebestätigungen ausdrucken"
        '
        'cmdPersRuckgabe
        '
        Me.cmdPersRuckgabe.Image = CType(resources.GetObject("cmdPersRuckgabe.Image"), System.Drawing.Image)
        Me.cmdPersRuckgabe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPersRuckgabe.Location = New System.Drawing.Point(323, 23)
        Me.cmdPersRuckgabe.Name = "cmdPersRuckgabe"
        Me.cmdPersRuckgabe.Size = New System.Drawing.Size(102, 24)
        Me.cmdPersRuckgabe.TabIndex = 38
        Me.cmdPersRuckgabe.Text = "Rückgabe der Bücher zur Person"
        Me.cmdPersRuckgabe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPersRuckgabe.UseVisualStyleBackColor = True
        Me.cmdPersRuckgabe.Visible = False
        '
        'tpDesign
        '
        Me.tpDesign.Controls.Add(Me.lblNoRights)
        Me.tpDesign.Controls.Add(Me.panNoDataSource)
        Me.tpDesign.Location = New System.Drawing.Point(4, 22)
        Me.tpDesign.Name = "tpDesign"
        Me.tpDesign.Size = New System.Drawing.Size(1012, 527)
        Me.tpDesign.TabIndex = 3
        Me.tpDesign.Text = "Design"
        Me.tpDesign.UseVisualStyleBackColor = True
        '
        'lblNoRights
        '
        Me.lblNoRights.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoRights.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNoRights.Location = New System.Drawing.Point(83, 187)
        Me.lblNoRights.Name = "lblNoRights"
        Me.lblNoRights.Size = New System.Drawing.Size(557, 46)
        Me.lblNoRights.TabIndex = 1
        Me.lblNoRights.Text = "Sie haben leider nicht die nötigen Rechte zum ausführen dieser Erweiterung!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblNoRights.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panNoDataSource
        '
        Me.panNoDataSource.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panNoDataSource.Controls.Add(Me.Label38)
        Me.panNoDataSource.Location = New System.Drawing.Point(18, 15)
        Me.panNoDataSource.Name = "panNoDataSource"
        Me.panNoDataSource.Size = New System.Drawing.Size(576, 56)
        Me.panNoDataSource.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Firebrick
        Me.Label38.Location = New System.Drawing.Point(10, 5)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(557, 46)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "In dem aktivem Projekt konnte leider keine entsprechende " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenquelle gefunden" &
    " werden! "
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1012, 527)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Personenzuweisung"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'panTop
        '
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(1040, 60)
        Me.panTop.TabIndex = 7
        '
        'BUMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panTop)
        Me.Controls.Add(Me.panMain)
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "BUMain"
        Me.Size = New System.Drawing.Size(1040, 625)
        Me.cmnuFilter.ResumeLayout(False)
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMain.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tpLiegList.ResumeLayout(False)
        Me.TabBucherPersonal.ResumeLayout(False)
        Me.tabBuch.ResumeLayout(False)
        Me.panKUInv.Panel1.ResumeLayout(False)
        Me.panKUInv.Panel1.PerformLayout()
        CType(Me.panKUInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panKUInv.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuKU.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.tabPersonal.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        CType(Me.dgPersonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsReportPers.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgBuecherauflistung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsReportAusgabebestaetigung.ResumeLayout(False)
        Me.tpDesign.ResumeLayout(False)
        Me.panNoDataSource.ResumeLayout(False)
        Me.panNoDataSource.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
