' Writes every access point in the main form's current configuration set to one delimited text
' file. The file has a title line, a header row and a "---" separator line, then one data row per
' AP. Each row combines the AP's own fields with its two radio slots: slot(0) fills the B/G
' columns and slot(1) fills the A columns. Radio channel and power are turned into "Down",
' "Disabled" or "N/A" text according to each radio's state. Missing antenna-band, LAG-support and
' native-VLAN values are written back onto the stored AP objects, so running the export also
' changes the shared configuration set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Security.Cryptography
	
Partial Module report1
	
    ''' <summary>
    ''' The filename argument is a base name, and "-APsConfig.csv" is appended to it, so "site1"
    ''' produces "site1-APsConfig.csv". The argument is passed ByRef but is never reassigned.
    ''' </summary>
    Sub ExportAPsConfigCSV(ByRef filename As String)
        ' z is a late-bound Object, which Option Strict Off allows. It serves as the loop index
        ' and is also written as the ID column, so an ID is the AP's zero-based position in aps
        ' and not a value from the AP itself.
        Dim z As Object
        Dim newfile As System.IO.StreamWriter
        ' CreateText replaces any existing file with the same name instead of appending to it.
        newfile = System.IO.File.CreateText(filename & "-APsConfig.csv")
        ' Radio24Chan and Radio50Chan hold the radio type text for the "Radio B/G Type" and "Radio
        ' A Type" columns. Rachan24 and Rachan50 hold the channel text.
        Dim Radio24Chan As String
        Dim Radio50Chan As String
        Dim Radio24Power As String
        Dim Radio50Power As String
        Dim Rachan24 As String
        Dim Rachan50 As String
        Dim radio24status As String
        Dim radio50status As String
        ' Holds either the AP's MSS size or the word "Disabled" for the TCP-MSS column.
        Dim TCPEnabled As String
        ' These two hold comma-free copies of the AP's uptime strings. They are filled in fresh
        ' for each AP inside the loop.
        Dim APUpTime As String
        Dim LWAPPUptime As String
        'create the columns
        newfile.WriteLine("AP Configuration")
        ' The column order here must match the order of values in the data row written inside the
        ' loop, because the file has no other way to link a value to its header. "Radio
        ' Operational State", "RX SOP" and "CCA" each appear twice, once for each radio, so a
        ' reader of this file cannot look up columns by header name alone.
        newfile.WriteLine("ID" & parsefile.Delimiter & _
                          "Name" & parsefile.Delimiter & _
                          "Model" & parsefile.Delimiter & _
                          "Admin Status" & parsefile.Delimiter & _
                          "Radio Mac" & parsefile.Delimiter & _
                          "Eth Mac" & parsefile.Delimiter & _
                          "Serial" & parsefile.Delimiter & _
                          "Aprox Cert Expiration" & parsefile.Delimiter & _
                          "Controller" & parsefile.Delimiter & _
                          "Mode" & parsefile.Delimiter & _
                          "Cert Type" & parsefile.Delimiter & _
                          "AP Group" & parsefile.Delimiter & _
                          "Flex Group" & parsefile.Delimiter & _
                          "Power State" & parsefile.Delimiter & _
                          "Primary WLC" & parsefile.Delimiter & _
                          "Secondary WLC" & parsefile.Delimiter & _
                          "Tertiary WLC" & parsefile.Delimiter & _
                          "Management User" & parsefile.Delimiter & _
                          "Radio B/G Type" & parsefile.Delimiter & _
                          "Radio Operational State" & parsefile.Delimiter & _
                          "Radio B/G Channel" & parsefile.Delimiter & _
                          "Radio B/G Channel Config" & parsefile.Delimiter & _
                          "Radio B/G Power" & parsefile.Delimiter & _
                          "Radio B/G Power Config" & parsefile.Delimiter & _
                          "Radio B/G Gain" & parsefile.Delimiter & _
                          "RX SOP" & parsefile.Delimiter & _
                          "CCA" & parsefile.Delimiter & _
                          "Wlan Count B/G" & parsefile.Delimiter & _
                          "Radio A Type" & parsefile.Delimiter & _
                          "Radio Operational State" & parsefile.Delimiter & _
                          "Radio A Channel" & parsefile.Delimiter & _
                          "Radio A Channel Config" & parsefile.Delimiter & _
                          "Radio A Power" & parsefile.Delimiter & _
                          "Radio A Power Config" & parsefile.Delimiter & _
                          "Radio A Width" & parsefile.Delimiter & _
                          "Radio A Extension Channel" & parsefile.Delimiter & _
                          "Radio A Gain" & parsefile.Delimiter & _
                          "RX SOP" & parsefile.Delimiter & _
                          "CCA" & parsefile.Delimiter & _
                          "Wlan Count A" & parsefile.Delimiter & _
                          "IP Address" & parsefile.Delimiter & _
                          "Mask" & parsefile.Delimiter & _
                          "Gateway" & parsefile.Delimiter & _
                          "IP type" & parsefile.Delimiter & _
                          "NAT IP address" & parsefile.Delimiter & _
                          "CAPWAP MTU" & parsefile.Delimiter & _
                          "Up Time" & parsefile.Delimiter & _
                          "LWAPP Uptime" & parsefile.Delimiter & _
                          "Join Time" & parsefile.Delimiter & _
                          "TCP-MSS" & parsefile.Delimiter & _
                          "Daisy Chaining" & parsefile.Delimiter & _
                          "Strict-Matching BGN" & parsefile.Delimiter & _
                          "ATF Mode" & parsefile.Delimiter & _
                          "Rogue Detection" & parsefile.Delimiter & _
                          "Vlan Trunking" & parsefile.Delimiter & _
                          "Antenna Band Mode" & parsefile.Delimiter & _
                          "LAG Configuration Status" & parsefile.Delimiter & _
                          "LAG Support" & parsefile.Delimiter & _
                          "Native Vlan Inheritance" & parsefile.Delimiter & _
                          "Current Channel B/G Average Energy" & parsefile.Delimiter & _
                          "Previous Channel B/G Average Energy" & parsefile.Delimiter & _
                          "Channel B/G Change Count" & parsefile.Delimiter & _
                          "Last Channel B/G Change Time" & parsefile.Delimiter & _
                          "Current Channel A Average Energy" & parsefile.Delimiter & _
                          "Previous Channel A Average Energy" & parsefile.Delimiter & _
                          "Channel A Change Count" & parsefile.Delimiter & _
                          "Last Channel A Change Time")
        ' This separator line sits between the header row and the first data row, so any parser of
        ' the file must skip it.
        newfile.WriteLine("---")
        ' The loop runs over zero-based positions in aps. If the collection is empty, the file
        ' contains only the title, header and separator lines. Every row reads slot(0) and
        ' slot(1), so each AP must have at least two slots.
        For z = 0 To My.Forms.MDIMain.CurrentConfigSet.aps.Count - 1
            ' The radio type is read before the state check so that it can be reported even when
            ' the radio is off. The branches then set the channel and power text: the real values
            ' when the radio is up, "Disabled" when it is off but has a type, and "N/A" plus "No
            ' Information" when it has no type at all.
            Radio24Chan = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).RadioType
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).RadioUp Then
                Rachan24 = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).Channel
                Radio24Power = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).Power
                ' Val returns 0 for empty or non-numeric text, so a channel of "" or "abc" is also
                ' reported as Down. A channel of "11" is kept as it is.
                If Val(Rachan24) = 0 Then ' if channel is 0 then radio is down
                    Rachan24 = "Down"
                    Radio24Power = "Down"
                End If
            ElseIf My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).RadioType <> "" Then
                Rachan24 = "Disabled"
                Radio24Power = "Disabled"
            Else
                Rachan24 = "N/A"
                Radio24Power = "N/A"
                Radio24Chan = "No Information"
            End If
            ' This block applies the same three-way classification to slot(1), which fills the
            ' A-radio columns.
            Radio50Chan = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).RadioType
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).RadioUp Then
                Rachan50 = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).Channel
                Radio50Power = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).Power
                If Val(Rachan50) = 0 Then ' if channel is 0 then radio is down
                    Rachan50 = "Down"
                    Radio50Power = "Down"
                End If
            ElseIf My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).RadioType <> "" Then
                Rachan50 = "Disabled"
                Radio50Power = "Disabled"
            Else ' different model of ap
                Rachan50 = "N/A"
                Radio50Power = "N/A"
                Radio50Chan = "No Information"
            End If
            ' When TCPState is true, the MSS size itself is written in the TCP-MSS column.
            ' Otherwise the column says "Disabled".
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).TCPState Then
                TCPEnabled = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).MSSSize
            Else
                TCPEnabled = "Disabled"
            End If
            ' These three assignments modify the AP objects in the shared configuration set, not
            ' local copies. Any later code that reads these fields sees "Not applicable" instead
            ' of Nothing. Other fields that are Nothing are not defaulted; they become empty text
            ' when concatenated with &.
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).AntennaBandMode Is Nothing Then My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).AntennaBandMode = "Not applicable"
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LAGSupport Is Nothing Then My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LAGSupport = "Not applicable"
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).NativeVlanInhe Is Nothing Then My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).NativeVlanInhe = "Not applicable"

            ' Both uptime values are reset for every AP so that an earlier AP's uptime cannot
            ' carry over to an AP whose uptime is Nothing.
            APUpTime = ""
            LWAPPUptime = ""
            ' Commas are removed so that an uptime does not split into extra columns when the
            ' delimiter is a comma. For example, "2 days, 03 h" becomes "2 days 03 h".
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).APUpTime IsNot Nothing Then APUpTime = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).APUpTime.Replace(",", "")
            If My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LWAPPUptime IsNot Nothing Then LWAPPUptime = My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LWAPPUptime.Replace(",", "")

            ' The row begins with z as the ID. AutoRFChannel and AutoRFPower become "Auto" or
            ' "Manual", and empty rxop or cca text becomes "NA". Only slot(1) supplies the width
            ' and extension-channel columns. The four energy and channel-change statistics come
            ' last, first for slot(0) and then for slot(1), matching the final header names.
            newfile.WriteLine(z & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).name & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).model & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).AdminState & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).radiomac & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).ethmac & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).serial & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).CertExpirationDate & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).controller & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).mode & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).CertType & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).groupname & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).FlexGroup & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).PowerState & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).primarysw & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).secondarysw & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).tertiarysw & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).APUsername & parsefile.Delimiter & _
                  Radio24Chan & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).OpState & parsefile.Delimiter & _
                  Rachan24 & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).AutoRFChannel, "Auto", "Manual") & parsefile.Delimiter & _
                  Radio24Power & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).AutoRFPower, "Auto", "Manual") & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).Gain & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).rxop <> "", My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).rxop, "NA") & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).cca <> "", My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).cca, "NA") & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).WLANCount & parsefile.Delimiter & _
                   Radio50Chan & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).OpState & parsefile.Delimiter & _
                  Rachan50 & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).AutoRFChannel, "Auto", "Manual") & parsefile.Delimiter & _
                  Radio50Power & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).AutoRFPower, "Auto", "Manual") & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).ChannelWidth & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).ExtensionChannel & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).Gain & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).rxop <> "", My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).rxop, "NA") & parsefile.Delimiter & _
                  IIf(My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).cca <> "", My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).cca, "NA") & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).WLANCount & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).ipaddress & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).mask & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).gateway & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).iptype & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).NATAddress & parsefile.Delimiter & _
            My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).CAPWAPMTU & parsefile.Delimiter & _
            APUpTime & parsefile.Delimiter & _
            LWAPPUptime & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).JoinTime & parsefile.Delimiter & _
                  TCPEnabled & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).DaisyChaining & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).StrictMatchingBGN & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).ATFMode & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).RogueDetection & parsefile.Delimiter & _
                  My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).VlanTrunking & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).AntennaBandMode & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LAGConfigStatus & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).LAGSupport & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).NativeVlanInhe & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).CurrentChannelAverageEnergy & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).PreviousChannelAverageEnergy & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).ChannelChangeCount & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(0).LastChannelChangeTime & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).CurrentChannelAverageEnergy & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).PreviousChannelAverageEnergy & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).ChannelChangeCount & parsefile.Delimiter & _
                        My.Forms.MDIMain.CurrentConfigSet.aps.Item(z).slot(1).LastChannelChangeTime)

        Next

        ' Closing flushes the writer's buffer and releases the file. Without this call the last
        ' rows may never reach the disk, and the file stays locked.
        newfile.Close()
    End Sub


End Module
