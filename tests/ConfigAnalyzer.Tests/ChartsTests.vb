Imports System.Windows.Forms.DataVisualization.Charting
Imports Config_Analyzer.My

''' <summary>
''' The Charts window on a loaded set, opened from MDIMain's toolbar: each chart type picked in
''' cmbType fills its series from the set, and Copy puts the chart on the clipboard.
''' </summary>
Public Class ChartsTests

    Private ReadOnly parent As MDIMain = MyProject.Forms.MDIMain

    Public Sub New()
        parent.Show()
    End Sub

    <Fact>
    Public Sub EachChartTypeDrawsTheSetsValuesAndCopyPutsTheChartOnTheClipboard()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        parent.toolCharts.PerformClick()
        Dim form As Charts = MyProject.Forms.Charts

        ' The window opens on the channel utilisation per AP (12 % on each radio), one point per AP.
        Assert.Equal({"AP-01 12", "AP-02 12", "AP-03 12", "AP-04 12"}, Points(form, "5.x GHz Band"))
        ' Current TX power levels: 2.4 GHz 3, 3, 2, 2; 5 GHz 2, 2, 1, 1.
        form.cmbType.SelectedIndex = 1
        Assert.Equal({" 1 0", " 2 2", " 3 2", " 4 0", " 5 0", " 6 0", " 7 0", " 8 0"}, Points(form, "2.4 GHz Band"))
        Assert.Equal({" 1 2", " 2 2", " 3 0"}, Points(form, "5.x GHz Band").Take(3))
        ' Channels 1, 6, 11, 1 and 36, 44, 149, 157; unused channels have no point.
        form.cmbType.SelectedIndex = 2
        Assert.Equal({" 1 2", " 6 1", " 11 1"}, Points(form, "2.4 GHz Band"))
        form.cmbType.SelectedIndex = 3
        Assert.Equal({" 36 1", " 44 1", " 149 1", " 157 1"}, Points(form, "5.x GHz Band"))
        ' Two nearby APs per radio.
        form.cmbType.SelectedIndex = 4
        Assert.Equal({"AP-01 2", "AP-02 2", "AP-03 2", "AP-04 2"}, Points(form, "2.4 GHz Band"))
        ' AP-01 has 3 clients at 40 dB on 2.4 GHz and 3 at 35 dB on 5 GHz.
        form.cmbType.SelectedIndex = 7
        Assert.Equal({"40 dB 3"}, Points(form, "2.4 GHz Band").Where(Function(p) Not p.EndsWith(" 0")))
        Assert.Equal({"35 dB 3"}, Points(form, "5.x GHz Band").Where(Function(p) Not p.EndsWith(" 0")))

        ' Mono's clipboard tells that it holds an image but gives none back.
        Clipboard.Clear()
        form.btnCopy.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        ' Save writes the image in the format that the file name's extension names.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        TestSet.AnswerFileDialog(file, Sub() form.btnSave.PerformClick())
        Using image As Drawing.Image = Drawing.Image.FromFile(file)
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, image.RawFormat)
        End Using
        IO.File.Delete(file)
        form.Close()
        configSet.Close()
    End Sub

    Private Shared Function Points(ByVal form As Charts, ByVal series As String) As String()
        Return form.Chart1.Series(series).Points.Select(Function(p) p.AxisLabel & " " & p.YValues(0)).ToArray()
    End Function

End Class
