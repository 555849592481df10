' Popup form that lists the entries of a P_Col_History, shows the selected entry's image, and
' reports the chosen entry's link through the itemclicked event before closing. Each row's Tag
' holds its history key as a string. The default property turns that string back into the integer
' key through the loose conversions that Option Strict Off allows. Losing focus closes the form.
Option Strict Off
Option Explicit On
Public Class Preview
    Private hash As P_Col_History
    Public Sub New(ByVal Items As P_Col_History)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        hash = Items
    End Sub
    Public Function getme() As Preview
        Return Me
    End Function
    Default Public ReadOnly Property item(ByVal Key As String) As PreviewItem
        Get
            If hash.ContainsKey(Key) Then
                Return hash.item(Key)
            End If
            Return Nothing
        End Get
    End Property
    Private Sub Preview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim actval As PreviewItem
        Dim lstitm As ListViewItem
        ' Rows follow the Hashtable's key enumeration order, which need not match key order, and
        ' entries whose value is Nothing get no row.
        For Each j As String In hash.Keys
            actval = hash.item(j)
            If Not actval Is Nothing Then
                lstitm = New ListViewItem(actval.Title)
                lstitm.ToolTipText = actval.Title & " (" & actval.Link & ")"
                lstitm.Tag = j
                Me.ListView1.Items.Add(lstitm)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Carries the Link of the chosen entry and is raised by a single click or a double click on a
    ''' selected row.
    ''' </summary>
    Public Event itemclicked(ByVal Url As String)

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim l As String = ""
            l = Me.item(Me.ListView1.SelectedItems.Item(0).Tag).Link
            RaiseEvent itemclicked(l)
            Me.Close()
        End If
    End Sub

    Private Sub ListView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
        ' Skips Close once the form is disposing or disposed, so a focus loss during or after
        ' closing does not close it again.
        If Disposing Or IsDisposed Then Exit Sub
        Me.Close()
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim l As String = ""
            l = Me.item(Me.ListView1.SelectedItems.Item(0).Tag).Link
            RaiseEvent itemclicked(l)
        End If
        ' Closes even when nothing is selected, unlike the single-click handler.
        Me.Close()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim selitem As ListViewItem = Me.ListView1.SelectedItems.Item(0)
            Dim itmbrws As PreviewItem = Me.item(selitem.Tag)
            If Not itmbrws Is Nothing Then
                Me.PictureBox1.BackgroundImage = itmbrws.Image
            End If
        End If
    End Sub

    Private Sub Preview_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Disposing Or IsDisposed Then Exit Sub
        Me.Close()
    End Sub
End Class
