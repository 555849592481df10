''' <summary>
''' Closes the form with an OK result when the tool strip button is clicked.
''' </summary>
Public Class Edit

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
