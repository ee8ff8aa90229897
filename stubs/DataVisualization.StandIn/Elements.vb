' Stand-in for the parts of the .NET chart control (System.Windows.Forms.DataVisualization.Charting),
' which Mono lacks: the chart areas with their axes, zoom view, scroll bar and cursor settings, the
' legends, and the series with their points, each held as the program sets them for Chart to draw.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting
    Public Enum SeriesChartType
        Bar
        Column
    End Enum

    <Flags>
    Public Enum LabelAutoFitStyles
        DecreaseFont = 1
        StaggeredLabels = 2
        LabelsAngleStep30 = 4
        WordWrap = 8
    End Enum

    Public Enum ScrollBarButtonStyles
        SmallScroll
    End Enum

    Public Enum ScrollType
        SmallIncrement
        SmallDecrement
        First
        Last
    End Enum

    Public Enum ChartImageFormat
        Jpeg
        Png
        Bmp
        Tiff
        Gif
        Emf
    End Enum

    ''' <summary>A chart element found by its name in the chart's collections.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart
    End Class

    ''' <summary>The chart's areas, legends or series: reached by index or name; a change redraws the chart.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Chart = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner)
        End Sub

        Public Overloads Function Add(ByVal name As String) As ChartArea
            Dim area As New ChartArea With {.Name = name}
            Add(area)
            Return area
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property CursorX As New Cursor

        Public Sub New()
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
        End Sub
    End Class

    Public Class Axis
        Friend ReadOnly Area As ChartArea
        Private _interval As Double

        Public Property Title As String = ""
        Public Property Minimum As Double = Double.NaN
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public ReadOnly Property ScaleView As AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar

        Friend Sub New(ByVal area As ChartArea)
            Me.Area = area
            ScaleView = New AxisScaleView(Me)
        End Sub

        ''' <summary>Every how many points the category axis shows a label; 0 lets the chart choose.</summary>
        Public Property Interval As Double
            Get
                Return _interval
            End Get
            Set(ByVal value As Double)
                _interval = value
                Redraw()
            End Set
        End Property

        Friend Sub Redraw()
            If Area.Chart IsNot Nothing Then Area.Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The part of the category axis shown: positions Position to Position + Size (points count
    ''' from 1), or all of it while not zoomed.
    ''' </summary>
    Public Class AxisScaleView
        Private ReadOnly axis As Axis

        Public Property Zoomable As Boolean
        Friend ReadOnly Property Position As Double = Double.NaN
        Friend ReadOnly Property Size As Double = Double.NaN

        Friend Sub New(ByVal axis As Axis)
            Me.axis = axis
        End Sub

        Friend ReadOnly Property IsZoomed As Boolean
            Get
                Return Not Double.IsNaN(_Size)
            End Get
        End Property

        Public Sub Zoom(ByVal viewStart As Double, ByVal viewEnd As Double)
            _Position = viewStart
            _Size = viewEnd - viewStart
            axis.Redraw()
        End Sub

        Public Sub ZoomReset()
            _Position = Double.NaN
            _Size = Double.NaN
            axis.Redraw()
        End Sub

        ''' <summary>Moves a zoomed view by one point, or to the first or last points.</summary>
        Public Sub Scroll(ByVal scrollType As ScrollType)
            If Not IsZoomed Then Return
            Dim last As Double = If(axis.Area.Chart Is Nothing, 1, axis.Area.Chart.PointCount) - _Size
            Select Case scrollType
                Case ScrollType.SmallIncrement
                    _Position += 1
                Case ScrollType.SmallDecrement
                    _Position -= 1
                Case ScrollType.First
                    _Position = 1
                Case ScrollType.Last
                    _Position = last
            End Select
            _Position = Math.Max(1, Math.Min(_Position, last))
            axis.Redraw()
        End Sub
    End Class

    ''' <summary>The scroll bar settings of a zoomed axis; the stand-in scrolls through ScaleView.Scroll only.</summary>
    Public Class AxisScrollBar
        Public Property IsPositionedInside As Boolean = True
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property Size As Double = 14
    End Class

    ''' <summary>The user cursor and selection settings of a chart area, held as set.</summary>
    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property LabelFormat As String = ""
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double()
        Public Property ToolTip As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Adds a point labelled by xValue on the category axis; returns its index.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint With {.AxisLabel = If(xValue Is Nothing, "", xValue.ToString()), .YValues = {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function

        ''' <summary>Replaces the points by one per element of xValue, paired with yValue's elements.</summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal yValue As IEnumerable)
            Clear()
            Dim y As IEnumerator = yValue.GetEnumerator()
            For Each x As Object In xValue
                y.MoveNext()
                AddXY(x, y.Current)
            Next
        End Sub
    End Class
End Namespace
