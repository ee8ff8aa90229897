' Fills the form's shared info grid with RF health tables for wireless controllers and their AP
' groups, one radio band at a time. Each Show routine first calls ClearInfoGrid, then adds blank
' columns, sets the label text and header captions, and adds rows. Each row holds the low, medium
' and high AP health counts and an overall average. RFHealthPutColorSummary is called right after
' each row is added, and ShowInfoTab1 displays the finished grid. Band 0 means 2.4 GHz and 1 means
' 5 GHz. In the two WLC routines any other value walks both bands in turn, appending rows for 2.4
' GHz first.
Imports Microsoft.VisualBasic.ControlChars

Imports System.Collections.Generic
Imports System.Windows.Forms


Imports Smrf.NodeXL.Visualization.Wpf



Partial Public Class main
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Lists the AP groups of the controller at wlcindex in MDIMain.CurrentConfigSet. The band
    ''' value is used directly as the index into each band() collection, so only 0 or 1 yield data.
    ''' Any non-zero value gets the 5 GHz label.
    ''' </summary>
    Sub ShowRFHealthViewAPGroups(ByVal wlcindex As Integer, ByVal band As Integer)
        Dim configset As controller = MDIMain.CurrentConfigSet.controllers.item(wlcindex)

        Dim apGroupItem As APGroup

        ClearInfoGrid()
        ' The six columns must exist before the header captions below address Columns.Item(0)
        ' through Item(5).
        For counter = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & counter, "")
        Next

        If band = 0 Then
            lblInfo.Text = "RF Health AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health AP Groups - 5 GHz Band"
        End If

        '---add the columns
        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns.Item(0).HeaderText = "Group  Name"
        gridInfo.Columns.Item(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns.Item(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns.Item(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns.Item(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns.Item(5).HeaderText = "Health " & vbCrLf & "Average"

        ' Groups with an empty Aps list get no row. The empty second cell is the Health Summary
        ' column, and its index 1 is what RFHealthPutColorSummary receives as its last argument.
        For Each apGroupItem In configset.ApGroupsList
            If apGroupItem.Aps.Count > 0 Then
                gridInfo.Rows.Add(apGroupItem.Name, "", apGroupItem.band(band).APLowCount, apGroupItem.band(band).APMediumCount, apGroupItem.band(band).APHighCount, apGroupItem.band(band).HealthOveralAverage)
                RFHealthPutColorSummary(apGroupItem.band(band).APLowCount, apGroupItem.band(band).APMediumCount, apGroupItem.band(band).APHighCount, 1)
            End If
        Next

        ShowInfoTab1(gridInfo)

    End Sub


    ''' <summary>
    ''' Shows one row per named controller, from both the controllers collection and the
    ''' next-generation controllers in MDIMain.CurrentConfigSet. For a band of 2, startBand becomes
    ''' 0 and endBand 1, so each controller appears twice: first with 2.4 GHz figures, then 5 GHz.
    ''' In that case no band suffix is added to the label.
    ''' </summary>
    Sub ShowRFHealthWLCsSummary(ByVal band As Integer)

        Dim configset As controller

        ClearInfoGrid()
        Dim counter As Integer
        For counter = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & counter, "")
        Next

        lblInfo.Text = "RF Stats WLCs -"
        Dim startBand As Integer = band
        Dim endBand As Integer = band
        Select Case band
            Case 0
                lblInfo.Text &= "- 2.4 GHz Band"
            Case 1
                lblInfo.Text &= "- 5 GHz Band"
            Case Else
                startBand = 0
                endBand = 1
        End Select


        ' The band parameter is reused as the loop counter, so after the loop it no longer holds
        ' the caller's value.
        For band = startBand To endBand

            '---add the columns
            gridInfo.ColumnHeadersVisible = True
            gridInfo.Columns.Item(0).HeaderText = "Group  Name"
            gridInfo.Columns.Item(1).HeaderText = "Health " & vbCrLf & "Summary"
            gridInfo.Columns.Item(2).HeaderText = "APs Low " & vbCrLf & "Health"
            gridInfo.Columns.Item(3).HeaderText = "APs Medium " & vbCrLf & "Health"
            gridInfo.Columns.Item(4).HeaderText = "APs High " & vbCrLf & "Health"
            gridInfo.Columns.Item(5).HeaderText = "Health " & vbCrLf & "Average"

            ' Here the unqualified controllers collection is used, while the loop below reads
            ' ngcontrollers through MDIMain.CurrentConfigSet. Entries with an empty Name get no
            ' row.
            For Each configset In controllers
                If configset.Name <> "" Then
                    gridInfo.Rows.Add(configset.Name, "", configset.band(band).APLowCount, configset.band(band).APMediumCount, configset.band(band).APHighCount, configset.band(band).HealthOveralAverage)
                    ' Sums the three health counts for this controller and band, for example 2 + 5
                    ' + 3 = 10, into the reused counter variable.
                    counter = configset.band(band).APLowCount + configset.band(band).APMediumCount + configset.band(band).APHighCount
                    RFHealthPutColorSummary(configset.band(band).APLowCount, configset.band(band).APMediumCount, configset.band(band).APHighCount, 1)
                End If
            Next

            For Each ngconfigset As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                If ngconfigset.Name <> "" Then
                    gridInfo.Rows.Add(ngconfigset.Name, "", ngconfigset.band(band).APLowCount, ngconfigset.band(band).APMediumCount, ngconfigset.band(band).APHighCount, ngconfigset.band(band).HealthOveralAverage)
                    RFHealthPutColorSummary(ngconfigset.band(band).APLowCount, ngconfigset.band(band).APMediumCount, ngconfigset.band(band).APHighCount, 1)
                End If
            Next

        Next

        ShowInfoTab1(gridInfo)


    End Sub


    ''' <summary>
    ''' Builds a seven-column table whose first column tells controller, AP group and flex group
    ''' rows apart. A controllerindex below 1 lists every controller and next-generation controller.
    ''' A higher index lists only that one entry of controllers, and next-generation controllers are
    ''' then left out.
    ''' </summary>
    Sub ShowRFHealthWLCs(ByVal controllerindex As Integer, ByVal band As Integer)
        Dim configset As controller


        ClearInfoGrid()
        For counter = 1 To 7
            gridInfo.Columns.Add("colgridInfodata" & counter, "")
        Next

        Dim strBand As String

        ' Index 0 is treated as "all", so controllers(0) cannot be shown on its own through this
        ' routine.
        If controllerindex < 1 Then
            lblInfo.Text = "RF Health WLCs"
        Else
            lblInfo.Text = "RF Health WLC: " & controllers(controllerindex).Name
        End If

        Dim startband As Integer
        Dim endband As Integer

        Select Case band
            Case 0
                startband = 0
                endband = 0
                lblInfo.Text &= "- 2.4 GHz Band"
                strBand = "2.4 GHz Band"
            Case 1
                startband = 1
                endband = 1
                lblInfo.Text &= "- 5 GHz Band"
            Case Else
                startband = 0
                endband = 1
                lblInfo.Text &= "- Both Bands"
        End Select

        ' With both bands selected, the full set of rows for 2.4 GHz is added before any 5 GHz
        ' rows. The header captions are rewritten on each pass with the same text.
        For band = startband To endband
            '---add the columns
            gridInfo.ColumnHeadersVisible = True
            gridInfo.Columns.Item(0).HeaderText = "Type"
            gridInfo.Columns.Item(1).HeaderText = "Name"
            gridInfo.Columns.Item(2).HeaderText = "Health " & vbCrLf & "Summary"
            gridInfo.Columns.Item(3).HeaderText = "APs Low " & vbCrLf & "Health"
            gridInfo.Columns.Item(4).HeaderText = "APs Medium " & vbCrLf & "Health"
            gridInfo.Columns.Item(5).HeaderText = "APs High " & vbCrLf & "Health"
            gridInfo.Columns.Item(6).HeaderText = "Health " & vbCrLf & "Average"


            ' strBand is set again on every pass so the text handed to the helpers matches the
            ' band being written.
            If band = 0 Then
                strBand = "2.4 GHz Band"
            Else
                strBand = "5 GHz Band"
            End If

            If controllerindex < 1 Then
                For Each configset In controllers
                    ShowRFHealthWLCsAddWLC(band, strBand, configset)
                Next
                For Each ngconfigset As ngwc_mem_struct.ngcontroller In ngcontrollers
                    ShowRFHealthWLCsAddNGWLC(band, strBand, ngconfigset)
                Next
            Else
                ShowRFHealthWLCsAddWLC(band, strBand, controllers(controllerindex))
            End If
        Next

        ShowInfoTab1(gridInfo)


    End Sub


    ''' <summary>
    ''' Writes a controller row, then one row per AP group that has APs, then one per flex group
    ''' with JoinedAPs above zero. All rows use the same band index. The parameters are typed
    ''' Object, so Name, band(), ApGroupsList and FlexGroups are resolved late-bound at run time.
    ''' Column index 2 is passed because Health Summary sits after Type and Name in this layout.
    ''' </summary>
    Private Sub ShowRFHealthWLCsAddWLC(ByRef bandindex As Object, ByRef tempslot As Object, ByRef controller As Object)


        If controller.Name <> "" Then
            gridInfo.Rows.Add("Controller", controller.Name, "", controller.band(bandindex).APLowCount, controller.band(bandindex).APMediumCount, controller.band(bandindex).APHighCount, controller.band(bandindex).HealthOveralAverage)
            RFHealthPutColorSummary(controller.band(bandindex).APLowCount, controller.band(bandindex).APMediumCount, controller.band(bandindex).APHighCount, 2)

            Dim apGroupItem As APGroup
            For Each apGroupItem In controller.ApGroupsList
                If apGroupItem.Aps.Count > 0 Then
                    gridInfo.Rows.Add("AP Group", apGroupItem.Name, "", apGroupItem.band(bandindex).APLowCount, apGroupItem.band(bandindex).APMediumCount, apGroupItem.band(bandindex).APHighCount, apGroupItem.band(bandindex).HealthOveralAverage)
                    RFHealthPutColorSummary(apGroupItem.band(bandindex).APLowCount, apGroupItem.band(bandindex).APMediumCount, apGroupItem.band(bandindex).APHighCount, 2)

                End If
            Next

            Dim flexGroupItem As FlexGroup
            For Each flexGroupItem In controller.FlexGroups
                If flexGroupItem.JoinedAPs > 0 Then
                    gridInfo.Rows.Add("Flex Group", flexGroupItem.name, "", flexGroupItem.band(bandindex).APLowCount, flexGroupItem.band(bandindex).APMediumCount, flexGroupItem.band(bandindex).APHighCount, flexGroupItem.band(bandindex).HealthOveralAverage)
                    RFHealthPutColorSummary(flexGroupItem.band(bandindex).APLowCount, flexGroupItem.band(bandindex).APMediumCount, flexGroupItem.band(bandindex).APHighCount, 2)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Same layout as ShowRFHealthWLCsAddWLC for a next-generation controller, but only the
    ''' controller row and its AP groups with APs are added. No flex group rows are written.
    ''' </summary>
    Private Sub ShowRFHealthWLCsAddNGWLC(ByRef bandindex As Object, ByRef tempslot As Object, ByRef ngcontroller As Object)

        Dim apGroupItem As APGroup


        If ngcontroller.Name <> "" Then
            gridInfo.Rows.Add("Controller", ngcontroller.Name, "", ngcontroller.band(bandindex).APLowCount, ngcontroller.band(bandindex).APMediumCount, ngcontroller.band(bandindex).APHighCount, ngcontroller.band(bandindex).HealthOveralAverage)
            RFHealthPutColorSummary(ngcontroller.band(bandindex).APLowCount, ngcontroller.band(bandindex).APMediumCount, ngcontroller.band(bandindex).APHighCount, 2)

            For Each apGroupItem In ngcontroller.ApGroupsList
                If apGroupItem.Aps.Count > 0 Then
                    gridInfo.Rows.Add("AP Group", apGroupItem.Name, "", apGroupItem.band(bandindex).APLowCount, apGroupItem.band(bandindex).APMediumCount, apGroupItem.band(bandindex).APHighCount, apGroupItem.band(bandindex).HealthOveralAverage)
                    RFHealthPutColorSummary(apGroupItem.band(bandindex).APLowCount, apGroupItem.band(bandindex).APMediumCount, apGroupItem.band(bandindex).APHighCount, 2)

                End If
            Next
        End If


    End Sub

End Class
