' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting.Chart), which
' Mono lacks: a WinForms control that holds its chart areas, legends and series and draws the first
' area plainly, as bars (Bar: horizontal, Column: vertical) per series beside each other, one group
' per point, scaled to the largest value, with the axis titles and labels and a legend line; it saves
' what it shows as an image.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146)}

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        ' The designer brackets its settings with these; the stand-in draws from whatever is set
        ' when it paints, so it has nothing to defer.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Function PointCount() As Integer
            Dim count As Integer = 0
            For Each s As Series In Series
                count = Math.Max(count, s.Points.Count)
            Next
            Return count
        End Function

        Public Sub SaveImage(ByVal imageStream As Stream, ByVal format As ImageFormat)
            ' Where no encoder serves the format (EMF), Image.Save writes PNG, as the framework
            ' documents; libgdiplus throws instead, so the stand-in asks for PNG itself.
            If ImageCodecInfo.GetImageEncoders().All(Function(codec) codec.FormatID <> format.Guid) Then format = ImageFormat.Png
            Using image As New Bitmap(Width, Height)
                DrawToBitmap(image, New Rectangle(0, 0, Width, Height))
                image.Save(imageStream, format)
            End Using
        End Sub

        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ChartImageFormat)
            Dim formats As ImageFormat() = {ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Bmp, ImageFormat.Tiff, ImageFormat.Gif, ImageFormat.Emf}
            Using file As New FileStream(imageFileName, FileMode.Create)
                SaveImage(file, formats(format))
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim g As Graphics = e.Graphics
            Dim area As ChartArea = ChartAreas(0)
            Dim view As AxisScaleView = area.AxisX.ScaleView
            Dim first As Integer = 0
            Dim last As Integer = PointCount() - 1
            If view.IsZoomed Then
                first = Math.Max(first, CInt(view.Position) - 1)
                last = Math.Min(last, CInt(view.Position + view.Size) - 1)
            End If
            Dim top As Double = 0
            For Each s As Series In Series
                For i As Integer = first To Math.Min(last, s.Points.Count - 1)
                    top = Math.Max(top, s.Points(i).YValues(0))
                Next
            Next
            ' Value gridlines at a round step, about five of them.
            Dim stepY As Double = Math.Pow(10, Math.Floor(Math.Log10(Math.Max(top, 1) / 5)))
            For Each factor As Double In {1, 2, 5, 10}
                If top / (stepY * factor) <= 6 Then
                    stepY *= factor
                    Exit For
                End If
            Next
            top = Math.Max(stepY, Math.Ceiling(top / stepY) * stepY)

            Dim horizontal As Boolean = Series.Count > 0 AndAlso Series(0).ChartType = SeriesChartType.Bar
            Dim lineHeight As Integer = Font.Height
            Dim labelWidth As Single = 0
            For value As Double = 0 To top + stepY / 2 Step stepY
                labelWidth = Math.Max(labelWidth, g.MeasureString(value.ToString(), Font).Width)
            Next
            For i As Integer = first To last
                If horizontal Then labelWidth = Math.Max(labelWidth, g.MeasureString(Label(i), Font).Width)
            Next
            Dim plot As New Rectangle(CInt(lineHeight + labelWidth + 10), lineHeight + 10, 0, 0)
            plot.Width = Width - plot.Left - 20
            plot.Height = Height - plot.Top - 2 * lineHeight - 14
            If plot.Width < 10 OrElse plot.Height < 10 Then Return

            ' The category axis runs along the bottom, or up the left side for Bar.
            Dim slots As Integer = Math.Max(1, last - first + 1)
            Dim along As Integer = If(horizontal, plot.Height, plot.Width)
            Dim across As Integer = If(horizontal, plot.Width, plot.Height)
            Dim slot As Single = CSng(along / slots)
            Dim interval As Integer = CInt(area.AxisX.Interval)
            If interval < 1 Then interval = CInt(Math.Ceiling((If(horizontal, lineHeight, labelWidth) + 4) / slot))

            Using grid As New Pen(Color.LightGray), axisPen As New Pen(Color.Black), text As New SolidBrush(ForeColor)
                Dim centred As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For value As Double = 0 To top + stepY / 2 Step stepY
                    Dim at As Single = CSng(value / top * across)
                    If horizontal Then
                        g.DrawLine(grid, plot.Left + at, plot.Top, plot.Left + at, plot.Bottom)
                        g.DrawString(value.ToString(), Font, text, plot.Left + at, plot.Bottom + 4, centred)
                    Else
                        g.DrawLine(grid, plot.Left, plot.Bottom - at, plot.Right, plot.Bottom - at)
                        g.DrawString(value.ToString(), Font, text, plot.Left - 4, plot.Bottom - at, right)
                    End If
                Next
                For i As Integer = first To last
                    Dim start As Single = (i - first) * slot
                    Dim width As Single = slot * 0.8F / Math.Max(1, Series.Count)
                    For k As Integer = 0 To Series.Count - 1
                        If i >= Series(k).Points.Count Then Continue For
                        Dim length As Single = CSng(Series(k).Points(i).YValues(0) / top * across)
                        Dim offset As Single = start + slot * 0.1F + k * width
                        Using fill As New SolidBrush(Palette(k Mod Palette.Length))
                            If horizontal Then
                                g.FillRectangle(fill, plot.Left, plot.Bottom - offset - width, length, width)
                            Else
                                g.FillRectangle(fill, plot.Left + offset, plot.Bottom - length, width, length)
                            End If
                        End Using
                    Next
                    If (i - first) Mod interval = 0 Then
                        If horizontal Then
                            g.DrawString(Label(i), Font, text, plot.Left - 4, plot.Bottom - start - slot / 2, right)
                        Else
                            g.DrawString(Label(i), Font, text, plot.Left + start + slot / 2, plot.Bottom + 4, centred)
                        End If
                    End If
                Next
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)

                ' The category axis title goes beside its axis, the value axis title beside the other.
                Dim bottomTitle As String = If(horizontal, area.AxisY.Title, area.AxisX.Title)
                Dim sideTitle As String = If(horizontal, area.AxisX.Title, area.AxisY.Title)
                g.DrawString(bottomTitle, Font, text, plot.Left + plot.Width / 2.0F, plot.Bottom + lineHeight + 8, centred)
                g.TranslateTransform(2, plot.Top + plot.Height / 2.0F)
                g.RotateTransform(-90)
                g.DrawString(sideTitle, Font, text, 0, 0, centred)
                g.ResetTransform()

                ' The legend: a swatch and the name of each series, along the top.
                If Legends.Count > 0 Then
                    Dim x As Single = plot.Left
                    For k As Integer = 0 To Series.Count - 1
                        Using fill As New SolidBrush(Palette(k Mod Palette.Length))
                            g.FillRectangle(fill, x, 4, lineHeight, lineHeight)
                        End Using
                        g.DrawString(Series(k).Name, Font, text, x + lineHeight + 4, 4)
                        x += lineHeight + 16 + g.MeasureString(Series(k).Name, Font).Width
                    Next
                End If
            End Using
        End Sub

        ''' <summary>The category label of point i: the first series' label that has one.</summary>
        Private Function Label(ByVal i As Integer) As String
            For Each s As Series In Series
                If i < s.Points.Count AndAlso s.Points(i).AxisLabel <> "" Then Return s.Points(i).AxisLabel
            Next
            Return ""
        End Function
    End Class
End Namespace
