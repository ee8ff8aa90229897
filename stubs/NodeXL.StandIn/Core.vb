' Stand-in for the NodeXL graph model (Smrf.NodeXL.Core), which can't be had here: a graph that
' holds the vertices, the edges and the per-vertex and per-edge values that the program puts in.
Namespace Smrf.NodeXL.Core
    Public Interface IVertex
        Property Name As String
        Property Tag As Object
    End Interface

    Public MustInherit Class GraphItem
        Public ReadOnly Values As New Dictionary(Of String, Object)
        Public Property Name As String
        Public Property Tag As Object

        Public Sub SetValue(key As String, value As Object)
            Values(key) = value
        End Sub

        Public Function GetValue(key As String) As Object
            Dim value As Object = Nothing
            Values.TryGetValue(key, value)
            Return value
        End Function
    End Class

    Public Class Vertex
        Inherits GraphItem
        Implements IVertex

        Friend ReadOnly IncidentEdges As New List(Of Edge)

        Public Property VertexName As String Implements IVertex.Name
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property

        Public Property VertexTag As Object Implements IVertex.Tag
            Get
                Return Tag
            End Get
            Set(value As Object)
                Tag = value
            End Set
        End Property

        Public ReadOnly Property AdjacentVertices As List(Of IVertex)
            Get
                Dim adjacent As New List(Of IVertex)
                For Each e As Edge In IncidentEdges
                    Dim other As IVertex = If(e.Vertex1 Is Me, e.Vertex2, e.Vertex1)
                    If Not adjacent.Contains(other) Then adjacent.Add(other)
                Next
                Return adjacent
            End Get
        End Property
    End Class

    Public Class Edge
        Inherits GraphItem

        Public ReadOnly Vertex1 As IVertex
        Public ReadOnly Vertex2 As IVertex
        Public ReadOnly IsDirected As Boolean

        Public Sub New(vertex1 As IVertex, vertex2 As IVertex, isDirected As Boolean)
            Me.Vertex1 = vertex1
            Me.Vertex2 = vertex2
            Me.IsDirected = isDirected
        End Sub
    End Class

    Public Class VertexCollection
        Inherits List(Of Vertex)
    End Class

    Public Class EdgeCollection
        Inherits List(Of Edge)

        Public Overloads Sub Add(edge As Edge)
            MyBase.Add(edge)
            For Each v As IVertex In {edge.Vertex1, edge.Vertex2}
                If TypeOf v Is Vertex Then CType(v, Vertex).IncidentEdges.Add(edge)
            Next
        End Sub
    End Class

    Public Class Graph
        Public ReadOnly Vertices As New VertexCollection
        Public ReadOnly Edges As New EdgeCollection
    End Class
End Namespace
