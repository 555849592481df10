' When a later launch of the app starts, this brings the existing instance forward, shows and
' focuses frm1 if it exists, and passes it the new launch's arguments.
Imports Microsoft.Win32
Imports System.text
Namespace My
Partial Class MyApplication
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        e.BringToForeground = True
        If Not (frm1 Is Nothing) Then
            Dim strCmdLine As String = ""
            For i As Integer = 0 To e.CommandLine.Count - 1
                ' Each argument gets a trailing space, so "a","b" becomes "a b ".
                strCmdLine = strCmdLine & e.CommandLine(i) & " "
            Next
            If strCmdLine <> "" And Len(strCmdLine) > 1 And e.CommandLine.Count > -1 Then
                ' Removes the final space, giving "a b" for frm1.cmd.
                strCmdLine = Mid(strCmdLine, 1, Len(strCmdLine) - 1)
                frm1.Focus()

                frm1.Visible = True

                frm1.cmd(strCmdLine)

            Else
                frm1.Focus()

                frm1.Visible = True

            End If

        End If
    End Sub
End Class
End Namespace
