<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FBuchAusgabe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FBuchAusgabe))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkFreieEingabe = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbAnzahl = New System.Windows.Forms.NumericUpDown()
        Me.tbAusgabePers = New System.Windows.Forms.TextBox()
        Me.tbAnmerkung = New System.Windows.Forms.TextBox()
        Me.dtpAusgabe = New System.Windows.Forms.DateTimePicker()
        Me.lbAusgegebenVon = New System.Windows.Forms.Label()
        Me.lbBuchtitel = New System.Windows.Forms.Label()
        Me.cmdAusgabe = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbVergabetyp = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpVorlRueckgabeDatum = New System.Windows.Forms.DateTimePicker()
        Me.cbFreieAusgabe = New System.Windows.Forms.ComboBox()
        Me.ckReport = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.tbAnzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.53012!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.46988!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkFreieEingabe, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAnzahl, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAusgabePers, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAnmerkung, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpAusgabe, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbAusgegebenVon, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbBuchtitel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdAusgabe, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbVergabetyp, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpVorlRueckgabeDatum, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.cbFreieAusgabe, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ckReport, 1, 11)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 14
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(585, 469)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'chkFreieEingabe
        '
        Me.chkFreieEingabe.AutoSize = True
        Me.chkFreieEingabe.Location = New System.Drawing.Point(174, 95)
        Me.chkFreieEingabe.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkFreieEingabe.Name = "chkFreieEingabe"
        Me.chkFreieEingabe.Size = New System.Drawing.Size(250, 17)
        Me.chkFreieEingabe.TabIndex = 40
        Me.chkFreieEingabe.Text = "Person ist nicht in der Personaldatenverwaltung"
        Me.chkFreieEingabe.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(303, 418)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(282, 30)
        Me.FlowLayoutPanel2.TabIndex = 31
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(203, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(76, 23)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(88, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(109, 23)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Buch ausgeben"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 67)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ausgeben an"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Buchtitel (Autor)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 127)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ausgeben an (Freien Text)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 157)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Anzahl"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 217)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Ausgegeben von"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 247)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Datum der Ausgabe"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 318)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Anmerkung"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Location = New System.Drawing.Point(3, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(579, 3)
        Me.Panel1.TabIndex = 32
        '
        'tbAnzahl
        '
        Me.tbAnzahl.Location = New System.Drawing.Point(174, 153)
        Me.tbAnzahl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tbAnzahl.Name = "tbAnzahl"
        Me.tbAnzahl.Size = New System.Drawing.Size(64, 20)
        Me.tbAnzahl.TabIndex = 33
        Me.tbAnzahl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tbAusgabePers
        '
        Me.tbAusgabePers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAusgabePers.Location = New System.Drawing.Point(174, 63)
        Me.tbAusgabePers.Name = "tbAusgabePers"
        Me.tbAusgabePers.ReadOnly = True
        Me.tbAusgabePers.Size = New System.Drawing.Size(348, 20)
        Me.tbAusgabePers.TabIndex = 34
        '
        'tbAnmerkung
        '
        Me.tbAnmerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAnmerkung.Location = New System.Drawing.Point(174, 314)
        Me.tbAnmerkung.MaxLength = 500
        Me.tbAnmerkung.Multiline = True
        Me.tbAnmerkung.Name = "tbAnmerkung"
        Me.tbAnmerkung.Size = New System.Drawing.Size(348, 67)
        Me.tbAnmerkung.TabIndex = 34
        '
        'dtpAusgabe
        '
        Me.dtpAusgabe.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAusgabe.Location = New System.Drawing.Point(174, 243)
        Me.dtpAusgabe.Name = "dtpAusgabe"
        Me.dtpAusgabe.Size = New System.Drawing.Size(100, 20)
        Me.dtpAusgabe.TabIndex = 35
        '
        'lbAusgegebenVon
        '
        Me.lbAusgegebenVon.AutoSize = True
        Me.lbAusgegebenVon.Location = New System.Drawing.Point(174, 217)
        Me.lbAusgegebenVon.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAusgegebenVon.Name = "lbAusgegebenVon"
        Me.lbAusgegebenVon.Size = New System.Drawing.Size(86, 13)
        Me.lbAusgegebenVon.TabIndex = 36
        Me.lbAusgegebenVon.Text = "AusgegebenVon"
        '
        'lbBuchtitel
        '
        Me.lbBuchtitel.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbBuchtitel, 2)
        Me.lbBuchtitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBuchtitel.Location = New System.Drawing.Point(174, 7)
        Me.lbBuchtitel.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbBuchtitel.Name = "lbBuchtitel"
        Me.lbBuchtitel.Size = New System.Drawing.Size(94, 20)
        Me.lbBuchtitel.TabIndex = 0
        Me.lbBuchtitel.Text = "lbBuchtitel"
        '
        'cmdAusgabe
        '
        Me.cmdAusgabe.Image = CType(resources.GetObject("cmdAusgabe.Image"), System.Drawing.Image)
        Me.cmdAusgabe.Location = New System.Drawing.Point(528, 63)
        Me.cmdAusgabe.Name = "cmdAusgabe"
        Me.cmdAusgabe.Size = New System.Drawing.Size(38, 23)
        Me.cmdAusgabe.TabIndex = 37
        Me.cmdAusgabe.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 3)
        Me.Panel2.Location = New System.Drawing.Point(3, 412)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(579, 3)
        Me.Panel2.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 187)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Vergabetyp"
        '
        'cmbVergabetyp
        '
        Me.cmbVergabetyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVergabetyp.FormattingEnabled = True
        Me.cmbVergabetyp.Location = New System.Drawing.Point(174, 183)
        Me.cmbVergabetyp.Name = "cmbVergabetyp"
        Me.cmbVergabetyp.Size = New System.Drawing.Size(181, 21)
        Me.cmbVergabetyp.TabIndex = 38
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 286)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Vorl. Rückgabedatum"
        '
        'dtpVorlRueckgabeDatum
        '
        Me.dtpVorlRueckgabeDatum.Checked = False
        Me.dtpVorlRueckgabeDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVorlRueckgabeDatum.Location = New System.Drawing.Point(174, 282)
        Me.dtpVorlRueckgabeDatum.Name = "dtpVorlRueckgabeDatum"
        Me.dtpVorlRueckgabeDatum.ShowCheckBox = True
        Me.dtpVorlRueckgabeDatum.Size = New System.Drawing.Size(100, 20)
        Me.dtpVorlRueckgabeDatum.TabIndex = 35
        '
        'cbFreieAusgabe
        '
        Me.cbFreieAusgabe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFreieAusgabe.Enabled = False
        Me.cbFreieAusgabe.FormattingEnabled = True
        Me.cbFreieAusgabe.Location = New System.Drawing.Point(174, 123)
        Me.cbFreieAusgabe.Name = "cbFreieAusgabe"
        Me.cbFreieAusgabe.Size = New System.Drawing.Size(348, 21)
        Me.cbFreieAusgabe.TabIndex = 39
        '
        'ckReport
        '
        Me.ckReport.AutoSize = True
        Me.ckReport.Checked = True
        Me.ckReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.ckReport, 2)
        Me.ckReport.Location = New System.Drawing.Point(174, 389)
        Me.ckReport.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ckReport.Name = "ckReport"
        Me.ckReport.Size = New System.Drawing.Size(165, 17)
        Me.ckReport.TabIndex = 1
        Me.ckReport.Text = "Ausgabebestätigung drucken"
        Me.ckReport.UseVisualStyleBackColor = True
        '
        'FBuchAusgabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 469)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FBuchAusgabe"
        Me.Text = "Buch ausgeben"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.tbAnzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ckReport As CheckBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tbAnzahl As NumericUpDown
    Friend WithEvents tbAusgabePers As TextBox
    Friend WithEvents tbAnmerkung As TextBox
    Friend WithEvents dtpAusgabe As DateTimePicker
    Friend WithEvents lbAusgegebenVon As Label
    Friend WithEvents lbBuchtitel As Label
    Friend WithEvents cmdAusgabe As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbVergabetyp As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents dtpVorlRueckgabeDatum As DateTimePicker
    Friend WithEvents cbFreieAusgabe As ComboBox
    Friend WithEvents chkFreieEingabe As CheckBox
End Class
