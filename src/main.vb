' Keeps controller data in public collections and flags on this form and builds the controller
' tree from it. LoadUAC walks ngcontrollers and adds a "UA Controllers" root with one node per
' controller. Each controller node gets section children chosen by which of its lists are
' non-empty, plus a Best Practices node. The children of that node come from the lists on MDIMain
' and its check flags. The status property reads and writes the txtInfo box directly.
Imports System.Windows.Forms.DataGridViewTriState
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Drawing.Color

Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public controllers As New Collection
    Public ngcontrollers As New List(Of ngwc_mem_struct.ngcontroller)
    Public aps As New List(Of ap)
    Public mngHashTable As New Hashtable
    Public stats As New stats
    ''' <summary>
    ''' Declared with upper bound 2, so the array holds three slots, indices 0 to 2, each Nothing
    ''' until assigned; RFGroups below is sized the same way.
    ''' </summary>
    Public band(2) As GroupSlotStats
    Public bestpracticessummary As New BestPractices
    Public ngBPSummary As New ngwc_mem_struct.NGBestPractices
    ''' <summary>
    ''' Keys compare ignoring case, so "AA:BB" and "aa:bb" find the same entry; the two dictionaries
    ''' below and the sorted name list use the same comparer.
    ''' </summary>
    Public aps_radiomaclist As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Public aps_ethmaclist As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Public aps_namelist As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Public aps_namelist_sorted As New SortedList(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Public RFGroups(2) As Collection
    Public APGroupDic As New Dictionary(Of String, Integer)
    Public APGroups As New List(Of APGroup)
    Public Flexgroups As New List(Of FlexGroup)
    Public FRAAPs As Boolean = False
    ' Set by the parser when the file holds the data, read when the controller tree is built
    Public ShowRedundancy As Boolean = False
    Public Dot11nRadios As Boolean = False
    Public Dot11acRadios As Boolean = False
    Public ShowFlexAPs As Boolean = False
    Public ShowFlexVlans As Boolean = False
    Public ShowFlexLocalSplitACLs As Boolean = False
    Public ShowFlexWebauthACLs As Boolean = False
    Public ShowFlexWLans As Boolean = False
    Public ShowFlexCentralDHCP As Boolean = False
    Public ShowFlexPolicyAcl As Boolean = False
    Public ShowAPsFlexLocalSplitACLs As Boolean = False
    Public ShowAPsFlexCentralDHCP As Boolean = False
    Public ShowAPsFlexWlanVlan As Boolean = False
    Private WorkingDirectory As String = ""
    Public Property WrapMode As System.Windows.Forms.DataGridViewTriState
    Public APGridInfo As New List(Of messages.MessageGridInfo)
    Public GlobalGridInfo As New List(Of messages.MessageGridInfo)
    Public ParsingGridInfo As New List(Of messages.MessageGridInfo)
    Public VoiceGridInfo As New List(Of messages.MessageGridInfo)
    Private compareState As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds no value of its own; it reads and writes txtInfo.Text, so the getter returns whatever
    ''' the box shows at the time.
    ''' </summary>
    Public Property status() As String
        Get
            Dim returnvalue As String = txtInfo.Text
            Return returnvalue
        End Get
        Set(ByVal value As String)
            txtInfo.Text = value
        End Set
    End Property
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Appends to tvController without clearing it, so each call adds another "UA Controllers"
    ''' root. When ngcontrollers is empty it adds nothing and leaves the tree as it was.
    ''' </summary>
    Sub LoadUAC()

        Dim j As Integer
        Dim nodeWLANGuestAnchor As New TreeNode
        Dim nodeController As New TreeNode
        Dim nodeDevice As New TreeNode
        Dim nodeSubDevice As New TreeNode

        If ngcontrollers.Count > 0 Then
            nodeWLANGuestAnchor = tvController.Nodes.Add("", "UA Controllers")
            If ngcontrollers.Count > 0 Then
                Dim va = ngcontrollers.Count - 1
                For j = 0 To va
                    ' Every controller node shares the key "Controllers", so the key cannot tell
                    ' controllers apart; the Tag set next does that.
                    nodeController = nodeWLANGuestAnchor.Nodes.Add("Controllers", ngcontrollers.Item(j).Name)
                    ' The index into ngcontrollers is what maps a node back to its controller, so
                    ' the list must keep its order after the tree is built.
                    nodeController.Tag = j

                    'Show if a controller has warnings on higher area node
                    If ngcontrollers.Item(j).messagesenh.Count > 0 Then
                        nodeController.ToolTipText = "Double Click to jump to Warnings"
                        nodeController.ForeColor = Color.Red
                    End If
                    ' nodeDevice is overwritten by each Add, and only the last assignment, Best
                    ' Practices, is used further. Interfaces, Mobility Peers and the
                    ' RF/configuration sections are added for every controller, while Fans, Vlans,
                    ' AP Groups, WLANs and Radius Servers appear only when their list has entries.
                    nodeDevice = nodeController.Nodes.Add("", "Interfaces")
                    If ngcontrollers.Item(j).Fans.Count > 0 Then
                        nodeDevice = nodeController.Nodes.Add("", "Fans")
                    End If
                    If ngcontrollers.Item(j).vlans.Count > 0 Then
                        nodeDevice = nodeController.Nodes.Add("", "Vlans")
                    End If
                    If ngcontrollers.Item(j).ApGroupsList.Count > 0 Then
                        nodeDevice = nodeController.Nodes.Add("", "AP Groups - WLANs")
                        nodeDevice = nodeController.Nodes.Add("", "AP Groups - APs")
                    End If
                    ' Needs more than one entry in either band's list: counts of 1 and 1 add no
                    ' node, while 2 in RFGroup11a alone adds it. Or evaluates both counts.
                    If ngcontrollers.Item(j).RFGroup11a.Count > 1 Or ngcontrollers.Item(j).RFGroup11b.Count > 1 Then
                        nodeDevice = nodeController.Nodes.Add("", "RF Group")
                    End If

                    If ngcontrollers.Item(j).WLANs.Count > 0 Then
                        nodeDevice = nodeController.Nodes.Add("", "WLANs")
                    End If
                    nodeDevice = nodeController.Nodes.Add("", "Mobility Peers")
                    If ngcontrollers.Item(j).RadiusServers.Count > 0 Then
                        nodeDevice = nodeController.Nodes.Add("", "Radius Servers")
                    End If

                    nodeDevice = nodeController.Nodes.Add("", "Rogue Policies")
                    nodeDevice = nodeController.Nodes.Add("", "RRM Configuration")
                    nodeDevice = nodeController.Nodes.Add("", "2.4 Configuration")
                    nodeDevice = nodeController.Nodes.Add("", "5.x Configuration")
                    nodeDevice = nodeController.Nodes.Add("", "RF Summary")
                    nodeDevice = nodeController.Nodes.Add("", "Best Practices")
                    ' Carries the same controller index as its parent, so the index can be read
                    ' straight from this node.
                    nodeDevice.Tag = j
                    ' These lists live on MDIMain, not on the controller, so every controller gets
                    ' the same set of Best Practices subnodes.
                    If MDIMain.NGBestPracticesLists.AP.Count > 0 Then nodeDevice.Nodes.Add("", "AP")
                    If MDIMain.NGBestPracticesLists.General.Count > 0 Then nodeDevice.Nodes.Add("", "General")
                    If MDIMain.NGBestPracticesLists.Mobility.Count > 0 Then nodeDevice.Nodes.Add("", "Mobility")
                    ' And evaluates both sides, so the Voice list must exist even when
                    ' CheckVoiceCalranex is off; the same holds for Security below.
                    If MDIMain.CheckVoiceCalranex And MDIMain.NGBestPracticesLists.Voice.Count > 0 Then nodeDevice.Nodes.Add("", "Voice - Calranex")
                    If MDIMain.CheckSecurity And MDIMain.NGBestPracticesLists.Security.Count > 0 Then nodeDevice.Nodes.Add("", "Security")
                Next
                'Workaround of Datagridview refresh.
                gridRFGroup.AutoResizeColumns()
            End If
        End If
    End Sub

End Class
