Public Class Costum1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both boxes are checked before either is applied; a value that is not a number keeps the
        ' dialog open and changes nothing.
        If Not IsNumeric(C_Right_margin.Text) Or Not IsNumeric(C_Bullet.Text) Then
            MsgBox("The margin and the bullet indent must be numbers")
            Exit Sub
        End If
        frm1.RichTextBox1.RightMargin = C_Right_margin.Text
        frm1.RichTextBox1.BulletIndent = C_Bullet.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Costum1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        C_Bullet.Text = frm1.RichTextBox1.BulletIndent
        C_Right_margin.Text = frm1.RichTextBox1.RightMargin
    End Sub
End Class
