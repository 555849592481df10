''' <summary>
''' Holds one history entry's title, link and image, all set by the constructor.
''' </summary>
Public Class PreviewItem
    Public Title As String
    Public Link As String
    Public Image As System.Drawing.Image
    Public Sub New(ByVal Title As String, ByVal Link As String, ByVal Image As System.Drawing.Image)
        Me.Title = Title
        Me.Link = Link
        Me.Image = Image
    End Sub
End Class
