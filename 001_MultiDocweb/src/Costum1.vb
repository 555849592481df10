Public Class Costum1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Text converts implicitly to Integer; non-numeric text throws here, keeping the dialog
        ' open, and a bad bullet value leaves the new margin applied.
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
