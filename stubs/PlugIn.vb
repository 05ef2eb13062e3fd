' Stand-in for the host's plug-in frame (ISH.PlugInLib): the base class a plug-in inherits, its
' attributes and the plug-in manager. Not the host's code.
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.XMLStructure.XMLDocument

Namespace ISH.PlugInLib

    Public Interface IPlugIn
        Property ContainerForm As Form
        Property PlugInManager As PlugInManager
        Function InitializePlugIn(GraphDoc As ISHGDocument, CurrXMLDoc As XMLDoc) As Boolean
        Function ShutDownPlugIn() As Boolean
    End Interface

    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute
        Public ReadOnly Property Name As String
        Public ReadOnly Property Caption As String

        Public Sub New(Name As String, Hidden As Boolean, Caption As String)
            Me.Name = Name
            Me.Caption = Caption
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SecurityInfoAttribute
        Inherits Attribute
        Public ReadOnly Property PolicyNames As String()

        Public Sub New(PolicyNames As String())
            Me.PolicyNames = PolicyNames
        End Sub
    End Class

    Public Class AbstractPlugInUC
        Inherits UserControl
        Implements IPlugIn

        Public Property ContainerForm As Form Implements IPlugIn.ContainerForm
        Public Property PlugInManager As PlugInManager Implements IPlugIn.PlugInManager
        Public Property ContainerFormMenu As New MenuStrip

        Public Overridable Function InitializePlugIn(GraphDoc As ISHGDocument, CurrXMLDoc As XMLDoc) As Boolean Implements IPlugIn.InitializePlugIn
            Return True
        End Function

        Public Overridable Function ShutDownPlugIn() As Boolean Implements IPlugIn.ShutDownPlugIn
            Return True
        End Function

        Public Overridable Sub InitializeContainerForm()
        End Sub

        Public Overridable Sub SelectedGraphElementsChanged(Elements As ISH.ISHCollections.ISHHashArrayList)
        End Sub

        Public Overridable Sub GraphDocChanged(GraphDoc As ISHGDocument)
        End Sub

        Public Overridable Sub XMLDocChanged(CurrXMLDoc As XMLDoc)
        End Sub
    End Class

    Public Class PlugInManager
        ''' <summary>The folder of the report definitions (one folder per report group).</summary>
        Public Shared Property ReportsPath As String = ""

        ''' <summary>The help target the last ShowHelp call was given.</summary>
        Public Shared Property LastHelpTarget As String

        Public Shared Sub ShowHelp(Owner As Control, Target As String)
            LastHelpTarget = Target
            MessageBox.Show(Owner, Target, "Hilfe")
        End Sub
    End Class

End Namespace
