' Stand-in for the host's CAD plan (ISH.ISH2DEngine). The CAD engine is not rebuilt: a document of
' plain rectangles (rooms, books) in metres, drawn by PlanView, selectable with the mouse, that
' paints through the registered external-draw delegates.
Namespace ISH.ISHCollections
    Public Class ISHHashArrayList
        Inherits ArrayList
    End Class
End Namespace

Namespace ISH.ISH2DEngine.ISHGraphObjects

    Public Class ISHGBase
        Public Property GewerkID As Integer
        Public Property RKVId As String
        Public Property Bounds As RectangleF
    End Class

    Public Class ISHGraphNode
    End Class

End Namespace

Namespace ISH.ISH2DEngine.ISHDocuments

    Public Class ExternalDrawObjectsEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics

        Public Sub New(g As Graphics)
            Graphics = g
        End Sub
    End Class

    Public Class ISHGDocument
        Public Delegate Sub ExternalDrawObjects(sender As Object, e As ExternalDrawObjectsEventArgs)

        Public Const PixelProMeter As Single = 40
        Public ReadOnly Property Elements As New List(Of ISHGraphObjects.ISHGBase)
        Public ReadOnly Property SelectedObjects As New ISHCollections.ISHHashArrayList
        Public Property Rotation As Double
        Private ReadOnly m_Delegates As New SortedList(Of Integer, KeyValuePair(Of String, ExternalDrawObjects))

        Public Event SelectionChanged As EventHandler

        Public Sub SetExternalDrawObjectsDelegate(Key As String, Draw As ExternalDrawObjects, Order As Integer)
            Dim old = m_Delegates.Where(Function(d) d.Value.Key = Key).Select(Function(d) d.Key).ToList
            For Each o In old
                m_Delegates.Remove(o)
            Next
            m_Delegates(Order) = New KeyValuePair(Of String, ExternalDrawObjects)(Key, Draw)
        End Sub

        Public Function TransformPoint(Element As ISHGraphObjects.ISHGBase) As PointF
            Return New PointF(Element.Bounds.X * PixelProMeter, Element.Bounds.Y * PixelProMeter)
        End Function

        Public Function TransformDist2d(dx As Double, dy As Double) As Double
            Return Math.Sqrt(dx * dx + dy * dy) * PixelProMeter
        End Function

        Public Sub [Select](Elements As IEnumerable(Of ISHGraphObjects.ISHGBase))
            SelectedObjects.Clear()
            SelectedObjects.AddRange(Elements.ToList)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Draws the elements (selected ones highlighted), then every external delegate in order.</summary>
        Public Sub Paint(g As Graphics)
            For Each el In Elements
                Dim r = New RectangleF(el.Bounds.X * PixelProMeter, el.Bounds.Y * PixelProMeter, el.Bounds.Width * PixelProMeter, el.Bounds.Height * PixelProMeter)
                g.FillRectangle(If(SelectedObjects.Contains(el), Brushes.LightSkyBlue, If(el.GewerkID = 49, Brushes.WhiteSmoke, Brushes.Wheat)), r)
                g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                g.DrawString(el.RKVId, SystemFonts.DefaultFont, Brushes.Black, r.X + 2, r.Y + 2)
            Next
            For Each d In m_Delegates.Values
                d.Value.Invoke(Me, New ExternalDrawObjectsEventArgs(g))
            Next
        End Sub
    End Class

    ''' <summary>Shows a document; a click selects the element under the mouse (Ctrl adds to the selection).</summary>
    Public Class PlanView
        Inherits Panel
        Public ReadOnly Property Document As ISHGDocument

        Public Sub New(Doc As ISHGDocument)
            Document = Doc
            DoubleBuffered = True
            BackColor = Color.White
            AddHandler Doc.SelectionChanged, Sub() Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Document.Paint(e.Graphics)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit = Document.Elements.LastOrDefault(Function(el) el.Bounds.Contains(e.X / ISHGDocument.PixelProMeter, e.Y / ISHGDocument.PixelProMeter))
            Dim selection = If(ModifierKeys = Keys.Control, Document.SelectedObjects.Cast(Of ISHGraphObjects.ISHGBase).ToList, New List(Of ISHGraphObjects.ISHGBase))
            If hit IsNot Nothing AndAlso Not selection.Remove(hit) Then selection.Add(hit)
            Document.Select(selection)
        End Sub
    End Class

End Namespace
