' Stand-in for the host program: it creates the sample database when it is missing, makes it the
' active project's data source, signs in the user of the setting, loads the plug-in assembly, finds
' the class with PlugInInfo, opens it in a container window beside the plan window and shuts it down
' on close. Settings: ISH.Host.exe.config (appSettings).
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument

Namespace ISH.Host

    Public Module Program

        Public ReadOnly Property HostFolder As String = Path.GetDirectoryName(GetType(Program).Assembly.Location)

        Private Function Setting(Name As String, DefaultValue As String) As String
            Return If(ConfigurationManager.AppSettings(Name), DefaultValue)
        End Function

        Public Sub Main()
            Application.EnableVisualStyles()
            Dim container = Start(Path.Combine(HostFolder, Setting("Datenbank", "Beispiel.db")), CInt(Setting("Benutzer", "1")),
                                  Path.Combine(HostFolder, Setting("PlugIn", "GarlaRen.dll")))
            Dim plan As New Form With {.Text = "Plan", .Size = New Size(700, 500), .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
            Dim view As New PlanView(XMLDoc.CurrentXMLDoc.GraphDoc) With {.Dock = DockStyle.Fill}
            Dim menu As New MenuStrip With {.Dock = DockStyle.Top}
            ' "Plan neu laden": hands the plug-in the document and the active project again.
            menu.Items.Add("Plan neu laden", Nothing, Sub()
                                                          container.Controls.OfType(Of AbstractPlugInUC).First.XMLDocChanged(XMLDoc.CurrentXMLDoc)
                                                          XMLProject.ActiveProject = XMLProject.ActiveProject
                                                          view.Invalidate()
                                                      End Sub)
            plan.Controls.Add(view)
            plan.Controls.Add(menu)
            plan.Show()
            Application.Run(container)
        End Sub

        ''' <summary>Creates the database from the plug-in's tables and the host's sample.</summary>
        Public Sub CreateDatabase(DatabaseFile As String)
            Dim ds As New ISHDataSource(DatabaseFile)
            ds.RunScript(File.ReadAllText(Path.Combine(HostFolder, "BU_Tabellen.sql")))
            ds.RunScript(File.ReadAllText(Path.Combine(HostFolder, "Beispieldaten.sql")))
            ds.Connection.Close()
        End Sub

        ''' <summary>Does the host's part and returns the container window holding the plug-in.</summary>
        Public Function Start(DatabaseFile As String, UserID As Integer, PlugInFile As String) As Form
            If Not File.Exists(DatabaseFile) Then CreateDatabase(DatabaseFile)
            Dim ds As New ISHDataSource(DatabaseFile)
            LROOESecure.LROOESecurityProvider.SignIn(ds, UserID)
            PropertyService.DataSource = ds
            PlugInManager.ReportsPath = Path.Combine(HostFolder, "Berichte")

            Dim asm = Assembly.LoadFrom(PlugInFile)
            Dim settings = asm.GetTypes.First(Function(t) t.Name = "MySettings")
            Dim defaultSettings = settings.GetProperty("Default").GetValue(Nothing)
            Dim project As New XMLProject
            project.AddDataSource(CStr(settings.GetProperty("DataSource").GetValue(defaultSettings)), ds)
            XMLProject.ActiveProject = project
            XMLDoc.CurrentXMLDoc = New XMLDoc With {.GraphDoc = LoadPlan(ds)}

            Dim plugInType = asm.GetTypes.First(Function(t) GetType(AbstractPlugInUC).IsAssignableFrom(t) AndAlso t.GetCustomAttribute(Of PlugInInfoAttribute) IsNot Nothing)
            Dim plugIn = CType(Activator.CreateInstance(plugInType), AbstractPlugInUC)
            Dim container As New Form With {.Text = plugInType.GetCustomAttribute(Of PlugInInfoAttribute).Caption, .Size = New Size(1200, 850)}
            plugIn.ContainerForm = container
            plugIn.PlugInManager = New PlugInManager
            plugIn.Dock = DockStyle.Fill
            container.Controls.Add(plugIn)
            plugIn.InitializePlugIn(XMLDoc.CurrentXMLDoc.GraphDoc, XMLDoc.CurrentXMLDoc)
            AddHandler XMLDoc.CurrentXMLDoc.GraphDoc.SelectionChanged, Sub() plugIn.SelectedGraphElementsChanged(XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            AddHandler container.FormClosed, Sub() plugIn.ShutDownPlugIn()
            Return container
        End Function

        ''' <summary>The plan: each room of qrr_raum (GewerkID 49) in a row, the books (GewerkID 310, keyed by inventory number) below.</summary>
        Public Function LoadPlan(ds As ISHDataSource) As ISHGDocument
            Dim doc As New ISHGDocument
            Dim x As Single = 0.5
            For Each r As DataRow In ds.RunQuery("select RKV_ID from qrr_raum order by RKV_ID").Rows
                doc.Elements.Add(New ISHGBase With {.GewerkID = 49, .RKVId = r("RKV_ID").ToString, .Bounds = New RectangleF(x, 0.5, 3.5, 3)})
                x += 4
            Next
            x = 0.5
            For Each r As DataRow In ds.RunQuery("select InvNr from T_BU_INVENTAR where del is null or del=0 order by InvNr").Rows
                doc.Elements.Add(New ISHGBase With {.GewerkID = 310, .RKVId = r("InvNr").ToString, .Bounds = New RectangleF(x, 5, 2.5, 1)})
                x += 3
            Next
            Return doc
        End Function

    End Module

End Namespace
