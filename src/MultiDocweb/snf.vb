''' <summary>
''' Form that stores itself in Module1.snif when loaded and calls frm1.snif_of while closing.
''' </summary>
Public Class snf

    Private Sub snf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frm1.snif_of()
    End Sub

    Private Sub snf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Module1.snif = Me
    End Sub
End Class
