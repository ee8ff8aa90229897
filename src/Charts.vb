' Builds per-band charts from the data in MDIMain.CurrentConfigSet on one Chart1 control, and lets
' the user zoom, scroll, copy and save the current chart. The cmbType combo chooses a chart
' routine. Each routine clears Chart1's areas and series, adds one area named "Default", fills a
' "2.4 GHz Band" and/or a "5.x GHz Band" series, and sets the same axis, cursor and scrollbar
' options. The zoom, scroll and interval handlers then work on ChartAreas(0) of whichever chart
' was drawn last. Any exception inside a chart routine is shown through ErrorBox.notify and logged
' as a MessageItem on the last controller.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing.Imaging

Public Class Charts

#Region "Composition of Chart1"
    ''' <summary>
    ''' Builds Chart1 at runtime with one chart area and a fixed size and position, then adds it to
    ''' the form's controls. The chart routines later replace this area, so only the control itself
    ''' carries over.
    ''' </summary>
    Public Sub CreateChart1()
        Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Chart1.ChartAreas.Add(ChartArea1)
        Chart1.Size = New System.Drawing.Size(941, 539)
        Chart1.Location = New System.Drawing.Point(16, 15)
        Chart1.Margin = New System.Windows.Forms.Padding(4)
        ' Without this AddRange the chart exists but is never shown on the form.
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Chart1})
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' Setting both combos to index 0 raises their SelectedIndexChanged handlers. On load this
    ''' resets the zoom and draws the ChannelUtilization chart, so the form opens with a chart
    ''' already drawn.
    ''' </summary>
    Private Sub Charts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbZoom.SelectedIndex = 0
        cmbType.SelectedIndex = 0
    End Sub
#End Region

#Region "Chart Functions n' Sub"

    ''' <summary>
    ''' Chooses which series ClientSNRCount draws: Band11b gives the 2.4 GHz series, Band11a the 5.x
    ''' GHz series, and Band11ab both.
    ''' </summary>
    Public Enum band
        Band11b
        Band11a
        Band11ab
    End Enum

#End Region

