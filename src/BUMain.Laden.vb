' Sets up the BUMain plug-in control when it is built and loaded. The constructor creates empty
' caches and reads two inherited security policies. The Load handler then wires form and project
' events, binds the configured data source, makes sure the document category and words exist,
' builds the header and details controls, fills the filter combos and grids, and shows the details
' of the selected person. CheckDataSource must run before the category, word and data calls,
' because it is the only place here that assigns m_ds.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Xml
Imports System.Windows.Forms
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLProject
Imports ISH.XMLStructure.XMLDatabase
Imports ISH.XMLStructure.XMLDatabaseFields
Imports ISH.XMLStructure.XMLIntegrity
Imports ISH.XMLStructure.XMLOrganisation
Imports ISH.XMLStructure.XMLReports
Imports ISH.XMLStructure.XMLDocument
Imports ISH.XMLStructure.XMLDocumentCategories
Imports ISH.XMLStructure.XMLDocumentWords
Imports ISH.XMLStructure.XMLSQLStatements
Imports ISH.XMLStructure.XMLSQLActions
Imports ISH.XMLStructure.XMLSQLSubQueries
Imports ISH.XMLStructure.XMLSQLFilters
Imports ISH.XMLStructure.XMLSQLJoins
Imports ISH.XMLStructure.XMLSQLJoinFields
Imports ISH.XMLStructure.XMLSQLCalculatedFields
Imports ISH.XMLStructure.XMLLayouts
Imports ISH.XMLStructure.XMLModules
Imports ISH.XMLStructure.XMLForms
Imports ISH.XMLStructure.XMLFormParts
Imports ISH.XMLStructure.XMLFormPartDependency
Imports ISH.XMLStructure.XMLFormPartStandAlone
Imports ISH.XMLStructure.XMLFormFields
Imports ISH.XMLStructure.XMLUserGroup
Imports ISH.XMLStructure.XMLCommandLines
Imports ISH.XMLStructure.enumCrypt
Imports ISH.XMLStructure.XMLAssistantObjects
Imports ISH.XMLStructure.XMLAssistantNodes
Imports ISH.XMLStructure.XMLAssistantGraphNodes
Imports ISH.XMLStructure.XMLNoticeFields
Imports ISH.BLL
Imports ISH.BLL.FMDocuments
Imports ISH.BLL.LROOE
Imports ISH.BLL.FMDocumentCategories
Imports ISH.BLL.FMDocumentWords
Imports ISH.BLL.FMXMLProjects
Imports ISH.ISH2DEngine
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.PlugInLib

