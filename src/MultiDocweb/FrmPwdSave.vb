''' <summary>
''' Asks for the password of an encrypted copy. The caller reads the three fields only after OK:
''' _lock ties the file to the target drive (.2sf instead of .1sf) and _Dell deletes the original.
''' </summary>
Public Class FrmPwdSave
    Public _password As String = ""
    Public _lock As Boolean = False
    Public _Dell As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        _password = P_Password.Text
        _lock = P_Lock.Checked
        _Dell = P_Dell.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' EncodeText cannot work with an empty password, so OK waits for at least one character.
    ''' </summary>
    Private Sub P_Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P_Password.TextChanged
        OK_Button.Enabled = P_Password.Text <> ""
    End Sub
End Class
