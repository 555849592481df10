' When the form loads, it fills its caption, labels and description box from the running
' application's assembly information, and the OK button closes it. The caption reads "About"
' followed by the Title value. If Title is empty, it uses the assembly name with its last
' dot-suffix removed, so an assembly named "Multi.Doc" gives "About Multi".
Partial Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' アセンブリ バージョン情報を使うようにラベルを設定します。

        ' タイトル
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' 以下のすべてのラベルをアセンブリ情報を使って
        ' 設定します。AssemblyInfo のダイアログで項目を変更できます:
        '     [プロジェクト] メニュー -> [プロパティ] -> [アプリケーション] タブ -> [アセンブリ情報] ボタン 
        ' または、ここに値を直接設定することもできます:

        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
