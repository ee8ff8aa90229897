' Writes two sheets of an Excel report from the controller data in MDIMain.CurrentConfigSet: one
' lists RF profiles and the other lists mobility peers. Each sub receives the package late-bound,
' appends its own worksheet and puts headers in row 1. It then writes one row per profile or peer,
' using a row counter that keeps running across all controllers. The subs share only the package
' and the config set, so the order in which they are called sets the order of the sheets in the
' workbook.
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing.Chart
Imports System.Security

Partial Module report1

    ''' <summary>
    ''' Adds the RF Profiles sheet with twelve columns. Rows follow the order of the controllers
    ''' and, within each controller, the order of its RFProfiles collection.
    ''' </summary>
    Public Sub RFProfileSheet(ByVal pack)
        Dim row, index As Integer
        Dim abgrates, gnrates As String

        Dim XLrfprofiles As ExcelWorksheet = Nothing
        'Lets put together the RF Profile Sheet
        XLrfprofiles = pack.Workbook.Worksheets.Add("RF Profiles")
        XLrfprofiles.Column(1).Width = 20
        XLrfprofiles.Column(2).Width = 20
        XLrfprofiles.Column(3).Width = 20
        XLrfprofiles.Column(4).Width = 20
        XLrfprofiles.Column(5).Width = 20
        XLrfprofiles.Column(6).Width = 20
        XLrfprofiles.Column(7).Width = 20
        XLrfprofiles.Column(8).Width = 20
        XLrfprofiles.Column(9).Width = 20
        XLrfprofiles.Column(10).Width = 20
        XLrfprofiles.Column(11).Width = 20
        XLrfprofiles.Column(12).Width = 20


        row = 1

        XLrfprofiles.Cells(row, 1).Value = "Controller"
        XLrfprofiles.Cells(row, 2).Value = "Profile Name"
        XLrfprofiles.Cells(row, 3).Value = "Description"
        XLrfprofiles.Cells(row, 4).Value = "Radio Policy"
        XLrfprofiles.Cells(row, 5).Value = "TPC Threshold v1"
        XLrfprofiles.Cells(row, 6).Value = "TPC Threshold v2"
        XLrfprofiles.Cells(row, 7).Value = "Min Power"
        XLrfprofiles.Cells(row, 8).Value = "Max Power"
        XLrfprofiles.Cells(row, 9).Value = "Data Rates"
        XLrfprofiles.Cells(row, 10).Value = "DCA Bandwidth"
        XLrfprofiles.Cells(row, 11).Value = "RX-SOP"
        XLrfprofiles.Cells(row, 12).Value = "CCA"

        row = row + 1
        ' The controllers collection is walked from 1 to Count, so here it is indexed from one,
        ' unlike ngcontrollers in MobilitySheet.
        For index = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each profile As RFProfile In MDIMain.CurrentConfigSet.controllers(index).RFProfiles
                ' Both rate strings are reset for every profile, so rates never carry over from
                ' the previous profile.
                abgrates = ""
                gnrates = ""
                If Not IsNothing(profile) Then
                    ' Each rate adds its speed followed by "M .. ", then its state, a line break
                    ' and " / ". For a single rate of speed 6, the cell text is "6M .. " plus the
                    ' state, a CrLf and " / ".
                    For Each arate As rate In profile.operationalrates5
                        abgrates = abgrates & arate.speed & "M .. " & arate.state & vbCrLf
                        abgrates = abgrates & " / "
                    Next
                    For Each grate As rate In profile.operationalrates24
                        gnrates = gnrates & grate.speed & "M .. " & grate.state & vbCrLf
                        gnrates = gnrates & " / "
                    Next
                    ' Only one band's rates reach the Data Rates column. The 5 GHz list is used
                    ' whenever it has at least one rate; otherwise the 2.4 GHz list is used, and
                    ' it may itself be empty. The two branches differ only in column 9.
                    If abgrates <> "" Then
                        XLrfprofiles.Cells(row, 1).Value = MDIMain.CurrentConfigSet.controllers(index).Name
                        XLrfprofiles.Cells(row, 2).Value = profile.name
                        XLrfprofiles.Cells(row, 3).Value = profile.description
                        XLrfprofiles.Cells(row, 4).Value = profile.radiopolicy
                        XLrfprofiles.Cells(row, 5).Value = profile.TPCv1
                        XLrfprofiles.Cells(row, 6).Value = profile.TPCv2
                        XLrfprofiles.Cells(row, 7).Value = profile.minTPCpower
                        XLrfprofiles.Cells(row, 8).Value = profile.maxTPCpower
                        XLrfprofiles.Cells(row, 9).Value = abgrates
                        ' A DCA bandwidth of zero is shown as "NA"; any other value is written as
                        ' the number.
                        XLrfprofiles.Cells(row, 10).Value = IIf(profile.DCABandwidth = 0, "NA", profile.DCABandwidth)
                        XLrfprofiles.Cells(row, 11).Value = profile.RxSopThreshold
                        XLrfprofiles.Cells(row, 12).Value = profile.CCAThreshold
                    Else
                        XLrfprofiles.Cells(row, 1).Value = MDIMain.CurrentConfigSet.controllers(index).Name
                        XLrfprofiles.Cells(row, 2).Value = profile.name
                        XLrfprofiles.Cells(row, 3).Value = profile.description
                        XLrfprofiles.Cells(row, 4).Value = profile.radiopolicy
                        XLrfprofiles.Cells(row, 5).Value = profile.TPCv1
                        XLrfprofiles.Cells(row, 6).Value = profile.TPCv2
                        XLrfprofiles.Cells(row, 7).Value = profile.minTPCpower
                        XLrfprofiles.Cells(row, 8).Value = profile.maxTPCpower
                        XLrfprofiles.Cells(row, 9).Value = gnrates
                        XLrfprofiles.Cells(row, 10).Value = IIf(profile.DCABandwidth = 0, "NA", profile.DCABandwidth)
                        XLrfprofiles.Cells(row, 11).Value = profile.RxSopThreshold
                        XLrfprofiles.Cells(row, 12).Value = profile.CCAThreshold
                    End If
                End If
                ' The row advances even when the profile is Nothing, so such an entry leaves an
                ' empty row in the sheet.
                row = row + 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds the Mobility sheet, which lists the mobility peers of the controllers first and then
    ''' those of ngcontrollers. Both loops share the same row counter, so all peers sit in one
    ''' table. Column 3 keeps the default width.
    ''' </summary>
    Public Sub MobilitySheet(ByVal pack)
        Dim row, index As Integer
        Dim XLMobility As ExcelWorksheet = Nothing
        XLMobility = pack.Workbook.Worksheets.Add("Mobility")
        row = 1
        XLMobility.Column(1).Width = 20
        XLMobility.Column(2).Width = 20
        XLMobility.Column(4).Width = 20
        XLMobility.Column(5).Width = 20
        XLMobility.Column(6).Width = 20
        XLMobility.Cells(row, 1).Value = "Controller"
        XLMobility.Cells(row, 2).Value = "Peer IP Address"
        XLMobility.Cells(row, 3).Value = "Status"
        XLMobility.Cells(row, 4).Value = "Mac Address"
        XLMobility.Cells(row, 5).Value = "Group Name"
        XLMobility.Cells(row, 6).Value = "Multicast Address"
        row = row + 1
        For index = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each member As mobilitymember In MDIMain.CurrentConfigSet.controllers(index).MobilityPeers
                ' A missing multicast address or status is replaced by "NA" on the peer object
                ' itself, so the change stays in the loaded configuration after the sheet is
                ' written.
                If member.MulticastAddress Is Nothing Then member.MulticastAddress = "NA"
                If member.status Is Nothing Then member.status = "NA"
                XLMobility.Cells(row, 1).Value = MDIMain.CurrentConfigSet.controllers(index).Name
                XLMobility.Cells(row, 2).Value = member.ipaddress
                XLMobility.Cells(row, 3).Value = member.status
                XLMobility.Cells(row, 4).Value = member.macaddress
                XLMobility.Cells(row, 5).Value = member.groupname
                XLMobility.Cells(row, 6).Value = member.MulticastAddress
                row = row + 1
            Next
        Next
        ' ngcontrollers is indexed from zero, which is why this loop runs to Count - 1.
        For index = 0 To MDIMain.CurrentConfigSet.ngcontrollers.Count - 1
            For Each member As mobilitymember In MDIMain.CurrentConfigSet.ngcontrollers(index).MobilityPeers
                If member.MulticastAddress Is Nothing Then member.MulticastAddress = "NA"
                If member.status Is Nothing Then member.status = "NA"
                XLMobility.Cells(row, 1).Value = MDIMain.CurrentConfigSet.ngcontrollers(index).Name
                XLMobility.Cells(row, 2).Value = member.ipaddress
                XLMobility.Cells(row, 3).Value = member.status
                ' A next-gen peer without a MAC address gets a single space in that cell, while
                ' controller peers have their value written directly.
                If member.macaddress Is Nothing Then
                    XLMobility.Cells(row, 4).Value = " "
                Else
                    XLMobility.Cells(row, 4).Value = member.macaddress
                End If
                XLMobility.Cells(row, 5).Value = member.groupname
                XLMobility.Cells(row, 6).Value = member.MulticastAddress
                row = row + 1
            Next
        Next
    End Sub


End Module
