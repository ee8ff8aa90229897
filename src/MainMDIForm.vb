' Turns single analysis rules on or off when the user double-clicks the grid, then saves the rule
' lists and shows the same category again. The text of the selected tree node picks one category
' list, and gridInfo.Tag picks between two parallel sets. "con" uses MDIMain.BestPracticesLists,
' parsefile and ShowBestPracticesAllControllerDetails. "ngc" uses MDIMain.NGBestPracticesLists,
' ngwc_parser and ShowNGBestPracticesAllControllerDetails. Each category repeats the same steps:
' check the clicked cell, read the rule ID, find its position by ID, confirm with a Yes/No box,
' save, and redraw using the controller ID held in the parent node's Tag.
Imports Microsoft.VisualBasic.CallType
Imports VB = Microsoft.VisualBasic

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on any double-click of gridInfo. The target cell comes from CurrentCellAddress rather
    ''' than from the event arguments, and a node text that matches no Case leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub main_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridInfo.DoubleClick
        ' The Catch reports every failure in this handler in the error box. A missing
        ' tree selection, a node without a parent, a blank or non-numeric rule cell, or an ID
        ' absent from the list all end the click with that message. If the throw comes after the flag was
        ' set, the in-memory flag stays changed even though the save and redraw did not run.
        Try
            ' The node text alone picks the category list, so the rule ID read from the grid is
            ' searched for in the list that matches this node. The same text is handed back to the
            ' Show call at the end of each branch.
            Dim s As String = tvController.SelectedNode.Text
            ' All eleven Cases repeat one pattern and differ only in the list they index. A change
            ' to the row bounds, the ID column, or the save-then-redraw order has to be copied to
            ' each of them so the categories keep behaving alike.
            Select Case s
                Case "AP"
                    ' Y > 0 skips the first row and Y < RowCount - 1 skips the last, so with
                    ' RowCount = 12 only rows 1 to 10 react. X = 1 is the second column counting
                    ' from zero. And evaluates all three tests, which is harmless here because
                    ' none has side effects.
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        ' The click must land on the second column, but the rule ID comes from the
                        ' third cell of that row (index 2). ix will hold the position of the rule
                        ' with that ID in the chosen list.
                        Dim ix As Integer = 0
                        ' Tag names the rule set the grid was filled from: "con" for
                        ' BestPracticesLists, "ngc" for NGBestPracticesLists. Any other Tag value
                        ' makes the click do nothing.
                        If gridInfo.Tag = "con" Then
                            ' Linear search by ID. With IDs 3, 7, 9 and bp = 7, the loop leaves on
                            ' the second element with ix = 1. If an ID appears twice, the first
                            ' one wins.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.AP
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ' ix grows only past elements that did not match. When none
                                ' matches, it ends equal to the list's count, one past the last
                                ' position, so the index below is out of range.
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.AP(ix).bestPracticesEnabled Then
                                ' Answering No leaves the flag as it was, yet the save and redraw
                                ' below still run.
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    ' Only the element at position ix changes; other categories
                                    ' and the other rule set are untouched.
                                    MDIMain.BestPracticesLists.AP(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                ' The prompt shows the rule ID, not its position: with bp = 7 and
                                ' ix = 1 it reads "Enable message 7?".
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    ' The new value lives in memory until the refresh call that
                                    ' follows runs.
                                    MDIMain.BestPracticesLists.AP(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            ' CInt on the parent node's Tag yields the controller ID, so each
                            ' category node must sit directly under a node whose Tag converts to
                            ' an integer.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ' Passing the same node text back makes the category just edited
                            ' appear again after the save.
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        ' This test reads Tag again after the "con" block's save and Show calls,
                        ' and ix is not reset. The two blocks stay exclusive only while those
                        ' calls leave Tag different from "ngc".
                        If gridInfo.Tag = "ngc" Then
                            ' Same search over the NG AP list. ix still holds 0 here when the
                            ' "con" block did not run.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.AP
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ' As in the first set, a missing ID leaves ix equal to the NG
                                ' list's count.
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.AP(ix).bestPracticesEnabled Then
                                ' Yes clears the flag on the list element itself, not on the grid
                                ' cell; the grid reflects it only after the redraw below.
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.AP(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                ' Both prompts use the same title and Yes/No buttons, and any
                                ' answer but Yes skips the assignment.
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.AP(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            ' The NG path saves through ngwc_parser and redraws through
                            ' ShowNGBestPracticesAllControllerDetails. Pairing either of these
                            ' with the "con" calls would save or show the other rule set.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' General node: the same steps against the General list of whichever set Tag
                ' names.
                Case "General"
                    ' Same bounds as AP: a double-click on row 0, on row RowCount - 1, or outside
                    ' the second column does nothing.
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        ' ix is declared once per branch and is shared by the "con" and "ngc"
                        ' searches below.
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' The first element whose bestPracticesID equals bp stops the loop,
                            ' and elements after it are not examined.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.General
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.General(ix).bestPracticesEnabled Then
                                ' The current flag decides which question is asked, so a second
                                ' double-click on the same row offers the opposite change.
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.General(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    ' The grid cell is not written here; only the list element
                                    ' changes.
                                    MDIMain.BestPracticesLists.General(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            ' The controller ID is read after the save, so if the parent's Tag
                            ' does not convert, the new flag is already saved but the view is not
                            ' redrawn.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        ' Second rule set for General, reached only when Tag equals "ngc".
                        If gridInfo.Tag = "ngc" Then
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.General
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.General(ix).bestPracticesEnabled Then
                                ' Disable is offered when the NG flag is True. The message shows
                                ' bp so the user can match it against the grid's ID column.
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.General(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    ' As in the other branches, a No answer still falls through to
                                    ' the save.
                                    MDIMain.NGBestPracticesLists.General(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' Mobility node: the same steps on the Mobility lists.
                Case "Mobility"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Search in the Mobility list of the first set. A row whose ID exists
                            ' only in another category's list ends with ix past the end.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Mobility
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Mobility(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Mobility(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Mobility(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            ' controllerID is declared inside each If block, so the "con" and
                            ' "ngc" blocks each read the parent's Tag on their own.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Mobility search, with the same first-match rule and the same
                            ' out-of-range ix when the ID is absent.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Mobility
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Mobility(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Mobility(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Mobility(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' RF node: the same steps on the RF lists.
                Case "RF"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        ' ix is a local reset to 0 for this click, so no position carries over
                        ' from an earlier double-click.
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' RF list of the first set. The loop variable elem is only compared,
                            ' never modified.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.RF
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.RF(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.RF(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.RF(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' The same search in the NG RF list.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.RF
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.RF(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.RF(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.RF(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            ' The parent node's Tag is read at this point, after the NG save has
                            ' already run.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' The node text "Voice - Calranex" selects the Voice lists, not a list of that
                ' name. Renaming either the tree node or the property must keep this pairing, or
                ' the Case stops matching.
                Case "Voice - Calranex"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Voice
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Voice(ix).bestPracticesEnabled Then
                                ' The prompt and the assignment act on the Voice element found
                                ' above; the Calranex text appears only in the Case label.
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Voice(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Voice(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            ' The Show call receives the node text "Voice - Calranex", not the
                            ' list name Voice.
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Voice list search for the Calranex node.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Voice
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Voice(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Voice(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Voice(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' The node text "Voice - Spectralink" maps to the Spectralink lists in both sets.
                Case "Voice - Spectralink"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Spectralink list of the first set, using the same first-match search
                            ' by ID.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Spectralink
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Spectralink(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Spectralink(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Spectralink(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Spectralink list search; an absent ID leaves ix at the list's
                            ' count.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Spectralink
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Spectralink(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Spectralink(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Spectralink(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' The node text "Voice - Vocera" maps to the Vocera lists in both sets.
                Case "Voice - Vocera"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Vocera list of the first set.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Vocera
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Vocera(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Vocera(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Vocera(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Vocera list search.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Vocera
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Vocera(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Vocera(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Vocera(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' Mesh node: the lists are reached through the property written MEsh in both sets.
                Case "Mesh"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Visual Basic names are case-insensitive, so MEsh resolves to the
                            ' same member however it is cased; only the Case string has to match
                            ' the node text.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.MEsh
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.MEsh(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.MEsh(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.MEsh(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG MEsh list search.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.MEsh
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.MEsh(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.MEsh(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.MEsh(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If

                ' Flex node: the same steps on the Flex lists.
                Case "Flex"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Flex list of the first set.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Flex
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Flex(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Flex(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Flex(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Flex list search.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Flex
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Flex(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Flex(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Flex(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' BYOD node: the same steps on the BYOD lists.
                Case "BYOD"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' BYOD list of the first set.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.BYOD
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.BYOD(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.BYOD(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.BYOD(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG BYOD list search.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.BYOD
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.BYOD(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.BYOD(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.BYOD(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
                ' Security node, the last Case: the same steps on the Security lists. Any node
                ' text not listed passes through End Select untouched.
                Case "Security"
                    If gridInfo.CurrentCellAddress.Y > 0 _
                            And gridInfo.CurrentCellAddress.Y < gridInfo.RowCount - 1 _
                            And gridInfo.CurrentCellAddress.X = 1 Then
                        ' Item selected, double-clicked on column 2: Enable/disable
                        Dim bp As Integer = gridInfo.Rows(gridInfo.CurrentCellAddress.Y).Cells(2).Value
                        Dim ix As Integer = 0
                        If gridInfo.Tag = "con" Then
                            ' Security list of the first set.
                            For Each elem As BestPracticesEnable In MDIMain.BestPracticesLists.Security
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.BestPracticesLists.Security(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Security(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.BestPracticesLists.Security(ix).bestPracticesEnabled = True
                                End If
                            End If
                            ' Save the best practices
                            parsefile.refreshBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ShowBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If

                        If gridInfo.Tag = "ngc" Then
                            ' NG Security list search.
                            For Each elem As BestPracticesEnable In MDIMain.NGBestPracticesLists.Security
                                If elem.bestPracticesID = bp Then
                                    Exit For
                                End If
                                ix = ix + 1
                            Next

                            ' If currently enabled, then disable 
                            If MDIMain.NGBestPracticesLists.Security(ix).bestPracticesEnabled Then
                                If MsgBox("Disable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Security(ix).bestPracticesEnabled = False
                                End If
                                ' if currently disabled then enable
                            Else
                                If MsgBox("Enable message " & bp & "?", MsgBoxStyle.YesNo, "WLC Config Analyzer") = MsgBoxResult.Yes Then
                                    MDIMain.NGBestPracticesLists.Security(ix).bestPracticesEnabled = True
                                End If
                            End If

                            ' Save the best practices
                            ngwc_parser.refreshNGBestPractices()
                            Dim controllerID As Integer = CInt(tvController.SelectedNode.Parent.Tag)
                            ' This is the last redraw in the handler; after it, control leaves
                            ' through End Select with no further work.
                            ShowNGBestPracticesAllControllerDetails(controllerID, tvController.SelectedNode.Text)
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' Sends a title, the handler name, the exception message and its stack trace to
            ' ErrorBox.notify. Nothing is rethrown, so the grid and tree stay as the failed step
            ' left them.
            ErrorBox.notify("Processing Error", "Error on main_DoubleClick", "Exception message:" & vbNewLine & ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
