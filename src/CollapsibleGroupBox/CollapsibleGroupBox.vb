''' <summary>
''' Toggles a group box between a remembered full height and a collapsed height when its state label
''' is double-clicked, then raises StateChanged with the new state. The Collapse setter resizes the
''' control and shows "+" or "-". Assigning Collapse in code raises no event. While the box is
''' expanded, each resize is stored as FullHeight, so expanding returns it to the last expanded
''' size. While it is collapsed, any growth past CollapsedHeight is cut back. The inner Box follows
''' the control's size, and added controls are brought in front of it.
''' </summary>
Public Class CollapsibleGroupBox
    Private IsCollapsed As Boolean = False
    Private UnCollapsedHeight As Integer
    Private theCollapsedHeight As Integer

    Public Delegate Sub StateChangedEventHandler(ByVal Sender As Object, ByVal e As StateChangedEventArgs)

    Public Property Caption() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal strCaption As String)
            lblText.Text = strCaption
        End Set
    End Property

    Public Property Collapse() As Boolean
        Get
            Return IsCollapsed
        End Get
        Set(ByVal value As Boolean)
            ' The flag is set before the height changes so that OnSizeChanged, which that change
            ' runs, sees the collapsed state and does not store the collapsed height as
            ' FullHeight.
            IsCollapsed = value
            If value = True Then
                Me.Height = CollapsedHeight
                lblState.Text = "+"
            Else
                Me.Height = FullHeight
                lblState.Text = "-"
            End If
        End Set
    End Property

    Public Property FullHeight() As Integer
        Get
            Return UnCollapsedHeight
        End Get
        Set(ByVal AllowedHeight As Integer)
            UnCollapsedHeight = AllowedHeight
        End Set
    End Property

    Public Property CollapsedHeight() As Integer
        Get
            Return theCollapsedHeight
        End Get
        Set(ByVal AllowedHeight As Integer)
            theCollapsedHeight = AllowedHeight
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Event StateChanged As StateChangedEventHandler

    Private Sub lblState_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblState.DoubleClick
        If Collapse = False Then
            Collapse = True
        Else
            Collapse = False
        End If

        RaiseEvent StateChanged(Me, New StateChangedEventArgs(Collapse))
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        If Collapse = False Then
            FullHeight = Me.Height
        ElseIf Me.Height > CollapsedHeight Then
            Me.Height = CollapsedHeight
        End If

        With Box
            .Height = Me.Height
            ' Box is eight pixels narrower than the control, so a 200-wide control gives a
            ' 192-wide Box.
            .Width = Me.Width - 8
        End With
        MyBase.OnSizeChanged(e)
    End Sub

    Private Sub CollapsibleGroupBox_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        For Each ctl As Control In Me.Controls
            If ctl.Name <> "Box" Then
                ctl.BringToFront()
            End If
        Next
    End Sub
End Class
