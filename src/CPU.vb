''' <summary>
''' Plain data holders: a named CPU with its usage, and a named Task with CPUUse and HWM integers.
''' </summary>
Public Class CPU
    Public name As String
    Public usage As Integer
End Class

Public Class Task
    Public name As String
    Public CPUUse As Integer
    Public HWM As Integer
End Class
