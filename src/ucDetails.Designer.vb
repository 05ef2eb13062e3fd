Partial Class ucDetails
    Inherits System.Windows.Forms.UserControl

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDetails))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpOverview = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdReportBuch = New System.Windows.Forms.Button()
        Me.cmdAddDokumente = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbFreieNr = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkGeloescht = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBuchNr = New System.Windows.Forms.TextBox()
        Me.txtAutor2 = New System.Windows.Forms.TextBox()
        Me.txtTitel = New System.Windows.Forms.TextBox()
        Me.txtInventarNr = New System.Windows.Forms.TextBox()
        Me.txtAutor1 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdSetRoom = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtVirtuellerRaum = New System.Windows.Forms.TextBox()
        Me.txtRaumId = New System.Windows.Forms.TextBox()
        Me.cmbStandort = New System.Windows.Forms.ComboBox()
        Me.cmdDeleteRoom = New System.Windows.Forms.Button()
        Me.cmdRoomSelect = New System.Windows.Forms.Button()
        Me.GrpVerleihen = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpVerleih = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdVerleihen = New System.Windows.Forms.Button()
        Me.txtEntlehner = New System.Windows.Forms.TextBox()
        Me.dtpVorausRueckgabe = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmdRueckgabe = New System.Windows.Forms.Button()
        Me.dtpTatRueckgabe = New System.Windows.Forms.DateTimePicker()
        Me.cmdVerleihenSave = New System.Windows.Forms.Button()
        Me.cmdRueckgabeSave = New System.Windows.Forms.Button()
        Me.tpDetails2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbBibliothek = New System.Windows.Forms.ComboBox()
        Me.cmdSave1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtAnkaufsDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtVerlag = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtHerausgeber1 = New System.Windows.Forms.TextBox()
        Me.txtBeschlagwortung = New System.Windows.Forms.TextBox()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.txtHerausgeber2 = New System.Windows.Forms.TextBox()
        Me.txtAuflage = New System.Windows.Forms.TextBox()
        Me.txtISBN = New System.Windows.Forms.TextBox()
        Me.txtErscheinungsjahr = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbOnlineAusgabe = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmbKategorie = New System.Windows.Forms.ComboBox()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tpImage = New System.Windows.Forms.TabPage()
        Me.prgDoc = New System.Windows.Forms.ProgressBar()
        Me.lnkOpenImage = New System.Windows.Forms.LinkLabel()
        Me.cmdNewImage = New System.Windows.Forms.Button()
        Me.cmdDeleteImage = New System.Windows.Forms.Button()
        Me.lblNoImFound = New System.Windows.Forms.Label()
        Me.imgPreview = New System.Windows.Forms.PictureBox()
        Me.tabAusRueck = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbAnzahlFreieBuecher = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdBuchRueckgabe = New System.Windows.Forms.Button()
        Me.cmdBuchAusgabe = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabellenLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.dgAusgegeben = New ISH.ISH_DataGridView()
        Me.dgHistorie = New ISH.ISH_DataGridView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbAnzahlVerschenkterBuecher = New System.Windows.Forms.Label()
        Me.tbVerrechnungsdaten = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdSearchKostenstelle = New System.Windows.Forms.Button()
        Me.cmbKostenstellen = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.tbAnzahlNeuAnlage = New System.Windows.Forms.NumericUpDown()
        Me.tbAnzahl = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbAnzahlBelegexemplar = New System.Windows.Forms.TextBox()
        Me.lbGesAnzahl = New System.Windows.Forms.Label()
        Me.cmdBuyBuch = New System.Windows.Forms.Button()
        Me.CmdBuchAufteilung = New System.Windows.Forms.Button()
        Me.chkBelegexemplar = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lieferfirma = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPreis = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.errPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tpOverview.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GrpVerleihen.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpDetails2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpImage.SuspendLayout()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAusRueck.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabellenLayout.SuspendLayout()
        CType(Me.dgAusgegeben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgHistorie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbVerrechnungsdaten.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.tbAnzahlNeuAnlage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpOverview)
        Me.tabMain.Controls.Add(Me.tpDetails2)
        Me.tabMain.Controls.Add(Me.tpImage)
        Me.tabMain.Controls.Add(Me.tabAusRueck)
        Me.tabMain.Controls.Add(Me.tbVerrechnungsdaten)
        Me.tabMain.Location = New System.Drawing.Point(1, 1)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(897, 399)
        Me.tabMain.TabIndex = 0
        '
        'tpOverview
        '
        Me.tpOverview.Controls.Add(Me.FlowLayoutPanel1)
        Me.tpOverview.Controls.Add(Me.GroupBox1)
        Me.tpOverview.Controls.Add(Me.GroupBox3)
        Me.tpOverview.Controls.Add(Me.GrpVerleihen)
        Me.tpOverview.Location = New System.Drawing.Point(4, 22)
        Me.tpOverview.Name = "tpOverview"
        Me.tpOverview.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOverview.Size = New System.Drawing.Size(889, 373)
        Me.tpOverview.TabIndex = 0
        Me.tpOverview.Text = "Übersicht"
        Me.tpOverview.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdReportBuch)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddDokumente)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(360, 337)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(439, 31)
        Me.FlowLayoutPanel1.TabIndex = 45
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(348, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(254, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdSave.Size = New System.Drawing.Size(88, 24)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdReportBuch
        '
        Me.cmdReportBuch.Image = CType(resources.GetObject("cmdReportBuch.Image"), System.Drawing.Image)
        Me.cmdReportBuch.Location = New System.Drawing.Point(212, 3)
        Me.cmdReportBuch.Name = "cmdReportBuch"
        Me.cmdReportBuch.Size = New System.Drawing.Size(36, 23)
        Me.cmdReportBuch.TabIndex = 2
        Me.cmdReportBuch.UseVisualStyleBackColor = True
        '
        'cmdAddDokumente
        '
        Me.cmdAddDokumente.Image = CType(resources.GetObject("cmdAddDokumente.Image"), System.Drawing.Image)
        Me.cmdAddDokumente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddDokumente.Location = New System.Drawing.Point(39, 3)
        Me.cmdAddDokumente.Name = "cmdAddDokumente"
        Me.cmdAddDokumente.Size = New System.Drawing.Size(167, 23)
        Me.cmdAddDokumente.TabIndex = 3
        Me.cmdAddDokumente.Text = "Dokumente hinzufügen"
        Me.cmdAddDokumente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdAddDokumente, "Dokumente hinzufügen")
        Me.cmdAddDokumente.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbFreieNr)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.chkGeloescht)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtBuchNr)
        Me.GroupBox1.Controls.Add(Me.txtAutor2)
        Me.GroupBox1.Controls.Add(Me.txtTitel)
        Me.GroupBox1.Controls.Add(Me.txtInventarNr)
        Me.GroupBox1.Controls.Add(Me.txtAutor1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(801, 137)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allgmeine Daten"
        '
        'tbFreieNr
        '
        Me.tbFreieNr.Location = New System.Drawing.Point(410, 18)
        Me.tbFreieNr.MaxLength = 250
        Me.tbFreieNr.Name = "tbFreieNr"
        Me.tbFreieNr.Size = New System.Drawing.Size(100, 20)
        Me.tbFreieNr.TabIndex = 1
        Me.tbFreieNr.Tag = "FreieNr"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(357, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "Freie Nr."
        '
        'chkGeloescht
        '
        Me.chkGeloescht.AutoSize = True
        Me.chkGeloescht.Enabled = False
        Me.chkGeloescht.Location = New System.Drawing.Point(629, 20)
        Me.chkGeloescht.Name = "chkGeloescht"
        Me.chkGeloescht.Size = New System.Drawing.Size(68, 17)
        Me.chkGeloescht.TabIndex = 22
        Me.chkGeloescht.Tag = "del"
        Me.chkGeloescht.Text = "Gelöscht"
        Me.chkGeloescht.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Autor 2:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Titel:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(225, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "BuchNr.:"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Autor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "InventarNr.:"
        '
        'txtBuchNr
        '
        Me.txtBuchNr.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.InfoColor
        Me.txtBuchNr.Location = New System.Drawing.Point(279, 18)
        Me.txtBuchNr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBuchNr.MaxLength = 10
        Me.txtBuchNr.Name = "txtBuchNr"
        Me.txtBuchNr.ReadOnly = True
        Me.txtBuchNr.Size = New System.Drawing.Size(52, 20)
        Me.txtBuchNr.TabIndex = 1
        Me.txtBuchNr.Tag = "Nr"
        Me.txtBuchNr.Visible = False
        '
        'txtAutor2
        '
        Me.txtAutor2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAutor2.Location = New System.Drawing.Point(71, 110)
        Me.txtAutor2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAutor2.MaxLength = 150
        Me.txtAutor2.Name = "txtAutor2"
        Me.txtAutor2.Size = New System.Drawing.Size(722, 20)
        Me.txtAutor2.TabIndex = 4
        Me.txtAutor2.Tag = "Autor2"
        '
        'txtTitel
        '
        Me.txtTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitel.Location = New System.Drawing.Point(71, 42)
        Me.txtTitel.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTitel.MaxLength = 250
        Me.txtTitel.Multiline = True
        Me.txtTitel.Name = "txtTitel"
        Me.txtTitel.Size = New System.Drawing.Size(722, 40)
        Me.txtTitel.TabIndex = 2
        Me.txtTitel.Tag = "Titel"
        '
        'txtInventarNr
        '
        Me.txtInventarNr.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.InfoColor
        Me.txtInventarNr.Location = New System.Drawing.Point(71, 18)
        Me.txtInventarNr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtInventarNr.MaxLength = 30
        Me.txtInventarNr.Name = "txtInventarNr"
        Me.txtInventarNr.ReadOnly = True
        Me.txtInventarNr.Size = New System.Drawing.Size(120, 20)
        Me.txtInventarNr.TabIndex = 0
        Me.txtInventarNr.Tag = "InvNr"
        '
        'txtAutor1
        '
        Me.txtAutor1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAutor1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAutor1.Location = New System.Drawing.Point(71, 86)
        Me.txtAutor1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAutor1.MaxLength = 150
        Me.txtAutor1.Name = "txtAutor1"
        Me.txtAutor1.Size = New System.Drawing.Size(722, 20)
        Me.txtAutor1.TabIndex = 3
        Me.txtAutor1.Tag = "Autor1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.cmdSetRoom)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.txtVirtuellerRaum)
        Me.GroupBox3.Controls.Add(Me.txtRaumId)
        Me.GroupBox3.Controls.Add(Me.cmbStandort)
        Me.GroupBox3.Controls.Add(Me.cmdDeleteRoom)
        Me.GroupBox3.Controls.Add(Me.cmdRoomSelect)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 148)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(794, 72)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Raumdaten"
        '
        'cmdSetRoom
        '
        Me.cmdSetRoom.Enabled = False
        Me.cmdSetRoom.Location = New System.Drawing.Point(590, 43)
        Me.cmdSetRoom.Name = "cmdSetRoom"
        Me.cmdSetRoom.Size = New System.Drawing.Size(198, 23)
        Me.cmdSetRoom.TabIndex = 3
        Me.cmdSetRoom.Text = "Ausgewählten Raum zuweisen"
        Me.cmdSetRoom.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Standort:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "V-Raum:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(424, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(54, 13)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "Abteilung:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(298, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Raum:"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Location = New System.Drawing.Point(493, 17)
        Me.TextBox3.MaxLength = 250
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(295, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.Tag = "Abteilung"
        '
        'txtVirtuellerRaum
        '
        Me.txtVirtuellerRaum.BackColor = System.Drawing.SystemColors.Window
        Me.txtVirtuellerRaum.Location = New System.Drawing.Point(57, 45)
        Me.txtVirtuellerRaum.MaxLength = 250
        Me.txtVirtuellerRaum.Name = "txtVirtuellerRaum"
        Me.txtVirtuellerRaum.Size = New System.Drawing.Size(229, 20)
        Me.txtVirtuellerRaum.TabIndex = 1
        Me.txtVirtuellerRaum.Tag = "OrgRaumBez"
        '
        'txtRaumId
        '
        Me.txtRaumId.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.InfoColor
        Me.txtRaumId.Location = New System.Drawing.Point(355, 45)
        Me.txtRaumId.Name = "txtRaumId"
        Me.txtRaumId.ReadOnly = True
        Me.txtRaumId.Size = New System.Drawing.Size(178, 20)
        Me.txtRaumId.TabIndex = 2
        Me.txtRaumId.Tag = "RAUM_BEZ"
        '
        'cmbStandort
        '
        Me.cmbStandort.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbStandort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandort.FormattingEnabled = True
        Me.cmbStandort.Location = New System.Drawing.Point(57, 18)
        Me.cmbStandort.MaxDropDownItems = 20
        Me.cmbStandort.Name = "cmbStandort"
        Me.cmbStandort.Size = New System.Drawing.Size(348, 21)
        Me.cmbStandort.TabIndex = 0
        Me.cmbStandort.Tag = "STANDORT"
        '
        'cmdDeleteRoom
        '
        Me.cmdDeleteRoom.Image = CType(resources.GetObject("cmdDeleteRoom.Image"), System.Drawing.Image)
        Me.cmdDeleteRoom.Location = New System.Drawing.Point(561, 43)
        Me.cmdDeleteRoom.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.cmdDeleteRoom.Name = "cmdDeleteRoom"
        Me.cmdDeleteRoom.Size = New System.Drawing.Size(23, 23)
        Me.cmdDeleteRoom.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdDeleteRoom, "Raumzuweisung aufheben.")
        Me.cmdDeleteRoom.UseVisualStyleBackColor = True
        '
        'cmdRoomSelect
        '
        Me.cmdRoomSelect.Image = CType(resources.GetObject("cmdRoomSelect.Image"), System.Drawing.Image)
        Me.cmdRoomSelect.Location = New System.Drawing.Point(534, 43)
        Me.cmdRoomSelect.Name = "cmdRoomSelect"
        Me.cmdRoomSelect.Size = New System.Drawing.Size(23, 23)
        Me.cmdRoomSelect.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdRoomSelect, "Wählen Sie hier den Raum aus.")
        Me.cmdRoomSelect.UseVisualStyleBackColor = True
        '
        'GrpVerleihen
        '
        Me.GrpVerleihen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpVerleihen.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpVerleihen.Location = New System.Drawing.Point(6, 225)
        Me.GrpVerleihen.Name = "GrpVerleihen"
        Me.GrpVerleihen.Size = New System.Drawing.Size(793, 106)
        Me.GrpVerleihen.TabIndex = 44
        Me.GrpVerleihen.TabStop = False
        Me.GrpVerleihen.Text = "Verleihen / Rückgabe"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 201.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVerleih, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdVerleihen, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEntlehner, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVorausRueckgabe, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label27, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdRueckgabe, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpTatRueckgabe, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdVerleihenSave, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdRueckgabeSave, 3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(787, 87)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 5)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Entlehner:"
        '
        'dtpVerleih
        '
        Me.dtpVerleih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVerleih.Location = New System.Drawing.Point(243, 28)
        Me.dtpVerleih.Name = "dtpVerleih"
        Me.dtpVerleih.ShowCheckBox = True
        Me.dtpVerleih.Size = New System.Drawing.Size(95, 20)
        Me.dtpVerleih.TabIndex = 1
        Me.dtpVerleih.Tag = "Verleihdatum"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 30)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Verleihdatum:"
        '
        'cmdVerleihen
        '
        Me.cmdVerleihen.Image = CType(resources.GetObject("cmdVerleihen.Image"), System.Drawing.Image)
        Me.cmdVerleihen.Location = New System.Drawing.Point(204, 28)
        Me.cmdVerleihen.Name = "cmdVerleihen"
        Me.cmdVerleihen.Size = New System.Drawing.Size(32, 23)
        Me.cmdVerleihen.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdVerleihen, "Verleihen")
        Me.cmdVerleihen.UseVisualStyleBackColor = True
        '
        'txtEntlehner
        '
        Me.txtEntlehner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtEntlehner, 5)
        Me.txtEntlehner.Location = New System.Drawing.Point(203, 2)
        Me.txtEntlehner.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEntlehner.MaxLength = 150
        Me.txtEntlehner.Name = "txtEntlehner"
        Me.txtEntlehner.Size = New System.Drawing.Size(582, 20)
        Me.txtEntlehner.TabIndex = 0
        Me.txtEntlehner.Tag = "Entlehner"
        '
        'dtpVorausRueckgabe
        '
        Me.dtpVorausRueckgabe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVorausRueckgabe.Location = New System.Drawing.Point(675, 28)
        Me.dtpVorausRueckgabe.Name = "dtpVorausRueckgabe"
        Me.dtpVorausRueckgabe.ShowCheckBox = True
        Me.dtpVorausRueckgabe.Size = New System.Drawing.Size(96, 20)
        Me.dtpVorausRueckgabe.TabIndex = 3
        Me.dtpVorausRueckgabe.Tag = "VorrRueckgabe"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(465, 30)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(177, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "Vorraussichtliches Rückgabedatum:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 59)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(161, 13)
        Me.Label28.TabIndex = 23
        Me.Label28.Tag = "TatsRueckgabe"
        Me.Label28.Text = "Tatsächtliches Rückgabedatum:"
        '
        'cmdRueckgabe
        '
        Me.cmdRueckgabe.Image = CType(resources.GetObject("cmdRueckgabe.Image"), System.Drawing.Image)
        Me.cmdRueckgabe.Location = New System.Drawing.Point(204, 57)
        Me.cmdRueckgabe.Name = "cmdRueckgabe"
        Me.cmdRueckgabe.Size = New System.Drawing.Size(32, 23)
        Me.cmdRueckgabe.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdRueckgabe, "Rückgabe")
        Me.cmdRueckgabe.UseVisualStyleBackColor = True
        '
        'dtpTatRueckgabe
        '
        Me.dtpTatRueckgabe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTatRueckgabe.Location = New System.Drawing.Point(243, 57)
        Me.dtpTatRueckgabe.Name = "dtpTatRueckgabe"
        Me.dtpTatRueckgabe.ShowCheckBox = True
        Me.dtpTatRueckgabe.Size = New System.Drawing.Size(95, 20)
        Me.dtpTatRueckgabe.TabIndex = 2
        Me.dtpTatRueckgabe.Tag = "TatsRueckgabe"
        '
        'cmdVerleihenSave
        '
        Me.cmdVerleihenSave.Image = CType(resources.GetObject("cmdVerleihenSave.Image"), System.Drawing.Image)
        Me.cmdVerleihenSave.Location = New System.Drawing.Point(432, 28)
        Me.cmdVerleihenSave.Name = "cmdVerleihenSave"
        Me.cmdVerleihenSave.Size = New System.Drawing.Size(27, 23)
        Me.cmdVerleihenSave.TabIndex = 29
        Me.cmdVerleihenSave.UseVisualStyleBackColor = True
        Me.cmdVerleihenSave.Visible = False
        '
        'cmdRueckgabeSave
        '
        Me.cmdRueckgabeSave.Image = CType(resources.GetObject("cmdRueckgabeSave.Image"), System.Drawing.Image)
        Me.cmdRueckgabeSave.Location = New System.Drawing.Point(432, 57)
        Me.cmdRueckgabeSave.Name = "cmdRueckgabeSave"
        Me.cmdRueckgabeSave.Size = New System.Drawing.Size(27, 23)
        Me.cmdRueckgabeSave.TabIndex = 30
        Me.cmdRueckgabeSave.UseVisualStyleBackColor = True
        Me.cmdRueckgabeSave.Visible = False
        '
        'tpDetails2
        '
        Me.tpDetails2.Controls.Add(Me.GroupBox4)
        Me.tpDetails2.Controls.Add(Me.cmdSave1)
        Me.tpDetails2.Controls.Add(Me.GroupBox5)
        Me.tpDetails2.Controls.Add(Me.GroupBox11)
        Me.tpDetails2.Location = New System.Drawing.Point(4, 22)
        Me.tpDetails2.Name = "tpDetails2"
        Me.tpDetails2.Size = New System.Drawing.Size(889, 373)
        Me.tpDetails2.TabIndex = 2
        Me.tpDetails2.Text = "Details"
        Me.tpDetails2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.cmbBibliothek)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 249)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(878, 91)
        Me.GroupBox4.TabIndex = 41
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Details 3"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 18
        Me.Label38.Text = "Bibliothek:"
        '
        'cmbBibliothek
        '
        Me.cmbBibliothek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBibliothek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBibliothek.FormattingEnabled = True
        Me.cmbBibliothek.Location = New System.Drawing.Point(71, 18)
        Me.cmbBibliothek.Name = "cmbBibliothek"
        Me.cmbBibliothek.Size = New System.Drawing.Size(806, 21)
        Me.cmbBibliothek.TabIndex = 0
        Me.cmbBibliothek.Tag = "BIBL_ID"
        '
        'cmdSave1
        '
        Me.cmdSave1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdSave1.Enabled = False
        Me.cmdSave1.Image = CType(resources.GetObject("cmdSave1.Image"), System.Drawing.Image)
        Me.cmdSave1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave1.Location = New System.Drawing.Point(793, 346)
        Me.cmdSave1.Name = "cmdSave1"
        Me.cmdSave1.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.cmdSave1.Size = New System.Drawing.Size(88, 24)
        Me.cmdSave1.TabIndex = 0
        Me.cmdSave1.Text = "Speichern"
        Me.cmdSave1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.dtAnkaufsDatum)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtVerlag)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtHerausgeber1)
        Me.GroupBox5.Controls.Add(Me.txtBeschlagwortung)
        Me.GroupBox5.Controls.Add(Me.txtBemerkung)
        Me.GroupBox5.Controls.Add(Me.txtHerausgeber2)
        Me.GroupBox5.Controls.Add(Me.txtAuflage)
        Me.GroupBox5.Controls.Add(Me.txtISBN)
        Me.GroupBox5.Controls.Add(Me.txtErscheinungsjahr)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(883, 143)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Details 1"
        '
        'dtAnkaufsDatum
        '
        Me.dtAnkaufsDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtAnkaufsDatum.Location = New System.Drawing.Point(258, 114)
        Me.dtAnkaufsDatum.Name = "dtAnkaufsDatum"
        Me.dtAnkaufsDatum.ShowCheckBox = True
        Me.dtAnkaufsDatum.Size = New System.Drawing.Size(108, 20)
        Me.dtAnkaufsDatum.TabIndex = 6
        Me.dtAnkaufsDatum.Tag = "ankaufsdatum"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(174, 117)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 13)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Ankaufsdatum:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 93)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Verlag:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Herausgeber 1:"
        '
        'txtVerlag
        '
        Me.txtVerlag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVerlag.Location = New System.Drawing.Point(107, 90)
        Me.txtVerlag.Margin = New System.Windows.Forms.Padding(2)
        Me.txtVerlag.MaxLength = 80
        Me.txtVerlag.Name = "txtVerlag"
        Me.txtVerlag.Size = New System.Drawing.Size(771, 20)
        Me.txtVerlag.TabIndex = 4
        Me.txtVerlag.Tag = "Verlag"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Beschlagwortung:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Bemerkung:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(363, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Herausgeber 2:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(527, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "ISBN:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(408, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Auflage:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Erscheinungsjahr:"
        '
        'txtHerausgeber1
        '
        Me.txtHerausgeber1.Location = New System.Drawing.Point(107, 66)
        Me.txtHerausgeber1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHerausgeber1.MaxLength = 120
        Me.txtHerausgeber1.Name = "txtHerausgeber1"
        Me.txtHerausgeber1.Size = New System.Drawing.Size(251, 20)
        Me.txtHerausgeber1.TabIndex = 2
        Me.txtHerausgeber1.Tag = "Herausgeber1"
        '
        'txtBeschlagwortung
        '
        Me.txtBeschlagwortung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeschlagwortung.Location = New System.Drawing.Point(107, 42)
        Me.txtBeschlagwortung.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBeschlagwortung.MaxLength = 250
        Me.txtBeschlagwortung.Name = "txtBeschlagwortung"
        Me.txtBeschlagwortung.Size = New System.Drawing.Size(771, 20)
        Me.txtBeschlagwortung.TabIndex = 1
        Me.txtBeschlagwortung.Tag = "Beschlagwortung"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBemerkung.Location = New System.Drawing.Point(107, 18)
        Me.txtBemerkung.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBemerkung.MaxLength = 250
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(771, 20)
        Me.txtBemerkung.TabIndex = 0
        Me.txtBemerkung.Tag = "Bemerkung"
        '
        'txtHerausgeber2
        '
        Me.txtHerausgeber2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHerausgeber2.Location = New System.Drawing.Point(459, 66)
        Me.txtHerausgeber2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHerausgeber2.MaxLength = 120
        Me.txtHerausgeber2.Name = "txtHerausgeber2"
        Me.txtHerausgeber2.Size = New System.Drawing.Size(419, 20)
        Me.txtHerausgeber2.TabIndex = 3
        Me.txtHerausgeber2.Tag = "Herausgeber2"
        '
        'txtAuflage
        '
        Me.txtAuflage.Location = New System.Drawing.Point(459, 114)
        Me.txtAuflage.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAuflage.MaxLength = 5
        Me.txtAuflage.Name = "txtAuflage"
        Me.txtAuflage.Size = New System.Drawing.Size(62, 20)
        Me.txtAuflage.TabIndex = 5
        Me.txtAuflage.Tag = "Auflage"
        '
        'txtISBN
        '
        Me.txtISBN.Location = New System.Drawing.Point(567, 114)
        Me.txtISBN.Margin = New System.Windows.Forms.Padding(2)
        Me.txtISBN.MaxLength = 80
        Me.txtISBN.Name = "txtISBN"
        Me.txtISBN.Size = New System.Drawing.Size(143, 20)
        Me.txtISBN.TabIndex = 6
        Me.txtISBN.Tag = "ISBN"
        '
        'txtErscheinungsjahr
        '
        Me.txtErscheinungsjahr.Location = New System.Drawing.Point(107, 114)
        Me.txtErscheinungsjahr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtErscheinungsjahr.MaxLength = 6
        Me.txtErscheinungsjahr.Name = "txtErscheinungsjahr"
        Me.txtErscheinungsjahr.Size = New System.Drawing.Size(62, 20)
        Me.txtErscheinungsjahr.TabIndex = 5
        Me.txtErscheinungsjahr.Tag = "Erscheinungsjahr"
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.PictureBox1)
        Me.GroupBox11.Controls.Add(Me.tbOnlineAusgabe)
        Me.GroupBox11.Controls.Add(Me.TextBox2)
        Me.GroupBox11.Controls.Add(Me.TextBox1)
        Me.GroupBox11.Controls.Add(Me.Label36)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.Label34)
        Me.GroupBox11.Controls.Add(Me.Label35)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.cmbStatus)
        Me.GroupBox11.Controls.Add(Me.cmbKategorie)
        Me.GroupBox11.Controls.Add(Me.cmbTyp)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 152)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(878, 91)
        Me.GroupBox11.TabIndex = 40
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Details 2"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(847, 65)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 21)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'tbOnlineAusgabe
        '
        Me.tbOnlineAusgabe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbOnlineAusgabe.Location = New System.Drawing.Point(458, 65)
        Me.tbOnlineAusgabe.Name = "tbOnlineAusgabe"
        Me.tbOnlineAusgabe.Size = New System.Drawing.Size(383, 20)
        Me.tbOnlineAusgabe.TabIndex = 24
        Me.tbOnlineAusgabe.Tag = "OnlineLink"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(459, 42)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(418, 20)
        Me.TextBox2.TabIndex = 24
        Me.TextBox2.Tag = "bandnummer"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(459, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(419, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Tag = "untertitel"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(375, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "Serientitel:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Typ:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(375, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(82, 13)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Online Ausgabe"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(375, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(72, 13)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "Bandnummer:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Kategorie:"
        '
        'cmbStatus
        '
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(71, 65)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(295, 21)
        Me.cmbStatus.TabIndex = 2
        Me.cmbStatus.Tag = "Status"
        '
        'cmbKategorie
        '
        Me.cmbKategorie.FormattingEnabled = True
        Me.cmbKategorie.Location = New System.Drawing.Point(71, 42)
        Me.cmbKategorie.Name = "cmbKategorie"
        Me.cmbKategorie.Size = New System.Drawing.Size(295, 21)
        Me.cmbKategorie.TabIndex = 1
        Me.cmbKategorie.Tag = "Kategorie"
        '
        'cmbTyp
        '
        Me.cmbTyp.FormattingEnabled = True
        Me.cmbTyp.Location = New System.Drawing.Point(71, 18)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(295, 21)
        Me.cmbTyp.TabIndex = 0
        Me.cmbTyp.Tag = "Typ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Status:"
        '
        'tpImage
        '
        Me.tpImage.Controls.Add(Me.prgDoc)
        Me.tpImage.Controls.Add(Me.lnkOpenImage)
        Me.tpImage.Controls.Add(Me.cmdNewImage)
        Me.tpImage.Controls.Add(Me.cmdDeleteImage)
        Me.tpImage.Controls.Add(Me.lblNoImFound)
        Me.tpImage.Controls.Add(Me.imgPreview)
        Me.tpImage.Location = New System.Drawing.Point(4, 22)
        Me.tpImage.Name = "tpImage"
        Me.tpImage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpImage.Size = New System.Drawing.Size(889, 373)
        Me.tpImage.TabIndex = 1
        Me.tpImage.Text = "Bildvorschau"
        Me.tpImage.UseVisualStyleBackColor = True
        '
        'prgDoc
        '
        Me.prgDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgDoc.Location = New System.Drawing.Point(8, 281)
        Me.prgDoc.Name = "prgDoc"
        Me.prgDoc.Size = New System.Drawing.Size(705, 23)
        Me.prgDoc.TabIndex = 5
        '
        'lnkOpenImage
        '
        Me.lnkOpenImage.AutoSize = True
        Me.lnkOpenImage.Location = New System.Drawing.Point(6, 76)
        Me.lnkOpenImage.Name = "lnkOpenImage"
        Me.lnkOpenImage.Size = New System.Drawing.Size(66, 13)
        Me.lnkOpenImage.TabIndex = 2
        Me.lnkOpenImage.TabStop = True
        Me.lnkOpenImage.Text = "Bild öffnen..."
        '
        'cmdNewImage
        '
        Me.cmdNewImage.Image = CType(resources.GetObject("cmdNewImage.Image"), System.Drawing.Image)
        Me.cmdNewImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNewImage.Location = New System.Drawing.Point(6, 6)
        Me.cmdNewImage.Name = "cmdNewImage"
        Me.cmdNewImage.Size = New System.Drawing.Size(92, 24)
        Me.cmdNewImage.TabIndex = 0
        Me.cmdNewImage.Text = "Neues Bild..."
        Me.cmdNewImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNewImage.UseVisualStyleBackColor = True
        Me.cmdNewImage.Visible = False
        '
        'cmdDeleteImage
        '
        Me.cmdDeleteImage.Image = CType(resources.GetObject("cmdDeleteImage.Image"), System.Drawing.Image)
        Me.cmdDeleteImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDeleteImage.Location = New System.Drawing.Point(6, 35)
        Me.cmdDeleteImage.Name = "cmdDeleteImage"
        Me.cmdDeleteImage.Size = New System.Drawing.Size(92, 24)
        Me.cmdDeleteImage.TabIndex = 1
        Me.cmdDeleteImage.Text = "Bild löschen"
        Me.cmdDeleteImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDeleteImage.UseVisualStyleBackColor = True
        Me.cmdDeleteImage.Visible = False
        '
        'lblNoImFound
        '
        Me.lblNoImFound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoImFound.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoImFound.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNoImFound.Location = New System.Drawing.Point(118, 153)
        Me.lblNoImFound.Name = "lblNoImFound"
        Me.lblNoImFound.Size = New System.Drawing.Size(484, 21)
        Me.lblNoImFound.TabIndex = 1
        Me.lblNoImFound.Text = "Es wurde leider kein Bild gefunden!"
        Me.lblNoImFound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imgPreview
        '
        Me.imgPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgPreview.Location = New System.Drawing.Point(141, -7)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(439, 282)
        Me.imgPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgPreview.TabIndex = 0
        Me.imgPreview.TabStop = False
        '
        'tabAusRueck
        '
        Me.tabAusRueck.Controls.Add(Me.TableLayoutPanel2)
        Me.tabAusRueck.Location = New System.Drawing.Point(4, 22)
        Me.tabAusRueck.Name = "tabAusRueck"
        Me.tabAusRueck.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAusRueck.Size = New System.Drawing.Size(889, 373)
        Me.tabAusRueck.TabIndex = 3
        Me.tabAusRueck.Text = "Ausgabe / Rückgabe"
        Me.tabAusRueck.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lbAnzahlFreieBuecher, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBuchRueckgabe, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBuchAusgabe, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TabellenLayout, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label37, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lbAnzahlVerschenkterBuecher, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(883, 367)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lbAnzahlFreieBuecher
        '
        Me.lbAnzahlFreieBuecher.AutoSize = True
        Me.lbAnzahlFreieBuecher.Location = New System.Drawing.Point(183, 37)
        Me.lbAnzahlFreieBuecher.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAnzahlFreieBuecher.Name = "lbAnzahlFreieBuecher"
        Me.lbAnzahlFreieBuecher.Size = New System.Drawing.Size(110, 13)
        Me.lbAnzahlFreieBuecher.TabIndex = 0
        Me.lbAnzahlFreieBuecher.Text = "lbAnzahlFreieBuecher"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(180, 0)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(180, 30)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'cmdBuchRueckgabe
        '
        Me.cmdBuchRueckgabe.Image = CType(resources.GetObject("cmdBuchRueckgabe.Image"), System.Drawing.Image)
        Me.cmdBuchRueckgabe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuchRueckgabe.Location = New System.Drawing.Point(183, 83)
        Me.cmdBuchRueckgabe.Name = "cmdBuchRueckgabe"
        Me.cmdBuchRueckgabe.Size = New System.Drawing.Size(114, 23)
        Me.cmdBuchRueckgabe.TabIndex = 28
        Me.cmdBuchRueckgabe.Text = "Buch Rückgabe"
        Me.cmdBuchRueckgabe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdBuchRueckgabe, "Rückgabe")
        Me.cmdBuchRueckgabe.UseVisualStyleBackColor = True
        '
        'cmdBuchAusgabe
        '
        Me.cmdBuchAusgabe.Image = CType(resources.GetObject("cmdBuchAusgabe.Image"), System.Drawing.Image)
        Me.cmdBuchAusgabe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuchAusgabe.Location = New System.Drawing.Point(3, 83)
        Me.cmdBuchAusgabe.Name = "cmdBuchAusgabe"
        Me.cmdBuchAusgabe.Size = New System.Drawing.Size(114, 23)
        Me.cmdBuchAusgabe.TabIndex = 29
        Me.cmdBuchAusgabe.Text = "Buch Ausgabe"
        Me.cmdBuchAusgabe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdBuchAusgabe, "Verleihen")
        Me.cmdBuchAusgabe.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 37)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Anzahl vergebbarer Bücher"
        '
        'TabellenLayout
        '
        Me.TabellenLayout.ColumnCount = 3
        Me.TableLayoutPanel2.SetColumnSpan(Me.TabellenLayout, 3)
        Me.TabellenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TabellenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TabellenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TabellenLayout.Controls.Add(Me.dgAusgegeben, 0, 1)
        Me.TabellenLayout.Controls.Add(Me.dgHistorie, 2, 1)
        Me.TabellenLayout.Controls.Add(Me.Label30, 0, 0)
        Me.TabellenLayout.Controls.Add(Me.Label31, 2, 0)
        Me.TabellenLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabellenLayout.Location = New System.Drawing.Point(3, 113)
        Me.TabellenLayout.Name = "TabellenLayout"
        Me.TabellenLayout.RowCount = 2
        Me.TabellenLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TabellenLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TabellenLayout.Size = New System.Drawing.Size(757, 251)
        Me.TabellenLayout.TabIndex = 33
        '
        'dgAusgegeben
        '
        Me.dgAusgegeben.AllowUserToAddRows = False
        Me.dgAusgegeben.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Cornsilk
        Me.dgAusgegeben.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAusgegeben.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgAusgegeben.BackgroundColor = System.Drawing.Color.White
        Me.dgAusgegeben.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAusgegeben.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAusgegeben.EnableHeadersVisualStyles = False
        Me.dgAusgegeben.Location = New System.Drawing.Point(0, 30)
        Me.dgAusgegeben.Margin = New System.Windows.Forms.Padding(0)
        Me.dgAusgegeben.MultiSelect = False
        Me.dgAusgegeben.Name = "dgAusgegeben"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAusgegeben.RowHeadersWidth = 25
        Me.dgAusgegeben.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAusgegeben.ShowEditingIcon = False
        Me.dgAusgegeben.Size = New System.Drawing.Size(368, 221)
        Me.dgAusgegeben.TabIndex = 32
        '
        'dgHistorie
        '
        Me.dgHistorie.AllowUserToAddRows = False
        Me.dgHistorie.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Cornsilk
        Me.dgHistorie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgHistorie.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgHistorie.BackgroundColor = System.Drawing.Color.White
        Me.dgHistorie.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgHistorie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgHistorie.EnableHeadersVisualStyles = False
        Me.dgHistorie.Location = New System.Drawing.Point(388, 30)
        Me.dgHistorie.Margin = New System.Windows.Forms.Padding(0)
        Me.dgHistorie.MultiSelect = False
        Me.dgHistorie.Name = "dgHistorie"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgHistorie.RowHeadersWidth = 25
        Me.dgHistorie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgHistorie.ShowEditingIcon = False
        Me.dgHistorie.Size = New System.Drawing.Size(369, 221)
        Me.dgHistorie.TabIndex = 32
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 10)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(157, 16)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "Ausgegebene Bücher"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(391, 10)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(131, 16)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "Historie zum Buch"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 62)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(141, 13)
        Me.Label37.TabIndex = 30
        Me.Label37.Text = "Anzahl verschenkter Bücher"
        '
        'lbAnzahlVerschenkterBuecher
        '
        Me.lbAnzahlVerschenkterBuecher.AutoSize = True
        Me.lbAnzahlVerschenkterBuecher.Location = New System.Drawing.Point(183, 62)
        Me.lbAnzahlVerschenkterBuecher.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAnzahlVerschenkterBuecher.Name = "lbAnzahlVerschenkterBuecher"
        Me.lbAnzahlVerschenkterBuecher.Size = New System.Drawing.Size(150, 13)
        Me.lbAnzahlVerschenkterBuecher.TabIndex = 0
        Me.lbAnzahlVerschenkterBuecher.Text = "lbAnzahlVerschenkterBuecher"
        '
        'tbVerrechnungsdaten
        '
        Me.tbVerrechnungsdaten.Controls.Add(Me.GroupBox2)
        Me.tbVerrechnungsdaten.Location = New System.Drawing.Point(4, 22)
        Me.tbVerrechnungsdaten.Name = "tbVerrechnungsdaten"
        Me.tbVerrechnungsdaten.Padding = New System.Windows.Forms.Padding(3)
        Me.tbVerrechnungsdaten.Size = New System.Drawing.Size(889, 373)
        Me.tbVerrechnungsdaten.TabIndex = 4
        Me.tbVerrechnungsdaten.Text = "Verrechnungsdaten"
        Me.tbVerrechnungsdaten.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdSearchKostenstelle)
        Me.GroupBox2.Controls.Add(Me.cmbKostenstellen)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Lieferfirma)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPreis)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(878, 97)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Verrechnungsdaten"
        '
        'cmdSearchKostenstelle
        '
        Me.cmdSearchKostenstelle.Image = CType(resources.GetObject("cmdSearchKostenstelle.Image"), System.Drawing.Image)
        Me.cmdSearchKostenstelle.Location = New System.Drawing.Point(507, 69)
        Me.cmdSearchKostenstelle.Name = "cmdSearchKostenstelle"
        Me.cmdSearchKostenstelle.Size = New System.Drawing.Size(34, 23)
        Me.cmdSearchKostenstelle.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.cmdSearchKostenstelle, "Kostenstellensuche")
        Me.cmdSearchKostenstelle.UseVisualStyleBackColor = True
        '
        'cmbKostenstellen
        '
        Me.cmbKostenstellen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKostenstellen.FormattingEnabled = True
        Me.cmbKostenstellen.Location = New System.Drawing.Point(107, 70)
        Me.cmbKostenstellen.Name = "cmbKostenstellen"
        Me.cmbKostenstellen.Size = New System.Drawing.Size(394, 21)
        Me.cmbKostenstellen.TabIndex = 29
        Me.cmbKostenstellen.Tag = "kostenid"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 13)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Kostenstellen"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.tbAnzahlNeuAnlage)
        Me.FlowLayoutPanel3.Controls.Add(Me.tbAnzahl)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label32)
        Me.FlowLayoutPanel3.Controls.Add(Me.tbAnzahlBelegexemplar)
        Me.FlowLayoutPanel3.Controls.Add(Me.lbGesAnzahl)
        Me.FlowLayoutPanel3.Controls.Add(Me.cmdBuyBuch)
        Me.FlowLayoutPanel3.Controls.Add(Me.CmdBuchAufteilung)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkBelegexemplar)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(262, 14)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(597, 26)
        Me.FlowLayoutPanel3.TabIndex = 27
        '
        'tbAnzahlNeuAnlage
        '
        Me.tbAnzahlNeuAnlage.Location = New System.Drawing.Point(3, 3)
        Me.tbAnzahlNeuAnlage.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.tbAnzahlNeuAnlage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tbAnzahlNeuAnlage.Name = "tbAnzahlNeuAnlage"
        Me.tbAnzahlNeuAnlage.Size = New System.Drawing.Size(41, 20)
        Me.tbAnzahlNeuAnlage.TabIndex = 27
        Me.tbAnzahlNeuAnlage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tbAnzahlNeuAnlage.Visible = False
        '
        'tbAnzahl
        '
        Me.tbAnzahl.Location = New System.Drawing.Point(50, 3)
        Me.tbAnzahl.Name = "tbAnzahl"
        Me.tbAnzahl.ReadOnly = True
        Me.tbAnzahl.Size = New System.Drawing.Size(62, 20)
        Me.tbAnzahl.TabIndex = 25
        Me.tbAnzahl.Tag = "Anzahl"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(118, 6)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 29
        Me.Label32.Text = "Belegexemplar"
        '
        'tbAnzahlBelegexemplar
        '
        Me.tbAnzahlBelegexemplar.Location = New System.Drawing.Point(200, 3)
        Me.tbAnzahlBelegexemplar.Name = "tbAnzahlBelegexemplar"
        Me.tbAnzahlBelegexemplar.ReadOnly = True
        Me.tbAnzahlBelegexemplar.Size = New System.Drawing.Size(35, 20)
        Me.tbAnzahlBelegexemplar.TabIndex = 28
        Me.tbAnzahlBelegexemplar.Tag = "AnzahlBelegexemplar"
        '
        'lbGesAnzahl
        '
        Me.lbGesAnzahl.AutoSize = True
        Me.lbGesAnzahl.Location = New System.Drawing.Point(241, 6)
        Me.lbGesAnzahl.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbGesAnzahl.Name = "lbGesAnzahl"
        Me.lbGesAnzahl.Size = New System.Drawing.Size(74, 13)
        Me.lbGesAnzahl.TabIndex = 31
        Me.lbGesAnzahl.Text = "Gesamtanzahl"
        '
        'cmdBuyBuch
        '
        Me.cmdBuyBuch.Image = CType(resources.GetObject("cmdBuyBuch.Image"), System.Drawing.Image)
        Me.cmdBuyBuch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuyBuch.Location = New System.Drawing.Point(321, 3)
        Me.cmdBuyBuch.Name = "cmdBuyBuch"
        Me.cmdBuyBuch.Size = New System.Drawing.Size(124, 23)
        Me.cmdBuyBuch.TabIndex = 26
        Me.cmdBuyBuch.Text = "Buchanzahl ändern"
        Me.cmdBuyBuch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuyBuch.UseVisualStyleBackColor = True
        '
        'CmdBuchAufteilung
        '
        Me.CmdBuchAufteilung.Location = New System.Drawing.Point(451, 3)
        Me.CmdBuchAufteilung.Name = "CmdBuchAufteilung"
        Me.CmdBuchAufteilung.Size = New System.Drawing.Size(111, 23)
        Me.CmdBuchAufteilung.TabIndex = 32
        Me.CmdBuchAufteilung.Text = "Buchaufteilung"
        Me.CmdBuchAufteilung.UseVisualStyleBackColor = True
        '
        'chkBelegexemplar
        '
        Me.chkBelegexemplar.AutoSize = True
        Me.chkBelegexemplar.Location = New System.Drawing.Point(3, 32)
        Me.chkBelegexemplar.Name = "chkBelegexemplar"
        Me.chkBelegexemplar.Size = New System.Drawing.Size(95, 17)
        Me.chkBelegexemplar.TabIndex = 30
        Me.chkBelegexemplar.Text = "Belegexemplar"
        Me.chkBelegexemplar.UseVisualStyleBackColor = True
        Me.chkBelegexemplar.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Anzahl:"
        '
        'Lieferfirma
        '
        Me.Lieferfirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lieferfirma.Location = New System.Drawing.Point(107, 45)
        Me.Lieferfirma.Margin = New System.Windows.Forms.Padding(2)
        Me.Lieferfirma.MaxLength = 120
        Me.Lieferfirma.Name = "Lieferfirma"
        Me.Lieferfirma.Size = New System.Drawing.Size(765, 20)
        Me.Lieferfirma.TabIndex = 1
        Me.Lieferfirma.Tag = "Lieferfirma"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Lieferfirma:"
        '
        'txtPreis
        '
        Me.txtPreis.Location = New System.Drawing.Point(107, 18)
        Me.txtPreis.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPreis.Name = "txtPreis"
        Me.txtPreis.Size = New System.Drawing.Size(94, 20)
        Me.txtPreis.TabIndex = 0
        Me.txtPreis.Tag = "Preis"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Preis (EUR):"
        '
        'errPro
        '
        Me.errPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errPro.ContainerControl = Me
        '
        'ucDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMain)
        Me.MinimumSize = New System.Drawing.Size(0, 400)
        Me.Name = "ucDetails"
        Me.Size = New System.Drawing.Size(898, 400)
        Me.tabMain.ResumeLayout(False)
        Me.tpOverview.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpVerleihen.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpDetails2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpImage.ResumeLayout(False)
        Me.tpImage.PerformLayout()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAusRueck.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabellenLayout.ResumeLayout(False)
        Me.TabellenLayout.PerformLayout()
        CType(Me.dgAusgegeben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgHistorie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbVerrechnungsdaten.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        CType(Me.tbAnzahlNeuAnlage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
