' Writes a CSV report of radios whose channel 153 noise reading stands out from the rest of their
' noise scan, followed by summary counts. It walks the access points of the current config set and
' looks only at slot(1) of enabled APs that have more than one slot and whose radio is up. Each
' valid 153 reading there is compared with the average of all valid readings in that slot. Rows
' and totals go to one file, named from the given base name plus "-chan153.csv". Any exception is
' shown through ErrorBox and logged as a message item.
Imports System.IO


Partial Module report1

    Public Sub ExportChannel153(ByVal filename As String)


        Dim sw As StreamWriter = Nothing
        Try

            sw = File.CreateText(filename & "-chan153.csv")

            sw.WriteLine("model, serial, channel, noise floor, current channel")

            ' VB starts these Integer counters at zero, so the totals need no explicit reset.
            Dim countGood As Integer, countBad As Integer, countIgnore As Integer, bad_reading As Integer, chan153 As Integer
            For Each ap In MDIMain.CurrentConfigSet.aps
                If ap.AdminState = "Enabled" And ap.slots > 1 Then
                    If ap.slot(1).RadioUp = True Then
                        For Each s In ap.slot(1).ChannelNoise


                            Dim c As New ChannnelNoise

                            c = s

                            ' A reading counts as valid only when its dBm is strictly between -128
                            ' and 0. Every entry that is not a valid channel 153 reading,
                            ' including readings on other channels, adds to bad_reading.
                            If c.Channel_Num = 153 And c.dBm < 0 And c.dBm > -128 Then

                                ' A 153 reading at or below -91 dBm is counted as ignored and
                                ' never compared with the average.
                                If c.dBm > -91 Then

                                    Dim count As Integer = 0
                                    Dim average As Double = 0
                                    For Each d In ap.slot(1).ChannelNoise
                                        Dim x As New ChannnelNoise
                                        x = d

                                        If x.dBm < 0 And x.dBm > -128 Then
                                            average = average + x.dBm
                                            count = count + 1
                                        End If

                                    Next
                                    ' count is at least 1 here because c itself passed the same
                                    ' range check, so this division cannot be by zero.
                                    average = average / count

                                    ' For example, readings of -95, -93 and -85 on 153 average to
                                    ' -91; |-91 - (-85)| = 6 > 5, so the AP counts as bad.
                                    If Math.Abs(average - c.dBm) > 5 Then

                                        ' For a bad AP, every valid reading of the slot is written
                                        ' as its own row, with the slot's current channel in the
                                        ' last column.
                                        For Each d In ap.slot(1).ChannelNoise
                                            Dim x As New ChannnelNoise
                                            x = d

                                            If x.dBm < 0 And x.dBm > -128 Then
                                                sw.Write(ap.model & ",")
                                                sw.Write(ap.serial & ",")
                                                sw.Write(x.Channel_Num & ",")
                                                sw.Write(x.dBm & ",")
                                                sw.Write(CStr(ap.slot(1).Channel))
                                                sw.WriteLine()
                                            End If
                                        Next

                                        countBad = countBad + 1
                                        If ap.slot(1).Channel = 153 Then chan153 = chan153 + 1
                                    Else
                                        countGood = countGood + 1
                                    End If

                                Else

                                    countIgnore = countIgnore + 1

                                End If
                            Else
                                bad_reading = bad_reading + 1
                            End If

                        Next
                    End If
                End If
            Next

            ' The totals are appended below the data rows in the same file.
            sw.WriteLine("Total Good APs:" & countGood)
            sw.WriteLine("Total Bad APs:" & countBad)
            sw.WriteLine("Total Ignored:" & countIgnore)
            sw.WriteLine("Total Bad Reading:" & bad_reading)
            sw.WriteLine("Total in 153:" & chan153)
            sw.Close()

        Catch ex As Exception

            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            ' Frame 0 of a fresh StackTrace is this method, so the name reported is
            ' ExportChannel153.
            Dim currentMethodName As String = sf.GetMethod().Name

            ErrorBox.notify("Export Error", "Error on " & currentMethodName & "", "Please send config file to app-support@example.com." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        Finally
            ' This closes the file when an exception skips the Close call inside Try.
            If sw IsNot Nothing Then sw.Close()
        End Try

    End Sub
End Module
