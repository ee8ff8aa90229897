''' <summary>
''' Holds four public integers, APIndex, RXSlot, band and Position, with no validation or behaviour.
''' </summary>
Public Class SeemePointer
    Public APIndex As Integer
    Public RXSlot As Integer
    Public band As Integer
    Public Position As Integer
End Class
