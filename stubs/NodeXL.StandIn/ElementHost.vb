' Stand-in for WPF's System.Windows.Forms.Integration.ElementHost (WPF can't be had here):
' a plain WinForms container that shows its Child when the child is a WinForms control.
Namespace System.Windows.Forms.Integration
    Public Class ElementHost
        Inherits Control

        Private _child As Object

        Public Property Child As Object
            Get
                Return _child
            End Get
            Set(value As Object)
                Controls.Clear()
                _child = value
                If TypeOf value Is Control Then
                    CType(value, Control).Dock = DockStyle.Fill
                    Controls.Add(CType(value, Control))
                End If
            End Set
        End Property
    End Class
End Namespace