Partial Public Class BUMain
    Inherits ISH.PlugInLib.AbstractPlugInUC

    Public Sub New()
        m_SelectedGraphNode = Nothing
        m_EventsEnabled = True
        m_ImageCache = New Dictionary(Of String, System.Drawing.Image)
        m_SelectCache = New List(Of ISHGBase)
        m_ReportWindows = New Dictionary(Of Guid, FReports)

        InitializeComponent()

        ' Two separate policies are read, one for ProvidedName and one for the EingabeAusgabe
        ' name. Only m_SecPolicy is passed on to the header and details controls here.
        m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicy(ProvidedName)
        m_SecPol_EingabeAusgabe = LROOESecurityProvider.GetInheritedSecPolicy(ProvidedName_EingabeAusgabe)
        hlp.InitializeHelpNamespaceFromType(GetType(BUMain))
    End Sub

    Public Sub BUMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' InitializeControlState runs before any handler is attached or any data is bound.
        InitializeControlState()

        ' These subscriptions are added each time Load fires, so the control reacts when its
        ' hosting form closes and when the active project is switched.
        AddHandler ContainerForm.FormClosing, AddressOf ContainerFormClosing
        AddHandler XMLProject.ActiveProjectChanged, AddressOf ActiveProjectChanged
        'PlugInManager setzen
        m_PlugInManager = PlugInManager
        'Prüfung ob die benötigte Datasource vorhanden ist
        CheckDataSource()

        'Das Datagrid um automatisches Anzeigen von Spalten einstellen
        dgPersonal.AutoGenerateColumns = False
        'Das Datagrid um automatisches Anzeigen von Spalten einstellen
        dgBuecherauflistung.AutoGenerateColumns = False

        'Ermöglicht das Anlegen neuer Einträge
        CreateCategory(m_ds, CStr(DOC_CAT), ProvidedName, "BUCHERMANAGEMENT", ProvidedName)
        ' Both words use the DOC_CAT category that the preceding CreateCategory call sets up.
        CreateWord(m_ds, DOC_CAT, DOC_WID, "BUCHERMANAGEMENT")
        CreateWord(m_ds, DOC_CAT, DOC_WID_Allg, "BUCHERMANAGEMENT_Allgemein")

        'Aufruf des UC für den Kopf
        LoadHeader()

        'Rechtevergabe aufrufen
        ApplyRights()

        'Details aufrufen
        m_Details = New ucDetails(m_ds, Me.m_SecPolicy, False, Nothing, m_PlugInManager)
        ' The details control raises EventLoadPersonaldaten to make this control reload its person
        ' list through LoadDatenPersonal.
        AddHandler m_Details.EventLoadPersonaldaten, AddressOf LoadDatenPersonal
        panKUInv.Panel2.Controls.Add(m_Details)
        m_Details.Dock = DockStyle.Fill

        'Filter-Combobox laden
        LoadComboFilter()
        LoadComboFilterKategorie()
        LoadComboFilterTyp()
        'Bücherliste initial laden
        LoadData()

        'Zuweisung des externen Handlers
        RegisterExternalDelegate()

        ' Daten an Datasource weitergeben
        LoadStrukturPersonal()

        'Anzeigen der Daten durchführen
        LoadDatenPersonal()

        'Anzeige der Ausleihenden-Flags in der Dokumentenauflistung
        If dgPersonal.RowCount > 0 Then
            ' This assumes at least one selected row whenever the grid has rows. The bound
            ' DataRowView must carry the valuemember and vergebenAnText columns.
            Dim rowView As DataRowView = CType(dgPersonal.SelectedRows.Item(0).DataBoundItem, DataRowView)

            LoadDetaildatenZuPerson(CStr(rowView.Item("valuemember")), rowView.Item("vergebenAnText").ToString)
        End If

    End Sub

    Private Sub LoadHeader()
        'Aufruf des UC für den Kopf
        m_Header = New ucHeader()
        panTop.Controls.Add(m_Header)
        m_Header.Title = "Büchermanagement"
        ' The reports button is shown only when the policy grants read access.
        m_Header.ShowReports = m_SecPolicy.AllowRead
        m_Header.ShowHelp = True

        AddHandler m_Header.HelpClicked, AddressOf cmdHelp_Click
        AddHandler m_Header.ReportClicked, AddressOf Reports_Click 'Aufruf aller Berichte

        m_Header.Dock = DockStyle.Fill

    End Sub

    Private Sub CheckDataSource()
        ' Both the active project and a data source with the name set in My.Settings.DataSource
        ' must exist. If either is missing, nothing here disables anything, and m_ds is left
        ' unchanged.
        If Not XMLProject.ActiveProject Is Nothing AndAlso Not XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource) Is Nothing Then
            tabMain.Enabled = True
            panNoDataSource.Visible = False
            dgInv.Visible = True
            m_ds = XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)

            ' When a current XML document with a graph is open, its existing selection is passed
            ' to SelectedGraphElementsChanged, so the control reflects that selection right away.
            If Not ISH.XMLStructure.XMLDocument.XMLDoc.CurrentXMLDoc Is Nothing AndAlso Not ISH.XMLStructure.XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then
                SelectedGraphElementsChanged(ISH.XMLStructure.XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If
        End If
    End Sub

End Class
