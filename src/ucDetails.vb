' Declares the designer-maintained half of a partial UserControl. It holds a Dispose override, the
' designer's component container, and WithEvents fields for the tab pages, text boxes, combo
' boxes, date pickers, buttons, grids and layout panels that make up the control. It also holds a
' shared reload flag, private state fields for a data source, a row, two security policies and a
' plug-in manager, and a public event. No field is assigned here, so each one is Nothing until
' other code in the class sets it.
Imports ISH.XMLStructure
Imports ISH.PlugInLib
Imports ISH.HelperClasses
Imports ISH.ISH.DataControls
Imports ISH.ISH
Imports ISH.FormBLL
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucDetails
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class still releases its window handle and child
        ' controls even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched, so the container is released only on an explicit
            ' Dispose. The container can also be Nothing if no component was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last so the owned components are torn down before the control
            ' itself.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new control to one moves every
    ''' Handles-bound handler over to the new instance automatically. Friend access lets code
    ''' elsewhere in the same assembly reach the controls.
    ''' </summary>
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpOverview As System.Windows.Forms.TabPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents txtInventarNr As System.Windows.Forms.TextBox
    Friend WithEvents txtAutor1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTitel As System.Windows.Forms.TextBox
    Friend WithEvents txtBuchNr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpImage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' An ErrorProvider shows an icon and message next to any control it is given an error for;
    ''' setting an empty message for a control clears that control's icon.
    ''' </summary>
    Friend WithEvents errPro As ErrorProvider
    Friend WithEvents lblNoImFound As Label
    Friend WithEvents imgPreview As PictureBox
    Friend WithEvents cmdRoomSelect As Button
    Friend WithEvents txtRaumId As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbStandort As ComboBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents cmbTyp As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmdDeleteRoom As Button
    Friend WithEvents cmdSetRoom As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdNewImage As Button
    Friend WithEvents cmdDeleteImage As Button
    Friend WithEvents lnkOpenImage As LinkLabel
    Friend WithEvents tpDetails2 As TabPage
    Friend WithEvents Label15 As Label
    Friend WithEvents txtAutor2 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents txtHerausgeber1 As TextBox
    Friend WithEvents txtHerausgeber2 As TextBox
    Friend WithEvents txtErscheinungsjahr As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txtBeschlagwortung As TextBox
    Friend WithEvents txtBemerkung As TextBox
    Friend WithEvents txtAuflage As TextBox
    Friend WithEvents txtISBN As TextBox
    Friend WithEvents txtEntlehner As TextBox
    Friend WithEvents txtVerlag As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cmbStatus As ComboBox
    Friend WithEvents cmbKategorie As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtVirtuellerRaum As TextBox
    Friend WithEvents GrpVerleihen As GroupBox
    Friend WithEvents Label25 As Label
    Friend WithEvents cmdSave1 As Button
    ''' <summary>
    ''' DateTimePicker always holds a date, so an unset date cannot be read from its Value alone;
    ''' code that needs a blank date must track that separately, for example through its Checked
    ''' state when ShowCheckBox is on.
    ''' </summary>
    Friend WithEvents dtAnkaufsDatum As DateTimePicker
    Friend WithEvents Label26 As Label
    Friend WithEvents dtpVorausRueckgabe As DateTimePicker
    Friend WithEvents Label27 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents dtpVerleih As DateTimePicker
    Friend WithEvents Label28 As Label
    Friend WithEvents dtpTatRueckgabe As DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdRueckgabe As Button
    Friend WithEvents cmdVerleihen As Button
    Friend WithEvents cmdVerleihenSave As Button
    Friend WithEvents cmdRueckgabeSave As Button
    Friend WithEvents chkGeloescht As CheckBox
    Friend WithEvents cmdReportBuch As Button
    Friend WithEvents tbFreieNr As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents prgDoc As ProgressBar
    Friend WithEvents tabAusRueck As TabPage
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents cmdBuchAusgabe As Button
    Friend WithEvents cmdBuchRueckgabe As Button
    Friend WithEvents lbAnzahlFreieBuecher As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TabellenLayout As TableLayoutPanel
    Friend WithEvents dgAusgegeben As ISH.ISH_DataGridView
    Friend WithEvents dgHistorie As ISH.ISH_DataGridView
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents cmdAddDokumente As Button
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents tbOnlineAusgabe As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents tbVerrechnungsdaten As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmdSearchKostenstelle As Button
    Friend WithEvents cmbKostenstellen As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    ''' <summary>
    ''' NumericUpDown returns its Value as Decimal, clamped between its Minimum and Maximum, so it
    ''' needs converting before use as an integer count.
    ''' </summary>
    Friend WithEvents tbAnzahlNeuAnlage As NumericUpDown
    Friend WithEvents tbAnzahl As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents tbAnzahlBelegexemplar As TextBox
    Friend WithEvents lbGesAnzahl As Label
    Friend WithEvents cmdBuyBuch As Button
    Friend WithEvents CmdBuchAufteilung As Button
    Friend WithEvents chkBelegexemplar As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Lieferfirma As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPreis As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label38 As Label
    Friend WithEvents cmbBibliothek As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents lbAnzahlVerschenkterBuecher As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents TextBox3 As TextBox

    ''' <summary>
    ''' Shared means one flag for every instance of the control, not one per instance. Because it is
    ''' Public, any code in the program can set it. It starts as False.
    ''' </summary>
    Public Shared m_NeuLaden As Boolean = False
    ''' <summary>
    ''' Private state for the control's data. Like the fields below, it has no initializer and holds
    ''' Nothing until it is assigned.
    ''' </summary>
    Private m_ds As ISHDataSource

    Private m_Row As DataRow
    ''' <summary>
    ''' Two separate policy fields of the same type let one part of the control be checked against a
    ''' different policy from the issue and return part.
    ''' </summary>
    Private m_SecPol As LROOESecurityPolicy
    Private m_SecPol_EingabeAusgabe As LROOESecurityPolicy

    Private m_PlugInManager As PlugInManager

    ''' <summary>
    ''' The event has the standard sender and EventArgs signature. RaiseEvent on it does nothing
    ''' when no handler is attached, so raising it needs no null check.
    ''' </summary>
    Public Event EventLoadPersonaldaten As EventHandler

End Class