#Region "Charts"

    ''' <summary>
    ''' Draws one bar pair per access point: total utilization of slot(0) in the 2.4 GHz series and
    ''' of slot(1) in the 5.x GHz series, with each AP's name on the X axis.
    ''' </summary>
    Public Sub ChannelUtilization()
        Try
            ' VB array bounds are upper indices, so each array is bounded at Count - 1 to hold one
            ' element per aps_namelist entry, and DataBindXY binds every element.
            Dim c24(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As Double
            Dim c5x(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As Double
            Dim n(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As String
            Dim x As Integer = 0
            Dim y As Object = MDIMain.CurrentConfigSet.aps_namelist.Count
            Dim z As Object = MDIMain.CurrentConfigSet.aps.Count
            ' Each entry's Value is the key into aps, so the arrays follow aps_namelist order.
            ' Position x is shared by n, c24 and c5x, which keeps each name aligned with its two
            ' values.
            For Each i In MDIMain.CurrentConfigSet.aps_namelist
                n(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).Name
                c24(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).slot(0).TotalUtilization
                c5x(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).slot(1).TotalUtilization
                x = x + 1
            Next
            Dim series As Series = New Series
            Dim series1 As Series = New Series
            series1.Name = "5.x GHz Band"
            series.Name = "2.4 GHz Band"
            ' Clearing and re-adding the area and series throws away the previous chart, so
            ' switching chart types never stacks old data on the new chart.
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            Chart1.Series.Add(series)
            Chart1.Series.Add(series1)
            'Chart Information'
            Chart1.ChartAreas(0).AxisX.Title = "AP Names"
            Chart1.ChartAreas(0).AxisY.Title = "Total Utilization"
            Chart1.Series("2.4 GHz Band").ChartType = SeriesChartType.Bar
            Chart1.Series("5.x GHz Band").ChartType = SeriesChartType.Bar
            ' DataBindXY makes one point per array element, in array order, so point x below
            ' belongs to the AP at position x.
            Chart1.Series("2.4 GHz Band").Points.DataBindXY(n, c24)
            Chart1.Series("5.x GHz Band").Points.DataBindXY(n, c5x)
            ' These fit styles let the chart shrink, stagger, rotate or wrap the AP names when
            ' many bars crowd the axis.
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            ' Turning on the cursor selection and zoomable scale view lets the user drag across
            ' the X axis to zoom. The scrollbar set below then moves through the zoomed view.
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            'Data Tip'
            For x = 0 To (MDIMain.CurrentConfigSet.aps_namelist.Count - 1)
                Chart1.Series("5.x GHz Band").Points(x).ToolTip = n(x)
                Chart1.Series("2.4 GHz Band").Points(x).ToolTip = n(x)
            Next
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is this method, so the message names the chart routine
            ' that failed.
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Channel Utilization Chart" & vbNewLine & ex.StackTrace)
            ' Indexing controllers by its Count takes the last entry, because the collection is
            ' read from 1 to Count elsewhere in this class.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the client SNR histogram of every named controller and draws it as columns for the
    ''' band chosen by the caller.
    ''' </summary>
    Public Sub ClientSNRCount(ByVal band As Object)
        Try
            ' Only indexes 0 to 9 are filled and drawn, one per SNR bucket.
            Dim c24(10) As Double
            Dim c5x(10) As Double
            Dim n(10) As String
            Dim x As Integer
            Dim y As Integer
            Dim z As Integer = 0
            ' Controllers are indexed from 1 to Count. Those with an empty Name are skipped, so
            ' they add nothing to the totals.
            For y = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(y).Name <> "" Then
                    For x = 0 To 9
                        ' Each bucket is labeled in steps of 5 dB. For example, x = 3 gives "15
                        ' dB", and the labels run from "0 dB" to "45 dB".
                        n(x) = x * 5 & " dB"
                        ' The controller arrays are read from index 1 to 10 while the chart arrays
                        ' use 0 to 9. The += adds up across controllers, so with two named
                        ' controllers whose ClientSNRB(1) are 4 and 6, c24(0) becomes 10.
                        c24(x) += MDIMain.CurrentConfigSet.controllers(y).ClientSNRB(x + 1)
                        c5x(x) += MDIMain.CurrentConfigSet.controllers(y).ClientSNRA(x + 1)
                    Next
                End If
            Next
            Dim series As Series = New Series
            Dim series1 As Series = New Series
            series1.Name = "5.x GHz Band"
            series.Name = "2.4 GHz Band"
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            ' Only the series for the chosen band is added to the chart, so the Series("...")
            ' lookups inside each case refer only to a series added in that same case.
            Select Case band
                Case band.band11b
                    Chart1.Series.Add(series)
                    Chart1.Series("2.4 GHz Band").ChartType = SeriesChartType.Column
                    For x = 0 To 9
                        ' AddXY appends points in order, so Points(x) on the next line is the
                        ' point just added. Its tooltip shows the bucket's client count.
                        Chart1.Series("2.4 GHz Band").Points.AddXY(n(x), c24(x))
                        Chart1.Series("2.4 GHz Band").Points(x).ToolTip = c24.GetValue(x)
                    Next
                Case band.band11a
                    Chart1.Series.Add(series1)
                    Chart1.Series("5.x GHz Band").ChartType = SeriesChartType.Column
                    For x = 0 To 9
                        Chart1.Series("5.x GHz Band").Points.AddXY(n(x), c5x(x))
                        Chart1.Series("5.x GHz Band").Points(x).ToolTip = c5x.GetValue(x)
                    Next
                Case band.band11ab
                    ' The 5.x series is added before the 2.4 series here, so the legend and column
                    ' order differ from the single-band cases.
                    Chart1.Series.Add(series1)
                    Chart1.Series.Add(series)
                    Chart1.Series("2.4 GHz Band").ChartType = SeriesChartType.Column
                    Chart1.Series("5.x GHz Band").ChartType = SeriesChartType.Column
                    For x = 0 To 9
                        Chart1.Series("2.4 GHz Band").Points.AddXY(n(x), c24(x))
                        Chart1.Series("5.x GHz Band").Points.AddXY(n(x), c5x(x))
                        Chart1.Series("5.x GHz Band").Points(x).ToolTip = c5x.GetValue(x)
                        Chart1.Series("2.4 GHz Band").Points(x).ToolTip = c24.GetValue(x)
                    Next
            End Select
            Chart1.ChartAreas(0).AxisX.Title = "SNR Ranges"
            Chart1.ChartAreas(0).AxisY.Title = "Client Count"
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            ' An interval of 1 labels every bucket. A minimum of 0 keeps the first bucket from
            ' being cut off at the left edge.
            Chart1.ChartAreas(0).AxisX.Interval = 1
            Chart1.ChartAreas(0).AxisX.Minimum = 0

        Catch ex As Exception
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Channel Utilization Chart" & vbNewLine & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

    ''' <summary>
    ''' Draws one bar pair per access point, counting the nearChannel entries of slot(0) for 2.4 GHz
    ''' and of slot(1) for 5.x GHz. It uses the same layout, binding and tooltips as
    ''' ChannelUtilization.
    ''' </summary>
    Public Sub NearbyCount()
        Try
            ' Same sizing as ChannelUtilization; each value is a count of
            ' nearChannel entries per slot.
            Dim c24(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As Double
            Dim c5x(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As Double
            Dim n(MDIMain.CurrentConfigSet.aps_namelist.Count - 1) As String
            Dim x As Integer = 0
            Dim y As Integer = 0
            Dim z As Integer = 0
            For Each i In MDIMain.CurrentConfigSet.aps_namelist
                n(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).Name
                ' The value is the number of entries in nearChannel, not any value stored in them.
                ' For example, three neighbors on slot(0) plot as 3.
                c24(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).slot(0).nearChannel.Count
                c5x(x) = MDIMain.CurrentConfigSet.aps.Item(i.Value).slot(1).nearChannel.Count
                x = x + 1
            Next
            Dim series As Series = New Series
            Dim series1 As Series = New Series
            series1.Name = "5.x GHz Band"
            series.Name = "2.4 GHz Band"
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            Chart1.Series.Add(series)
            Chart1.Series.Add(series1)
            'Chart Information'
            Chart1.ChartAreas(0).AxisX.Title = "AP Names"
            Chart1.ChartAreas(0).AxisY.Title = "Neighbor Count"
            Chart1.Series("2.4 GHz Band").ChartType = SeriesChartType.Bar
            Chart1.Series("5.x GHz Band").ChartType = SeriesChartType.Bar
            ' As in ChannelUtilization, binding the arrays makes point x match AP position x for
            ' the tooltip loop below.
            Chart1.Series("2.4 GHz Band").Points.DataBindXY(n, c24)
            Chart1.Series("5.x GHz Band").Points.DataBindXY(n, c5x)
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            'Data Tip'
            For x = 0 To (MDIMain.CurrentConfigSet.aps_namelist.Count - 1)
                Chart1.Series("5.x GHz Band").Points(x).ToolTip = n(x)
                Chart1.Series("2.4 GHz Band").Points(x).ToolTip = n(x)
            Next
        Catch ex As Exception
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Channel Utilization Chart" & vbNewLine & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

#End Region


#Region "Controls Events"

    ''' <summary>
    ''' Moves the zoomed X-axis view back by one small step. This only has a visible effect once a
    ''' zoom is active.
    ''' </summary>
    Private Sub btnZoomLess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomLess.Click
        Chart1.ChartAreas(0).AxisX.ScaleView.Scroll(ScrollType.SmallDecrement)
    End Sub

    ''' <summary>
    ''' Moves the zoomed X-axis view forward by one small step.
    ''' </summary>
    Private Sub btnZoomMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomMore.Click
        Chart1.ChartAreas(0).AxisX.ScaleView.Scroll(ScrollType.SmallIncrement)
    End Sub

    ''' <summary>
    ''' Jumps the view to the start of the X axis.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.Click
        Chart1.ChartAreas(0).AxisX.ScaleView.Scroll(ScrollType.First)
    End Sub

    ''' <summary>
    ''' Jumps the view to the end of the X axis.
    ''' </summary>
    Private Sub btnBotton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBotton.Click
        Chart1.ChartAreas(0).AxisX.ScaleView.Scroll(ScrollType.Last)
    End Sub

    ''' <summary>
    ''' Index 0 shows the whole axis. The other indexes zoom to a view from position 1 to 10, 25, 50
    ''' or 100, so a chart with more points can then be scrolled.
    ''' </summary>
    Private Sub cmbZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZoom.SelectedIndexChanged
        Select Case cmbZoom.SelectedIndex
            Case 0
                Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
            Case 1
                Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(1, 10)
            Case 2
                Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(1, 25)
            Case 3
                Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(1, 50)
            Case 4
                Chart1.ChartAreas(0).AxisX.ScaleView.Zoom(1, 100)
        End Select
    End Sub

    ''' <summary>
    ''' Sets how often X-axis labels appear. Redrawing a chart that sets Interval to 1 overrides
    ''' this value.
    ''' </summary>
    Private Sub numInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numInterval.ValueChanged
        Chart1.ChartAreas(0).AxisX.Interval = numInterval.Value
    End Sub

    ''' <summary>
    ''' The combo index picks the chart routine. Items 5 to 7 share ClientSNRCount and differ only
    ''' in the band they pass, so reordering the combo items means changing this mapping too.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Select Case cmbType.SelectedIndex
            Case 0
                ChannelUtilization()
            Case 1
                PowerLevelsDistribution()
            Case 2
                ChannelDistribution2()
            Case 3
                ChannelDistribution5()
            Case 4
                NearbyCount()
            Case 5
                ClientSNRCount(band.Band11b)
            Case 6
                ClientSNRCount(band.Band11a)
            Case 7
                ClientSNRCount(band.Band11ab)
        End Select
    End Sub

    ''' <summary>
    ''' Draws, for power levels 1 to 8, how many radios sit at each level, summed over all
    ''' controllers. PowerCount row 0 is the 2.4 GHz band and row 1 the 5.x GHz band.
    ''' </summary>
    Public Sub PowerLevelsDistribution()
        Dim sum24Total As Integer 'These are integers since we are counting number of Radios'
        Dim sum5Total As Integer
        Dim x As Integer = 0
        Dim n As Integer

        Try
            Dim XYSeries As Series = New Series
            Dim XYSeries1 As Series = New Series
            XYSeries1.Name = "5.x GHz Band"
            XYSeries.Name = "2.4 GHz Band"
            'Clearing Everything
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            Chart1.Series.Add(XYSeries)
            Chart1.Series.Add(XYSeries1)

            'Common Chart information'
            Chart1.ChartAreas(0).AxisX.Title = "Power Levels"
            Chart1.ChartAreas(0).AxisY.Title = "Radio Count"
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            Chart1.ChartAreas(0).AxisX.Interval = 1
            Chart1.ChartAreas(0).AxisX.Minimum = 0

            ' For each level the sums are built over controllers 1 to Count and reset to 0 after
            ' plotting. For example, counts of 4 and 2 at level 3 give one 2.4 GHz point labeled "
            ' 3" with value 6.
            For x = 1 To 8
                For n = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    sum24Total += MDIMain.CurrentConfigSet.controllers(n).PowerCount(0, x)
                    sum5Total += MDIMain.CurrentConfigSet.controllers(n).PowerCount(1, x)
                Next
                ' Str puts a leading space before positive numbers, so the axis labels read " 1"
                ' to " 8".
                Chart1.Series("2.4 GHz Band").Points.AddXY(Str(x), sum24Total)
                Chart1.Series("5.x GHz Band").Points.AddXY(Str(x), sum5Total)
                ' Points are appended starting at level 1, so level x is at point index x - 1.
                Chart1.Series("2.4 GHz Band").Points(x - 1).ToolTip = sum24Total
                Chart1.Series("5.x GHz Band").Points(x - 1).ToolTip = sum5Total
                sum24Total = 0
                sum5Total = 0
            Next
            'Money label'
            Chart1.Series("5.x GHz Band").LabelFormat = "$#,##0.00;($#,##0.00);Zero"
            Chart1.Series("2.4 GHz Band").LabelFormat = "$#,##0.00;($#,##0.00);Zero"
        Catch ex As Exception
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Power Levels Chart" & vbNewLine & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

    ''' <summary>
    ''' Draws how many radios use each 2.4 GHz channel from 1 to 14, summed over all controllers
    ''' from ChannelB.
    ''' </summary>
    Public Sub ChannelDistribution2()
        Dim sumTotal As Integer 'Integers since we are counting '
        Dim sum5Total As Integer
        Dim x As Integer = 0
        Dim n As Integer

        Try
            Dim XYSeries As Series = New Series
            XYSeries.Name = "2.4 GHz Band"
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            Chart1.Series.Add(XYSeries)
            'Common Chart information'
            Chart1.ChartAreas(0).AxisX.Title = "Channels"
            Chart1.ChartAreas(0).AxisY.Title = "Radio Count"
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            Chart1.Series("2.4 GHz Band").LabelFormat = "$#,##0.00;($#,##0.00);Zero"
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            Chart1.ChartAreas(0).AxisX.Interval = 1

            'Chart information'
            For x = 1 To 14
                For n = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    sumTotal += MDIMain.CurrentConfigSet.controllers(n).ChannelB(x)
                    sum5Total += MDIMain.CurrentConfigSet.controllers(n).ChannelB(x)
                Next
                If sumTotal > 0 Then
                    Chart1.Series("2.4 GHz Band").Points.AddXY(Str(x), sumTotal)
                End If
                ' The total is reset after each channel so the sum does not carry over into the
                ' next one.
                sumTotal = 0
            Next

        Catch ex As Exception
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Channel Distribution 2.4Ghz Chart" & vbNewLine & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

    ''' <summary>
    ''' Draws how many radios use each 5 GHz channel slot, summed over all controllers from
    ''' ChannelA. Slots 1 to 29 are plotted in order.
    ''' </summary>
    Public Sub ChannelDistribution5()
        Dim sumTotal As Integer 'Integers since we are counting '
        Dim x As Integer = 0
        Dim n As Integer

        Try
            Dim XYSeries1 As Series = New Series
            XYSeries1.Name = "5.x GHz Band"
            Chart1.ChartAreas.Clear()
            Chart1.ChartAreas.Add("Default")
            Chart1.Series.Clear()
            Chart1.Series.Add(XYSeries1)
            'Common Chart information'
            Chart1.ChartAreas(0).AxisX.Title = "Channels"
            Chart1.ChartAreas(0).AxisY.Title = "Radio Count"
            'Chart information'
            For x = 1 To 29
                For n = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    sumTotal += MDIMain.CurrentConfigSet.controllers(n).ChannelA(x)
                Next
                If sumTotal > 0 Then
                    Chart1.Series("5.x GHz Band").Points.AddXY(Str(ChannelToIndex(x)), sumTotal)
                End If
                sumTotal = 0
            Next
            ' These axis and scrollbar settings come after the points are added. They give the
            ' same look as the other charts.
            Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.DecreaseFont Or LabelAutoFitStyles.StaggeredLabels Or LabelAutoFitStyles.LabelsAngleStep30 Or LabelAutoFitStyles.WordWrap
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 5
            Chart1.ChartAreas(0).AxisX.LabelAutoFitMinFontSize = 12
            Chart1.ChartAreas(0).AxisX.IsLabelAutoFit = True
            Chart1.Series("5.x GHz Band").LabelFormat = "$#,##0.00;($#,##0.00);Zero"
            Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            'Scrollbar'
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            Chart1.ChartAreas(0).AxisX.ScrollBar.Size = 5
            Chart1.ChartAreas(0).AxisX.Interval = 1

        Catch ex As Exception
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to feedback@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Channel Distribution 5GHz Chart" & vbNewLine & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, ("Exception catch parsing file " & method)))
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Renders the chart as a BMP into memory, then decodes it into a Bitmap for the clipboard.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim ms As New MemoryStream()
        Chart1.SaveImage(ms, ImageFormat.Bmp)
        ' SetImage files it as an image; under Mono, SetDataObject leaves a bare Bitmap with no format.
        Clipboard.SetImage(New Bitmap(ms))
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' FilterIndex is 1-based, so 2 makes JPEG the first choice. RestoreDirectory puts the
        ' working directory back after the dialog closes.
        Dim savefile As New SaveFileDialog()
        savefile.Filter = "Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|EMF (*.emf)|*.emf|PNG (*.png)|*.png|GIF (*.gif)|*.gif|TIFF (*.tif)|*.tif"
        savefile.FilterIndex = 2
        savefile.RestoreDirectory = True
        If savefile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The format comes from the file name's ending. EndsWith is case-sensitive here, so a
            ' name ending in ".PNG", or in an unlisted extension, keeps the Bmp default.
            Dim ChartImageType As ChartImageFormat = ChartImageFormat.Bmp
            If savefile.FileName.EndsWith("bmp") Then
                ChartImageType = ChartImageFormat.Bmp
            ElseIf savefile.FileName.EndsWith("jpg") Then
                ChartImageType = ChartImageFormat.Jpeg
            ElseIf savefile.FileName.EndsWith("emf") Then
                ChartImageType = ChartImageFormat.Emf
            ElseIf savefile.FileName.EndsWith("gif") Then
                ChartImageType = ChartImageFormat.Gif
            ElseIf savefile.FileName.EndsWith("png") Then
                ChartImageType = ChartImageFormat.Png
            ElseIf savefile.FileName.EndsWith("tif") Then
                ChartImageType = ChartImageFormat.Tiff
            End If
            ' The chart is saved in its current state, so any zoom or scroll view the user has set
            ' is part of the saved image.
            Chart1.SaveImage(savefile.FileName, ChartImageType)
        End If
    End Sub
End Class
