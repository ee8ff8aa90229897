''' <summary>
''' Holds an integer priority with a state that can be True, False or Nothing, so an unset state
''' differs from False.
''' </summary>
Public Class Aggregation
    Public Priority As Integer
    Public State As Boolean?
End Class
