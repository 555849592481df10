''' <summary>
''' Asks for the name and folder of a new favorite. The caller fills M_Name and M_Loc and, after
''' OK, builds _dir & "\" & _Name & ".url", where ".." stands for the Favorites folder.
''' </summary>
Public Class newfav
    Public _dir As String = ""
    Public _Name As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        _dir = M_Loc.Text
        _Name = M_Name.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
