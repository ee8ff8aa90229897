''' <summary>
''' Pairs a dB value with a Client_Count, with the same fields as RSSILevel but as a separate type.
''' </summary>
Public Class SNRLevel
    Public dB As Integer
    Public Client_Count As Integer
End Class
