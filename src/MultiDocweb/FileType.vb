Public Class FileType
    Private Sub FileType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For Each c As CheckBox In Types()
            c.Checked = True
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For Each c As CheckBox In Types()
            c.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Each checked box is associated with this program: a file type by the extension in its name
    ''' ("_TF_Txt_2" gives ".txt"), a protocol by its text. Start in the tray at login is applied to
    ''' the settings and the Run value.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim exe As String = """" & Application.ExecutablePath & """"
        For Each c As CheckBox In Types()
            If c.Checked Then
                Dim part() As String = Split(c.Name, "_")
                If part(1) = "P" Then
                    ProtocolAssociation(c.Text.ToLower, "MultiDoc." & c.Text.ToLower, exe, "URL:" & c.Text)
                Else
                    FileAssociation("." & part(2).ToLower, "MultiDoc." & part(2).ToLower, exe, c.Text)
                End If
            End If
        Next
        My.Settings.Startup = CheckBox13.Checked
        If CheckBox13.Checked Then My.Settings.StartUp_ShowHide = 1 Else My.Settings.StartUp_ShowHide = 0
        My.Settings.Save()
        frm1.strtup(Not CheckBox13.Checked)
        Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Close()
    End Sub

    ''' <summary>
    ''' The file type and protocol check boxes of the three groups.
    ''' </summary>
    Private Function Types() As List(Of CheckBox)
        Dim l As New List(Of CheckBox)
        For Each g As Control In New Control() {GroupBox1, GroupBox2, GroupBox3}
            For Each c As Control In g.Controls
                If TypeOf c Is CheckBox Then l.Add(c)
            Next
        Next
        Return l
    End Function

    Public Sub FileAssociation(ByVal EXT As String, _
                               ByVal FileType As String, _
                               ByVal FileName As String, _
                               Optional ByVal Desc As String = "MY file")

        ' Any failed write, such as one without rights to HKCR, is skipped silently, the following
        ' writes still run, and the caller gets no error.
        On Error Resume Next

        Dim WshShell

        WshShell = CreateObject("wscript.shell")

        ' A key path ending in a backslash sets that key's default value, so EXT points to the
        ' FileType key, which holds the description, icon and open command.
        WshShell.regwrite("HKCR\" & EXT & "\", FileType)
        WshShell.regwrite("HKCR\" & FileType & "\", Desc)
        WshShell.regwrite("HKCR\" & FileType & "\DefaultIcon\", FileName)
        ' The shell replaces %L with the long path of the file being opened, quoted as it may
        ' hold spaces.
        WshShell.regwrite("HKCR\" & FileType & "\shell\open\command\", FileName & " ""%L""")

        ' If this value is absent the delete fails and the error is ignored.
        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application", FileName)
        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\a", FileName)

    End Sub

    Public Sub ProtocolAssociation(ByVal EXT As String, _
                               ByVal FileType As String, _
                               ByVal FileName As String, _
                               Optional ByVal Desc As String = "MY file")

        On Error Resume Next

        Dim WshShell

        WshShell = CreateObject("wscript.shell")

        WshShell.regwrite("HKCR\" & EXT & "\", FileType)
        WshShell.regwrite("HKCR\" & FileType & "\", Desc)
        WshShell.regwrite("HKCR\" & FileType & "\DefaultIcon\", FileName)
        WshShell.regwrite("HKCR\" & FileType & "\shell\open\command\", FileName & " ""%L""")
        ' A scheme is a protocol handler only with the "URL Protocol" value and its own command.
        WshShell.regwrite("HKCR\" & EXT & "\URL Protocol", "")
        WshShell.regwrite("HKCR\" & EXT & "\shell\open\command\", FileName & " ""%L""")

        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application", FileName)
        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\a", FileName)

    End Sub

End Class
