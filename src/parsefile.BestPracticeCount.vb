' Tallies enabled best-practice checks for one named category, using a list of check entries and a
' controller that holds a collection of check IDs and a running total for each category. The
' single function resets that category's total on the controller and walks the list once. For each
' enabled entry whose ID belongs to the category it raises the category total, and for every
' enabled entry it raises a separate local count. The category total stays on the controller as a
' side effect, and the local count is returned.
Partial Module parsefile

    ''' <summary>
    ''' The return value counts every enabled entry in the list, not only those of the chosen
    ''' category, so it can exceed the category total written to the controller; an empty list gives
    ''' zero for both.
    ''' </summary>
    Public Function countBestPracticesEnabled(ByVal bestPracticesType As String, ByRef controller As controller, ByRef bespracticelist As List(Of BestPracticesEnable))
        '### This function is counting how many BestPractice Checks are Enabled.

        Dim totalBestPracticesEnabled As Integer = 0

        ' Category names must match exactly and in the same case; any other name leaves every
        ' controller total untouched and returns zero, since no fallback branch exists.
        Select Case bestPracticesType
            Case "AP"
                ' Resetting before the loop keeps the total from piling up when the same category
                ' is counted again on a later call.
                controller.BestPractices.totalAPEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    ' And does not short-circuit, so both conditions are always evaluated; an
                    ' entry counts here only if it is enabled and its ID is listed under AP.
                    ' Example: five entries, three enabled, two of those IDs in the AP collection
                    ' gives totalAPEnabled 2 and a return of 3.
                    If controller.BestPractices.AP.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalAPEnabled += 1
                    End If
                    ' This count ignores category membership, so enabled entries from other
                    ' categories still add to the returned figure.
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            ' Each branch from here on repeats the AP pattern, differing only in which collection
            ' is searched and which total field is reset and increased.
            Case "General"
                controller.BestPractices.totalGeneralEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.General.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalGeneralEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Voice"
                controller.BestPractices.totalVoiceEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Voice.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalVoiceEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Mobility"
                controller.BestPractices.totalMobilityEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Mobility.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalMobilityEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "RF"
                controller.BestPractices.totalRFEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.RF.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalRFEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Mesh"
                controller.BestPractices.totalMeshEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Mesh.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalMeshEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Spectralink"
                controller.BestPractices.totalSpectralinkEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Spectralink.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalSpectralinkEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Vocera"
                controller.BestPractices.totalVoceraEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Vocera.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalVoceraEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Flex"
                controller.BestPractices.totalFlexEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Flex.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalFlexEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "BYOD"
                controller.BestPractices.totalBYODEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.BYOD.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalBYODEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
            Case "Security"
                controller.BestPractices.totalSecurityEnabled = 0
                For Each bestPracticesItem In bespracticelist
                    If controller.BestPractices.Security.Contains(bestPracticesItem.bestPracticesID) And bestPracticesItem.bestPracticesEnabled Then
                        controller.BestPractices.totalSecurityEnabled += 1
                    End If
                    If bestPracticesItem.bestPracticesEnabled Then totalBestPracticesEnabled += 1
                Next
        End Select

        ' The returned figure is the same whichever matched category was requested, so the
        ' category-specific count has to be read from the controller afterwards.
        Return totalBestPracticesEnabled

    End Function

End Module
