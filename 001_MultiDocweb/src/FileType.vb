Public Class FileType
    Private Sub FileType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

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
        ' The shell replaces %L with the long path of the file being opened.
        WshShell.regwrite("HKCR\" & FileType & "\shell\open\command\", FileName & " %L")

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
        WshShell.regwrite("HKCR\" & FileType & "\shell\open\command\", FileName & " %L")

        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\Application", FileName)
        WshShell.regdelete("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\")
        WshShell.regwrite("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & EXT & "\OpenWithList\a", FileName)

    End Sub

End Class
