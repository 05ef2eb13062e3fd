Imports System.IO
Imports ISH.XMLStructure

''' <summary>
''' Starts the plug-in the way the stand-in host does, on a fresh copy of the sample database, and
''' answers the message boxes it shows.
''' </summary>
Public Class TestHost
    Implements IDisposable

    Private Shared ReadOnly TestFolder As String = Path.GetDirectoryName(GetType(TestHost).Assembly.Location)
    Private Shared s_Template As String
    Private ReadOnly m_File As String
    Public ReadOnly Container As Form
    Public ReadOnly Main As BUMain
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next message boxes (Yes, OK...).</summary>
    Public Property Answer As DialogResult = DialogResult.Yes
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Sub New(Optional UserID As Integer = 1)
        If s_Template Is Nothing Then
            s_Template = Path.Combine(Path.GetTempPath, "GarlaRen-Vorlage-" & Guid.NewGuid.ToString & ".db")
            ISH.Host.Program.CreateDatabase(s_Template)
        End If
        m_File = Path.Combine(Path.GetTempPath, "GarlaRen-Test-" & Guid.NewGuid.ToString & ".db")
        File.Copy(s_Template, m_File)
        m_Timer.Start()
        Container = ISH.Host.Program.Start(m_File, UserID, Path.Combine(TestFolder, "GarlaRen.dll"))
        Container.Show()
        Application.DoEvents()
        Main = Container.Controls.OfType(Of BUMain).First
    End Sub

    Public ReadOnly Property ds As ISHDataSource
        Get
            Return XMLProject.ActiveProject.GetDataSource(GarlaRen.My.Settings.DataSource)
        End Get
    End Property

    ''' <summary>Opens the details pane, selects the book with InvNr in the list and returns the details.</summary>
    Public Function Details(InvNr As String) As ucDetails
        Main.panKUInv.Panel2Collapsed = False
        Main.dgInv.ClearSelection()
        Main.dgInv.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString = InvNr).Selected = True
        Application.DoEvents()
        Return Main.panKUInv.Panel2.Controls.OfType(Of ucDetails).First
    End Function

    Private ReadOnly m_DialogActions As New List(Of KeyValuePair(Of Type, Action(Of Form)))

    ''' <summary>Runs Action once on the next open window of type T (a modal dialog the plug-in shows).</summary>
    Public Sub WhenShown(Of T As Form)(Action As Action(Of T))
        m_DialogActions.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) Action(CType(f, T))))
    End Sub

    ''' <summary>Closes every open message box with Answer and keeps its text; hands dialogs to WhenShown.</summary>
    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x IsNot Container).ToList
            Dim handler = m_DialogActions.FirstOrDefault(Function(a) a.Key.IsInstanceOfType(f))
            If handler.Value IsNot Nothing Then
                m_DialogActions.Remove(handler)
                f.BeginInvoke(handler.Value, f)
            End If
        Next
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
            ' Mono draws the text itself and keeps it in the field msgbox_text.
            Messages.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f) & " " & f.Text)
            f.DialogResult = Answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Stop()
        ' Windows a test left open (reports, dialogs) would catch the next test's WhenShown.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Container).ToList
            f.Close()
        Next
        Container.Close()
        Container.Dispose()
        ds.Connection.Close()
        File.Delete(m_File)
    End Sub
End Class
