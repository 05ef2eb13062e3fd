' Declares the designer-held half of a book-management plug-in user control that derives from
' AbstractPlugInUC and carries PlugInInfo and SecurityInfo attributes. The SecurityInfo attribute
' reads its key from the ProvidedName constant, because attribute arguments must be compile-time
' constants. The grids, filter boxes, buttons, context menus and grid columns are designer-created
' fields. The private state fields sit beside them, and Dispose releases the designer's component
' container before handing off to the base control.
Imports ISH
Imports ISH.BLL
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.ISH2DEngine
Imports ISH.XMLStructure.Interfaces.XMLInterfaces
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.BLL.InterfaceDefinitions
Imports ISH.BLL.LROOE
Imports RKVView.BLL
Imports GarlaRen.Layout
Imports LROOESecure
Imports System.Data.SqlClient.SqlDataReader
Imports LROOESecure.LROSecurity
Imports ISH.ADGV
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<PlugInInfo("Büchermanagement", False, "Büchermanagement")>
<SecurityInfo({BUMain.ProvidedName})>
Partial Public Class BUMain
    Inherits ISH.PlugInLib.AbstractPlugInUC

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer registered no non-visual components, so it is
        ' tested before use. Managed disposal also runs only when disposing is True, not when the
        ' call comes from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every path, including when disposing is False, so the base control always
        ' gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in this class bind to these controls through Handles clauses.
    ''' Friend keeps them reachable from designer code in the same assembly.
    ''' </summary>
    Friend WithEvents dgPersonal As ISH.ISH_DataGridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents dgBuecherauflistung As ISH.ISH_DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdPersRuckgabe As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel5 As FlowLayoutPanel
    Friend WithEvents DataGridFilterBox1 As ISH.DataGridFilterBox
    Friend WithEvents lbAnzahl As Label
    Friend WithEvents filterboxBuch As ISH.DataGridFilterBox
    Friend WithEvents chkAusgebbareBuecher As CheckBox
    Friend WithEvents cmsReportPers As ContextMenuStrip
    Friend WithEvents cmnuReportAusgabePerson As ToolStripMenuItem
    Friend WithEvents cmsReportAusgabebestaetigung As ContextMenuStrip
    Friend WithEvents AusgabebestätigungenAusdruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnuAlle As ToolStripMenuItem
    Friend WithEvents cmnuKeine As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents cmdReload As Button
    Friend WithEvents cmdReload2 As Button
    Friend WithEvents cmdEditBibliothek As Button
    ''' <summary>
    ''' These column fields belong to the designer's grid setup. colSelected and colGeloescht are
    ''' the only checkbox columns; every other column holds text.
    ''' </summary>
    Friend WithEvents colSelected As DataGridViewCheckBoxColumn
    Friend WithEvents colInventarnr As DataGridViewTextBoxColumn
    Friend WithEvents colFreieNr As DataGridViewTextBoxColumn
    Friend WithEvents colTitel As DataGridViewTextBoxColumn
    Friend WithEvents colAutor1 As DataGridViewTextBoxColumn
    Friend WithEvents colAutor2 As DataGridViewTextBoxColumn
    Friend WithEvents colVerlag As DataGridViewTextBoxColumn
    Friend WithEvents colStandort As DataGridViewTextBoxColumn
    Friend WithEvents colRoom As DataGridViewTextBoxColumn
    Friend WithEvents colVRaum As DataGridViewTextBoxColumn
    Friend WithEvents colEntlehner As DataGridViewTextBoxColumn
    Friend WithEvents colVerleihdatum As DataGridViewTextBoxColumn
    Friend WithEvents colArt As DataGridViewTextBoxColumn
    Friend WithEvents colBeschlagwortung As DataGridViewTextBoxColumn
    Friend WithEvents colPreis As DataGridViewTextBoxColumn
    Friend WithEvents colErscheinungsjahr As DataGridViewTextBoxColumn
    Friend WithEvents colHerausgeber1 As DataGridViewTextBoxColumn
    Friend WithEvents colHerausgeber2 As DataGridViewTextBoxColumn
    Friend WithEvents colISBN As DataGridViewTextBoxColumn
    Friend WithEvents colTyp As DataGridViewTextBoxColumn
    Friend WithEvents colLieferfirma As DataGridViewTextBoxColumn
    Friend WithEvents colKaufdatum As DataGridViewTextBoxColumn
    Friend WithEvents colSatus As DataGridViewTextBoxColumn
    Friend WithEvents colKategorie As DataGridViewTextBoxColumn
    Friend WithEvents colAnkaufsdatum As DataGridViewTextBoxColumn
    Friend WithEvents colBibliothek As DataGridViewTextBoxColumn
    Friend WithEvents colGeloescht As DataGridViewCheckBoxColumn
    Friend WithEvents colSpan As DataGridViewTextBoxColumn
    Friend WithEvents hlp As ISH.BLL.ISHHelpProvider


#Region "Variables"


    ''' <summary>
    ''' None of these fields is initialized here, so each reference field is Nothing and
    ''' m_EventsEnabled is False until other code assigns them.
    ''' </summary>
    Private m_SelectedGraphNode As ISHGraphNode
    Private m_EventsEnabled As Boolean
    Private m_ds As ISHDataSource
    Private m_SecPolicy As LROOESecurityPolicy
    Private m_SecPol_EingabeAusgabe As LROOESecurityPolicy
    Private m_Header As ucHeader
    Private m_Inventar As DataTable
    Private m_Details As ucDetails
    ''' <summary>
    ''' The dictionaries use unique keys. Calling Add with a string key that is already present
    ''' throws, while assigning through the indexer replaces the stored image.
    ''' </summary>
    Private m_ImageCache As Dictionary(Of String, Image)
    Private m_SelectCache As List(Of ISHGBase)
    Private m_PlugInManager As PlugInManager
#End Region

#Region "Konstanten"
    ''' <summary>
    ''' The policy name of the SecurityInfo attribute above. The umlaut spelling in PlugInInfo is
    ''' only the display name and is not this key.
    ''' </summary>
    Public Const ProvidedName As String = "Buechermanagement"
    ''' <summary>
    ''' The SecurityInfo attribute on the class names only ProvidedName, so this second key is not
    ''' part of that attribute.
    ''' </summary>
    Public Const ProvidedName_EingabeAusgabe As String = "Buechermanagement_EingabeAusgabe"

    ''' <summary>
    ''' These are Public Const values, so the compiler copies them into any code that reads them.
    ''' Code in another assembly keeps the old number until it is rebuilt.
    ''' </summary>
    Public Const DOC_CAT As Integer = 2085
    Public Const DOC_WID As Integer = 10
    Public Const DOC_WID_Allg As Integer = 15

#End Region

    ''' <summary>
    ''' Entries are keyed by Guid, so each FReports window needs its own Guid to be stored here
    ''' separately.
    ''' </summary>
    Private m_ReportWindows As Dictionary(Of Guid, FReports)

End Class
