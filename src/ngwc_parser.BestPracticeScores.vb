' Computes best-practice compliance percentages for each controller in the current configuration
' set, then a summary that averages them. For each controller, every category whose list is
' non-empty gets a score from the count returned by countNGBestPracticesEnabled and the matching
' enabled total held on the controller's BestPractices. The controller's overall score then
' averages the four core categories plus whichever optional categories the MDIMain Check flags
' switch on. A second pass resets the summary, averages each category over the named controllers,
' and builds the summary's overall score the same way. The summary pass reads the per-controller
' results, so it must run after the first loop.
Partial Module ngwc_parser
    ''' <summary>
    ''' Returns nothing. It reads the lists and flags on MDIMain and writes its results into each
    ''' controller's BestPractices and into bestpracticessummary.
    ''' </summary>
    Public Sub refreshNGBestPractices()


        ' Counts how many category scores have been added into an overall compliance sum, and
        ' serves as the divisor for that average. It is reused in both passes.
        Dim best As Integer

        ' Holds the count returned for the category being scored. It is overwritten for each
        ' category, so it never carries a value between categories.
        Dim total As Integer
        For Each c In MDIMain.CurrentConfigSet.ngcontrollers
            ' A category is scored only when its list has entries. When the list is empty,
            ' APCompliance is not reassigned on this call and keeps whatever value it already
            ' held. That value still feeds the overall score below.
            If MDIMain.BestPracticesLists.AP.Count > 0 Then
                total = countNGBestPracticesEnabled("AP", c, MDIMain.NGBestPracticesLists.AP)
                ' When both the returned count and the controller's enabled total are zero, the
                ' category is set to 100, which avoids computing 0/0. A category with nothing
                ' counted is treated as fully compliant.
                If total = 0 And c.BestPractices.totalAPEnabled = 0 Then
                    c.BestPractices.APCompliance = 100
                Else
                    ' Example: total 20 and totalAPEnabled 5 give 100 - 500/20 = 75. The score
                    ' falls as the enabled total approaches the returned count and reaches 0 when
                    ' the two are equal.
                    c.BestPractices.APCompliance = 100 - (c.BestPractices.totalAPEnabled * 100) / total
                End If

            End If
            ' Each remaining category repeats the same pattern. Only the list, the category string
            ' passed in, and the fields read and written change.
            If MDIMain.BestPracticesLists.General.Count <> 0 Then
                total = countNGBestPracticesEnabled("General", c, MDIMain.NGBestPracticesLists.General)
                If total = 0 And c.BestPractices.totalGeneralEnabled = 0 Then
                    c.BestPractices.GeneralCompliance = 100
                Else
                    c.BestPractices.GeneralCompliance = 100 - (c.BestPractices.totalGeneralEnabled * 100) / total
                End If

            End If

            If MDIMain.BestPracticesLists.MEsh.Count <> 0 Then


                total = countNGBestPracticesEnabled("Mesh", c, MDIMain.NGBestPracticesLists.MEsh)
                If total = 0 And c.BestPractices.totalMeshEnabled = 0 Then
                    c.BestPractices.MeshCompliance = 100
                Else
                    c.BestPractices.MeshCompliance = 100 - (c.BestPractices.totalMeshEnabled * 100) / total
                End If

            End If


            If MDIMain.BestPracticesLists.RF.Count <> 0 Then


                total = countNGBestPracticesEnabled("RF", c, MDIMain.NGBestPracticesLists.RF)
                If total = 0 And c.BestPractices.totalRFEnabled = 0 Then
                    c.BestPractices.RFCompliance = 100
                Else
                    c.BestPractices.RFCompliance = 100 - (c.BestPractices.totalRFEnabled * 100) / total
                End If

            End If
            If MDIMain.BestPracticesLists.Mobility.Count <> 0 Then


                total = countNGBestPracticesEnabled("Mobility", c, MDIMain.NGBestPracticesLists.Mobility)


                If total = 0 And c.BestPractices.totalMobilityEnabled = 0 Then
                    c.BestPractices.MobilityCompliance = 100
                Else
                    c.BestPractices.MobilityCompliance = 100 - (c.BestPractices.totalMobilityEnabled * 100) / total
                End If

            End If

            If MDIMain.BestPracticesLists.Voice.Count <> 0 Then


                total = countNGBestPracticesEnabled("Voice", c, MDIMain.NGBestPracticesLists.Voice)


                If total = 0 And c.BestPractices.totalVoiceEnabled = 0 Then
                    c.BestPractices.voiceCompliance = 100
                Else
                    c.BestPractices.voiceCompliance = 100 - (c.BestPractices.totalVoiceEnabled * 100) / total
                End If
            End If
            If MDIMain.BestPracticesLists.Spectralink.Count <> 0 Then


                total = countNGBestPracticesEnabled("Spectralink", c, MDIMain.NGBestPracticesLists.Spectralink)


                If total = 0 And c.BestPractices.totalSpectralinkEnabled = 0 Then
                    c.BestPractices.SpectralinkCompliance = 100
                Else
                    c.BestPractices.SpectralinkCompliance = 100 - (c.BestPractices.totalSpectralinkEnabled * 100) / total
                End If

            End If
            If MDIMain.BestPracticesLists.Vocera.Count <> 0 Then


                total = countNGBestPracticesEnabled("Vocera", c, MDIMain.NGBestPracticesLists.Vocera)


                If total = 0 And c.BestPractices.totalVoceraEnabled = 0 Then
                    c.BestPractices.VoceraCompliance = 100
                Else
                    c.BestPractices.VoceraCompliance = 100 - (c.BestPractices.totalVoceraEnabled * 100) / total
                End If

            End If

            If MDIMain.BestPracticesLists.BYOD.Count <> 0 Then


                total = countNGBestPracticesEnabled("BYOD", c, MDIMain.NGBestPracticesLists.BYOD)


                If total = 0 And c.BestPractices.totalBYODEnabled = 0 Then
                    c.BestPractices.BYODCompliance = 100
                Else
                    c.BestPractices.BYODCompliance = 100 - (c.BestPractices.totalBYODEnabled * 100) / total
                End If
            End If


            If MDIMain.BestPracticesLists.Flex.Count <> 0 Then


                total = countNGBestPracticesEnabled("Flex", c, MDIMain.NGBestPracticesLists.Flex)


                If total = 0 And c.BestPractices.totalFlexEnabled = 0 Then
                    c.BestPractices.FlexCompliance = 100
                Else
                    c.BestPractices.FlexCompliance = 100 - (c.BestPractices.totalFlexEnabled * 100) / total
                End If
            End If

            If MDIMain.BestPracticesLists.Security.Count <> 0 Then


                total = countNGBestPracticesEnabled("Security", c, MDIMain.NGBestPracticesLists.Security)


                If total = 0 And c.BestPractices.totalSecurityEnabled = 0 Then
                    c.BestPractices.SecurityCompliance = 100
                Else
                    c.BestPractices.SecurityCompliance = 100 - (c.BestPractices.totalSecurityEnabled * 100) / total
                End If
            End If


            ' The overall score always starts from the RF, General, AP and Mobility scores,
            ' whatever the Check flags say, so the divisor begins at four.
            best = 0

            c.BestPractices.compliance = c.BestPractices.RFCompliance + c.BestPractices.GeneralCompliance + _
                                            c.BestPractices.APCompliance + c.BestPractices.MobilityCompliance
            best = 4
            ' HReapcount is used as a Boolean here, so any nonzero count counts as True. Flex
            ' joins the average only when the global flag is set and the controller reports a
            ' nonzero count. Mesh below works the same way with BridgeCount.
            If MDIMain.CheckFlex And c.HReapcount Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.FlexCompliance
                best += 1
            End If
            If MDIMain.CheckMesh And c.BridgeCount Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.MeshCompliance
                best += 1
            End If

            ' Security, BYOD and the three voice categories depend only on the global flags, not
            ' on anything in the controller.
            If MDIMain.CheckSecurity Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.SecurityCompliance
                best += 1
            End If

            If MDIMain.CheckBYOD Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.BYODCompliance
                best += 1
            End If

            If MDIMain.CheckVoiceCalranex Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.voiceCompliance
                best += 1
            End If

            If MDIMain.CheckVoiceSpectralink Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.SpectralinkCompliance
                best += 1
            End If

            If MDIMain.CheckVoiceVocera Then
                c.BestPractices.compliance = c.BestPractices.compliance + c.BestPractices.VoceraCompliance
                best += 1
            End If
            ' best ranges from 4 to 11, so this never divides by zero. Example: RF 90, General 80,
            ' AP 70 and Mobility 60 sum to 300; with only CheckSecurity on and Security at 50, the
            ' result is 350/5 = 70.
            c.BestPractices.compliance = c.BestPractices.compliance / best
        Next c
        ''after first loop check for summary..

        MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = 0
        ' The summary fields are reset, along with APCompliance on the line above, because the
        ' loop below adds into them with +=. Without the reset, values from an earlier call would
        ' be added into the new sums.
        MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = 0
        ' Counts the controllers actually added into the sums. It is the divisor for every
        ' category average.
        Dim namedControllers As Integer = 0
        For Each b In MDIMain.CurrentConfigSet.ngcontrollers
            ' Unnamed entries are left out of the sums. The divisor below counts only the
            ' named ones, so they do not lower the averages.
            If b.Name = "" Then Continue For
            namedControllers += 1
            MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance += b.BestPractices.APCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance += b.BestPractices.GeneralCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance += b.BestPractices.RFCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance += b.BestPractices.MobilityCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance += b.BestPractices.MeshCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance += b.BestPractices.voiceCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance += b.BestPractices.VoceraCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance += b.BestPractices.SpectralinkCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance += b.BestPractices.FlexCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance += b.BestPractices.BYODCompliance
            MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance += b.BestPractices.SecurityCompliance

        Next
        ' When no controller is named, nothing was added and every sum is still zero. Falling back
        ' to the full list count then makes each average come out as 0.
        If namedControllers = 0 Then namedControllers = MDIMain.CurrentConfigSet.ngcontrollers.Count
        ' Example: three named controllers with AP scores of 100, 75 and 50 give 225/3 = 75.
        MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance / namedControllers
        MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance / namedControllers

        best = 0

        ' The summary's overall score averages the category averages; it is not the mean of each
        ' controller's own compliance. Because the per-controller pass applies extra
        ' per-controller conditions, the two figures can differ.
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance + MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance + _
                                        MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance + MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance
        best = 4
        ' Here Flex and Mesh depend only on the global flags. The Flex and Mesh averages therefore
        ' include controllers whose own overall score left those categories out because their
        ' counts were zero.
        If MDIMain.CheckFlex Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance
            best += 1
        End If
        If MDIMain.CheckMesh Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance
            best += 1
        End If

        If MDIMain.CheckSecurity Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance
            best += 1
        End If

        If MDIMain.CheckBYOD Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance
            best += 1
        End If

        If MDIMain.CheckVoiceCalranex Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance
            best += 1
        End If

        If MDIMain.CheckVoiceSpectralink Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance
            best += 1
        End If

        If MDIMain.CheckVoiceVocera Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance
            best += 1
        End If
        ' As in the per-controller pass, best is between 4 and 11 at this point. Example: category
        ' averages of 80, 70, 90 and 60 with only CheckBYOD on and BYOD at 50 give 350/5 = 70.
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance / best
    End Sub


End Module
