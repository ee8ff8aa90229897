' Stand-in for the NodeXL WPF graph control (Smrf.NodeXL.Visualization.Wpf), which can't be had
' here: a WinForms panel that holds the graph and draws its vertices on a circle, with the edges
' between them, in each vertex's colour, when DrawGraph is called.
Imports Smrf.NodeXL.Core
Imports Smrf.NodeXL.Layouts

Namespace Smrf.NodeXL.Visualization.Wpf
    Public Module ReservedMetadataKeys
        Public Const PerVertexShape As String = "PerVertexShape"
        Public Const PerColor As String = "PerColor"
        Public Const PerVertexRadius As String = "PerVertexRadius"
        Public Const PerVertexToolTip As String = "PerVertexToolTip"
        Public Const EdgeWeight As String = "EdgeWeight"
    End Module

    Public Enum VertexShape
        Circle
        Sphere
    End Enum

    Public Enum MouseMode
        [Select]
        ZoomOut
    End Enum

    Public Class GraphPane
        Inherits Panel
    End Class

    Public Class NodeXLControl
        Inherits Panel

        Public Property Graph As New Graph
        Public Shadows Property Layout As LayoutBase = New FruchtermanReingoldLayout
        Public Property GraphZoom As Double = 1
        Public Property GraphScale As Double = 1
        Public Property MouseMode As MouseMode = MouseMode.Select
        Public Property ShowVertexToolTips As Boolean
        Public ReadOnly Property IsLayingOutGraph As Boolean = False

        Public ReadOnly Property IsLoaded As Boolean
            Get
                Return IsHandleCreated
            End Get
        End Property

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub ClearGraph()
            Graph = New Graph
            Invalidate()
        End Sub

        Public Sub DrawGraph(layOutAgain As Boolean)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim count As Integer = Graph.Vertices.Count
            If count = 0 Then Return
            Dim places As New Dictionary(Of IVertex, PointF)
            Dim radius As Single = CSng(Math.Min(Width, Height) / 2 - 20) * CSng(GraphZoom)
            For i As Integer = 0 To count - 1
                Dim angle As Double = 2 * Math.PI * i / count
                places(Graph.Vertices(i)) = New PointF(CSng(Width / 2 + radius * Math.Cos(angle)), CSng(Height / 2 + radius * Math.Sin(angle)))
            Next
            For Each edge As Edge In Graph.Edges
                Dim colour As Object = edge.GetValue(PerColor)
                Using pen As New Pen(If(TypeOf colour Is Color, CType(colour, Color), Color.Gray))
                    e.Graphics.DrawLine(pen, places(edge.Vertex1), places(edge.Vertex2))
                End Using
            Next
            For Each v As Vertex In Graph.Vertices
                Dim colour As Object = v.GetValue(PerColor)
                Dim size As Single = CSng(4 * GraphScale)
                Using brush As New SolidBrush(If(TypeOf colour Is Color, CType(colour, Color), Color.Blue))
                    e.Graphics.FillEllipse(brush, places(v).X - size, places(v).Y - size, 2 * size, 2 * size)
                End Using
                e.Graphics.DrawString(v.Name, Font, Brushes.Black, places(v).X + size, places(v).Y)
            Next
        End Sub
    End Class
End Namespace
