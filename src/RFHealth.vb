''' <summary>
''' Radio health metrics. Every metric behind a property is held to 0..100. As a Structure,
''' assigning it copies all of its values at once.
''' </summary>
Public Structure RFHealth
    ''' <summary>
    ''' A plain field, so unlike the metrics below it is neither clamped nor logged when out of
    ''' range.
    ''' </summary>
    Public Health As Integer
    ''' <summary>
    ''' Backing fields for the clamped metrics. A new or default RFHealth holds 0 in each, and that
    ''' default is set without running any setter, so it adds no message.
    ''' </summary>
    Private iNeighborCoChannel As Integer
    Private iNeighborChannelUtilzation As Integer
    Private iNoiseSameChannel As Integer
    Private iNoiseSideChannel As Integer
    Private iInterferenceSameChannel As Integer
    Private iInterferenceSideChannel As Integer
    Private iLowSNRClients As Integer
    Private iRadioUtilization As Integer
    ''' <summary>
    ''' This field is an Integer even though the SideChannel property takes and returns Object, so
    ''' whatever that setter receives ends up stored as a whole number here.
    ''' </summary>
    Private iSideChannel As Integer
    Private iPDA As Integer
    ''' <summary>
    ''' Each metric setter clamps to 0..100 and adds one message 10024 per out-of-range write.
    ''' In-range writes never touch MDIMain.
    ''' </summary>
    Public Property NeighborCoChannel() As Integer
        Get
            ' Reading a metric returns the stored value with no check and no logging, so reads
            ' never need MDIMain or a loaded config set.
            Return iNeighborCoChannel
        End Get
        Set(ByVal Values As Integer)
            ' Below zero clamps to 0, e.g. setting -5 stores 0 and adds one message. A value can
            ' trip only one of the two checks.
            If Values < 0 Then
                ' Values is passed ByVal, so clamping changes only this local copy and leaves the
                ' caller's variable at its original value.
                Values = 0
                ' Logging reads MDIMain.CurrentConfigSet, so an out-of-range write needs a loaded
                ' config set with controllers. The message goes to the entry at index
                ' controllers.Count.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            ' Above 100 clamps to 100, e.g. setting 130 stores 100 and adds one message. Writing
            ' it again adds another.
            If Values > 100 Then
                ' The code 10024 and its text are the same for both bounds and for every metric,
                ' so a logged entry on its own does not show which metric or which bound was
                ' exceeded.
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            ' Stored only after clamping, so the getter always returns a value from 0 to 100.
            iNeighborCoChannel = Values
        End Set
    End Property
    ''' <summary>
    ''' Same clamp and logging rule as NeighborCoChannel.
    ''' </summary>
    Public Property NeighborChannelUtilzation() As Integer
        Get
            ' The getter has no side effects. It returns the last value the setter stored, or 0 if
            ' the setter was never called on this instance.
            Return iNeighborChannelUtilzation
        End Get
        Set(ByVal Values As Integer)
            ' The bounds are inclusive, so 0 and 100 pass both checks and are stored as given
            ' without adding a message.
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iNeighborChannelUtilzation = Values
        End Set
    End Property
    ''' <summary>
    ''' This uses the same clamp-then-store order, e.g. 250 stores 100 and logs once, while 37 is
    ''' stored as 37 and logs nothing.
    ''' </summary>
    Public Property NoiseSameChannel() As Integer
        Get
            Return iNoiseSameChannel
        End Get
        Set(ByVal Values As Integer)
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iNoiseSameChannel = Values
        End Set
    End Property
    ''' <summary>
    ''' The field changes only at the final assignment. If adding a message throws, the setter exits
    ''' before that store and the field keeps its previous value.
    ''' </summary>
    Public Property NoiseSideChannel() As Integer
        Get
            Return iNoiseSideChannel
        End Get
        Set(ByVal Values As Integer)
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iNoiseSideChannel = Values
        End Set
    End Property
    Public Property InterferenceSameChannel() As Integer
        Get
            Return iInterferenceSameChannel
        End Get
        Set(ByVal Values As Integer)
            ' This is a direct comparison with no arithmetic, so an input as low as
            ' Integer.MinValue is clamped to 0 like any other negative value.
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iInterferenceSameChannel = Values
        End Set
    End Property
    Public Property InterferenceSideChannel() As Integer
        Get
            Return iInterferenceSideChannel
        End Get
        Set(ByVal Values As Integer)
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iInterferenceSideChannel = Values
        End Set
    End Property
    ''' <summary>
    ''' The parameter is typed Integer, so any conversion of the caller's value happens before these
    ''' checks, and the checks compare whole numbers only.
    ''' </summary>
    Public Property LowSNRClients() As Integer
        Get
            Return iLowSNRClients
        End Get
        Set(ByVal Values As Integer)
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iLowSNRClients = Values
        End Set
    End Property
    Public Property RadioUtilization() As Integer
        Get
            Return iRadioUtilization
        End Get
        Set(ByVal Values As Integer)
            ' The message is added inside the setter before the store, so a caller that writes
            ' several out-of-range metrics in turn adds one message per metric, in the order of
            ' the writes.
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iRadioUtilization = Values
        End Set
    End Property
    ''' <summary>
    ''' With no As clause this property is typed Object. The comparisons below are resolved at run
    ''' time rather than as Integer comparisons.
    ''' </summary>
    Public Property SideChannel()
        Get
            ' The stored Integer is returned boxed in an Object. Callers receive a value from 0 to
            ' 100 but must convert it to use it as an Integer under strict typing.
            Return iSideChannel
        End Get
        Set(ByVal Values)
            ' These comparisons are late-bound on the Object value. For example, -0.3 is below 0,
            ' so it becomes 0 and is logged. 100.4 is above 100, so it becomes 100 and is logged.
            ' 99.6 passes both checks and is then rounded to 100 on the store below, with no
            ' message.
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            ' The Object value is converted to Integer on this store. A fractional value is
            ' rounded by that conversion, not truncated.
            iSideChannel = Values
        End Set
    End Property
    ''' <summary>
    ''' This follows the same clamp rule as the Integer metrics above, adding at most one message
    ''' per write.
    ''' </summary>
    Public Property PDA() As Integer
        Get
            Return iPDA
        End Get
        Set(ByVal Values As Integer)
            If Values < 0 Then
                Values = 0
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            If Values > 100 Then
                Values = 100
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10024, "Calculation error while processing RF Health, please notify devteam@mailhost.example, including sh run-file for analysis"))
            End If
            iPDA = Values
        End Set
    End Property
End Structure
