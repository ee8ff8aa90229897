''' <summary>
''' Pairs a dB value with a Client_Count, as public fields with no logic.
''' </summary>
Public Class RSSILevel
    Public dB As Integer
    Public Client_Count As Integer
End Class
