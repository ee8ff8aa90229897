' Walks a text dump of show-command output line by line, treating the current text_line as a
' section header that picks the parser for that section, and skipping any line it does not
' recognise with Readline. A new ngcontroller entry is appended and made current through
' CurrentNWController when a "show clock" header or a "Current configuration :" line appears. That
' entry stays Incomplete until the "show wireless detail" section has been handed to its parser.
' Every branch calls a parser or Readline, so the loop depends on those calls to move text_line
' forward and eventually set EndofFile. Any exception stops parsing and is reported together with
' the line being processed.
Imports System.Threading
Imports System.Text.RegularExpressions
Imports Config_Analyzer.common
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Partial Module ngwc_parser

    ''' <summary>
    ''' Parse the provided commands for WLC
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ngwc_parsefile()
        ' Main program loop
        Try
            'If Readonly Support only then skip the rest
            If Left(text_line, 23) = "*** show wireless inter" And MDIMain.CurrentConfigSet.ngcontrollers.Count < 1 Then Exit Sub
            ' The body runs at least once, and EndofFile is tested only after each dispatch. The
            ' "show clock" case appends a controller and points CurrentNWController at the last
            ' index. For example, with no NG controllers yet, Count becomes 1 and the index
            ' becomes 0. It then marks the entry Incomplete and shows the combined count of both
            ' controller lists in the progress text.
            Do

                'Main program loop
                Select Case text_line
                    '******** Support Tab Chuck File Commands and Support Parsing
                    '* Perform a check against all possible show commands

                    Case "------------------ show clock ------------------" : MDIMain.CurrentConfigSet.ngcontrollers.Add(New ngwc_mem_struct.ngcontroller) : CurrentNWController = MDIMain.CurrentConfigSet.ngcontrollers.Count - 1 : MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).Incomplete = True : progress.status = "Loading NGWC  " & MDIMain.CurrentConfigSet.controllers.Count + MDIMain.CurrentConfigSet.ngcontrollers.Count : GetShowClock()

                    ' This handler and the ones after it get no controller argument. They run
                    ' after whichever entry CurrentNWController was last set to by the clock or
                    ' running-config branches.
                    Case "------------------ show version ------------------" : GetShowVersion()

                    Case "------------------ show running-config ------------------" : GetShowRun()

                    Case "------------------ show interfaces ------------------" : GetShowInterfaces()

                    Case "------------------ show env all ------------------" : GetShowEnv()

                    Case "------------------ show vlan ------------------" : GetShowVlan()

                    ' For these commands only the header line is consumed here. Their body lines
                    ' then fall into Case Else one by one and are skipped, unless one of them
                    ' matches another header.
                    Case "------------------ show process cpu ------------------" : Readline()

                    Case "------------------ show switch detail ------------------" : Readline()

                    Case "------------------ show buffers ------------------" : Readline()

                    Case "------------------ show inventory ------------------" : Readline()

                    ' Both bands call the same handler and pass no band argument.
                    Case "*** show ap auto-rf dot11 5ghz ***", "------------------ show ap auto-rf dot11 5ghz ------------------" : GetNGAutoRF()
                    Case "*** show ap auto-rf dot11 24ghz ***", "------------------ show ap auto-rf dot11 24ghz ------------------" : GetNGAutoRF()

                    ' Most commands accept both the starred header style and the dashed header
                    ' style. Select Case needs an exact match, so each accepted spelling has to be
                    ' listed.
                    Case "*** show ap config general ***", "------------------ show ap config general ------------------" : GetNGAPConfigGeneral()
                    ' These two match only the starred form, exactly as written, with no space
                    ' before the closing stars.
                    Case "*** show ap config dot11 24ghz***" : GetNGAPConfig24GHz()
                    Case "*** show ap config dot11 5ghz***" : GetNGAPConfig5GHz()
                    Case "*** show ap dot11 24ghz load-info ***", "------------------ show ap dot11 24ghz load-info ------------------" : GetAPdot11Load()
                    Case "*** show ap dot11 24ghz cleanair config ***", "------------------ show ap dot11 24ghz cleanair config ------------------" : Readline()
                    Case "*** show ap dot11 24ghz cleanair device type all ***", "------------------ show ap dot11 24ghz cleanair device type all ------------------" : Readline()

                    Case "*** show ap dot11 24ghz channel ***", "------------------ show ap dot11 24ghz channel ------------------" : GetNG24Channel()
                    Case "*** show ap dot11 24ghz coverage ***", "------------------ show ap dot11 24ghz coverage ------------------" : GetNG24Coverage()
                    Case "*** show ap dot11 24ghz group ***", "------------------ show ap dot11 24ghz group ------------------" : GetNG24Group()
                    Case "*** show ap dot11 24ghz monitor ***", "------------------ show ap dot11 24ghz monitor ------------------" : GetNG24Monitor()
                    Case "*** show ap dot11 24ghz txpower ***", "------------------ show ap dot11 24ghz txpower ------------------" : GetNG24txpower()
                    Case "*** show ap dot11 24ghz media-stream rrc ***", "------------------ show ap dot11 24ghz media-stream rrc ------------------" : Readline()
                    Case "*** show ap dot11 24ghz network ***", "------------------ show ap dot11 24ghz network ------------------" : GetNG24Network()
                    Case "*** show ap dot11 24ghz profile ***", "------------------ show ap dot11 24ghz profile ------------------" : Readline()
                    ' The slot argument follows one convention throughout: 0 for the 2.4 GHz band
                    ' and 1 for 5 GHz. The same convention applies to the 5 GHz summary and the
                    ' dot11 summary cases below.
                    Case "*** show ap dot11 24ghz summary ***", "------------------ show ap dot11 24ghz summary ------------------" : GetNGSlotSummary(0)

                    Case "*** show ap dot11 5ghz cleanair config ***", "------------------ show ap dot11 5ghz cleanair config ------------------" : Readline()
                    Case "*** show ap dot11 5ghz cleanair device type all ***", "------------------ show ap dot11 5ghz cleanair device type all ------------------" : Readline()

                    Case "*** show ap dot11 5ghz channel ***", "------------------ show ap dot11 5ghz channel ------------------" : GetNG5Channel()
                    Case "*** show ap dot11 5ghz coverage ***", "------------------ show ap dot11 5ghz coverage ------------------" : GetNG5Coverage()
                    Case "*** show ap dot11 5ghz group ***", "------------------ show ap dot11 5ghz group ------------------" : GetNG5Group()
                    Case "*** show ap dot11 5ghz monitor ***", "------------------ show ap dot11 5ghz monitor ------------------" : GetNG5Monitor()
                    Case "*** show ap dot11 5ghz txpower ***", "------------------ show ap dot11 5ghz txpower ------------------" : GetNG5txpower()
                    Case "*** show ap dot11 5ghz media-stream rrc ***", "------------------ show ap dot11 5ghz media-stream rrc ------------------" : Readline()
                    Case "*** show ap dot11 5ghz network ***", "------------------ show ap dot11 5ghz network ------------------" : GetNG5Network()
                    Case "*** show ap dot11 5ghz profile ***", "------------------ show ap dot11 5ghz profile ------------------" : Readline()
                    Case "*** show ap dot11 5ghz summary ***", "------------------ show ap dot11 5ghz summary ------------------" : GetNGSlotSummary(1)


                    Case "*** show ap config dot11 dot11-24G summary ***" : GetNGDot11Summary(0)
                    Case "*** show ap config dot11 dot11-5G summary ***" : GetNGDot11Summary(1)

                    Case "*** show ap cdp neighbors ***", "------------------ show ap cdp neighbors ------------------" : Readline()

                    Case "*** show ap config global ***", "------------------ show ap config global ------------------" : GetNGAPGlobal()
                    Case "*** show ap groups ***", "------------------ show ap groups ------------------" : GetAPGroups()

                    Case "*** show wireless mobility summary ***", "------------------ show wireless mobility summary ------------------" : GetMobilityNGWC()

                    Case "*** show ap summary ***", "------------------ show ap summary ------------------" : GetNGAPSummary()

                    ' The starred header is matched only when it carries the trailing space shown
                    ' inside the quotes.
                    Case "*** show wireless wps ap-authentication summary *** ", "------------------ show wireless wps ap-authentication summary ------------------" : Readline()
                    ' Six headers share one handler: WPS summary, rogue AP and rogue ad hoc, each
                    ' in both styles.
                    Case "*** show wireless wps summary ***", "*** show wireless wps rogue ap summary ***", "*** show wireless wps rogue adhoc summary ***", "------------------ show wireless wps summary ------------------", "------------------ show wireless wps rogue ap summary ------------------", "------------------ show wireless wps rogue adhoc summary ------------------" : GetNGWPSConfig()

                    Case "*** show wireless country configured ***", "------------------ show wireless country configured ------------------" : Readline()
                    Case "*** show wireless mgmt-via-wireless ***", "------------------ show wireless mgmt-via-wireless ------------------" : Readline()

                    Case "*** show wireless multicast ***", "------------------ show wireless multicast ------------------" : GetNGMulticast()

                    Case "*** show wlan all ***", "------------------ show wlan all ------------------" : GetNGWlans()

                    ' Handling this section is what clears Incomplete on the current controller.
                    ' Because + binds tighter than &, the two counts are added before joining. For
                    ' example, 2 controllers and 1 NG controller give "Loading NGWC  3finished",
                    ' with no space before "finished".
                    Case "*** show wireless detail ***", "------------------ show wireless detail ------------------" : GetNGWireless() : MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).Incomplete = False : progress.status = "Loading NGWC  " & MDIMain.CurrentConfigSet.controllers.Count + MDIMain.CurrentConfigSet.ngcontrollers.Count & "finished"

                    Case Else
                        ' InStr returns a position, and any nonzero value counts as True. So a
                        ' line containing "Current configuration :" anywhere starts a new
                        ' controller, just like the clock header, and goes straight to GetShowRun.
                        ' This lets a bare running config without dashed headers be parsed. In
                        ' this single-line If, every colon-separated statement belongs to Then,
                        ' and only Readline runs on the Else path.
                        If InStr(text_line, "Current configuration :") Then MDIMain.CurrentConfigSet.ngcontrollers.Add(New ngwc_mem_struct.ngcontroller) : CurrentNWController = MDIMain.CurrentConfigSet.ngcontrollers.Count - 1 : MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).Incomplete = True : progress.status = "Loading NGWC  " & MDIMain.CurrentConfigSet.controllers.Count + MDIMain.CurrentConfigSet.ngcontrollers.Count : GetShowRun() Else Readline()
                End Select
            Loop Until EndofFile

        Catch ex As Exception
            ' The stack trace is built inside the Catch block, so its frame 0 is this sub itself,
            ' not the method where the exception was thrown.
            Dim st As New System.Diagnostics.StackTrace
            Dim sf As System.Diagnostics.StackFrame = st.GetFrame(0)
            ' The name taken here always reports this parse routine as the failing method.
            Dim currentMethodName As String = sf.GetMethod.Name

            ' After the notice, the sub returns and the rest of the file is left unparsed. The
            ' current controller keeps Incomplete set to True, because only the "show wireless
            ' detail" branch clears it.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

        End Try

    End Sub

End Module
