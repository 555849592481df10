' Carries whether the group box is collapsed after a toggle; the constructor sets it once, then it
' is read-only.
Imports System.ComponentModel

Public Class StateChangedEventArgs
    Inherits EventArgs

    Private _IsCollapsed As Boolean

    Public ReadOnly Property IsCollapsed() As Boolean
        Get
            Return _IsCollapsed
        End Get
    End Property

    Public Sub New(ByVal isCollapsed As Boolean)
        _IsCollapsed = isCollapsed
    End Sub
End Class
