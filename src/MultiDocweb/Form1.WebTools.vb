' Keeps the browser side of the main form in step with the active tab: W_upd copies the browser's
' address, history buttons and menu checks into the toolbar, while new tabs come from W_New_Create
' and are logged with Whistory. Favorites are .url shortcut files in a folder tree, listed in
' ListView2, kept fresh by a FileSystemWatcher, browsed with fav_nav and opened with open_url. The
' address bar turns Ctrl/Alt+Enter into full addresses or new tabs, and a search box builds a
' query URL. The current RTF document can be saved encoded with a password, and optionally with
' the target drive's volume serial, with file paths tracked in the Var string store.
Imports System.Threading
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Web Tools"
    ''' <summary>
    ''' Two flags. W_upd reads fields with these names from the result of _regx(browser) to set the
    ''' popup and script-error menu checks.
    ''' </summary>
    Private Structure B_Seting
        Dim popup As Boolean
        Dim Script_err As Boolean
    End Structure
    ''' <summary>
    ''' Browser function
    ''' </summary>
    Private Sub W_upd(ByVal browser As exBrowser)
        ' patch is cleared by nTimer_Tick once a deferred navigation has started, so toolbar
        ' updates are held back until then.
        If patch = True Then
            Exit Sub
        End If
        If Not t_browser Is Nothing Then
            t_browser = browser
            If Not browser.Url Is Nothing Then
                t_Url = browser.Url.AbsoluteUri
            End If
            If Not browser.Url Is Nothing Then
                W_AdressBar.Text = browser.Url.AbsoluteUri
            End If


            ' The menu checks depend on _regx and invert, and any exception they throw is
            ' swallowed so the rest of the toolbar still updates.
            Try
                AlowPopupToolStripMenuItem.Checked = _regx(browser).popup
                ShowScriptErrorToolStripMenuItem.Checked = invert(browser.ScriptErrorsSuppressed)
            Catch ex As Exception

            End Try
            W_B_Back.Enabled = browser.CanGoBack
            W_B_Next.Enabled = browser.CanGoForward

            W_curent = browser
            ' The progress bar is reset only when the browser is idle, so a page that is still
            ' loading keeps its progress shown.
            If Not browser.IsBusy Then
                ProgressBar1.Value = 0

            End If
        ElseIf t_browser Is Nothing And Not browser Is Nothing Then
            t_browser = browser
            Dim e = _regx(browser)

            W_AdressBar.Text = browser.Url.AbsoluteUri


            Try
                AlowPopupToolStripMenuItem.Checked = e.popup
                ShowScriptErrorToolStripMenuItem.Checked = e.Script_err
            Catch ex As Exception

            End Try
            W_B_Back.Enabled = browser.CanGoBack
            W_B_Next.Enabled = browser.CanGoForward
            W_curent = browser
            If Not browser.IsBusy Then
                ProgressBar1.Value = 0

            End If

        End If
    End Sub
    Private Sub web_TitleChange(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Starts watching the Favorites tree for .url files and fills the list once.
    ''' SynchronizingObject = Me marshals the watcher events onto the form's thread. Only Created
    ''' and Changed are hooked, so a delete or rename does not trigger a refresh.
    ''' </summary>
    Private Sub FAV_New()
        Dim selectedDir = Favorites()

        Dim MyWatcher As FileSystemWatcher
        MyWatcher = New FileSystemWatcher(selectedDir, "*.url")
        MyWatcher.SynchronizingObject = Me
        MyWatcher.EnableRaisingEvents = True
        MyWatcher.IncludeSubdirectories = True
        AddHandler MyWatcher.Created, AddressOf FAV_Change
        AddHandler MyWatcher.Changed, AddressOf FAV_Change


        fav()
    End Sub
    Private Sub FAV_Change(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        fav()
    End Sub
    ''' <summary>
    ''' The user's Favorites folder; where the system names none, a Favorites folder in the user's
    ''' home, made when missing.
    ''' </summary>
    Public Function Favorites() As String
        ' GetFolderPath returns an empty string when the system has no Favorites folder, and that
        ' is the case the fallback handles.
        Dim dir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        If dir = "" Then
            dir = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites")
            IO.Directory.CreateDirectory(dir)
        End If
        Return dir
    End Function
    Public Sub Fav_Create(ByVal path As String, ByVal url As String)
        ' The shortcut text is an [InternetShortcut] section whose $url$ placeholder is replaced
        ' by the url argument. StreamWriter(path) overwrites any existing file at path.
        Dim t = "[InternetShortcut]" & vbCrLf & "URL=$url$" & vbCrLf & "Modified = D0C881560402C8013E" & vbCrLf
        Dim tx As StreamWriter
        tx = New StreamWriter(path)
        tx.Write(Replace(t, "$url$", url))
        tx.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView2 from the root Favorites folder, with folders (image 1) listed before
    ''' shortcuts (image 2). Each item's Tag holds the full path, which is the form fav_nav and
    ''' open_url take.
    ''' </summary>
    Private Sub fav()
        ' This is a shared setting, so it turns off the cross-thread check for every control in
        ' the process, not just this list.
        Control.CheckForIllegalCrossThreadCalls = False
        ListView2.Items.Clear()
        Dim selectedDir = Favorites()
        Dim subDirectoryEntries As String() = System.IO.Directory.GetDirectories(selectedDir)
        Dim subDirectoryEntries1 As String() = System.IO.Directory.GetFiles(selectedDir, "*.url")
        For Each subdirectory As String In subDirectoryEntries
            Dim Dir_item As New ListViewItem(Get_name(subdirectory))
            Dir_item.Tag = subdirectory
            Dir_item.ImageIndex = 1


            ListView2.Items.Add(Dir_item)
        Next subdirectory
        For Each subdirectory As String In subDirectoryEntries1
            ' Shortcut items show the file name without ".url". Folder items use Get_name instead,
            ' so the whole last segment is kept.
            Dim Dir_item As New ListViewItem(System.IO.Path.GetFileNameWithoutExtension(subdirectory))

            Dir_item.Tag = subdirectory
            Dir_item.ImageIndex = 2


            ListView2.Items.Add(Dir_item)
        Next subdirectory
    End Sub
    ''' <summary>
    ''' Opens the first "URL=" line of a shortcut file in a new tab and records that tab with
    ''' Whistory. Lines are split on CRLF, and "BASEURL=" lines are skipped because they also
    ''' contain "URL=". For example, "URL=abc" gives "abc". A file with no such line opens nothing.
    ''' </summary>
    Public Sub open_url(ByVal file As String)
        Dim read As StreamReader
        read = New StreamReader(file)
        Dim t = Split(read.ReadToEnd, vbCrLf)
        Dim a = 0

        read.Close()
        For a = 0 To UBound(t)
            If t(a).Contains("URL=") And Not t(a).Contains("BASEURL=") Then
                t(a) = Mid(t(a), InStr(t(a), "URL=") + 4)
                Whistory.addBrowser(W_New_Create(t(a), "FAV"))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the parent of a path by rejoining every segment except the last. For example,
    ''' "C:\Fav\Links" becomes "C:\Fav\" and then loses its trailing separator to give "C:\Fav".
    ''' </summary>
    Private Function Get_back(ByVal path As String) As String
        Dim x As String()
        x = Split(path, IO.Path.DirectorySeparatorChar)
        Dim i As Integer = 0
        Dim u = ""
        For i = 0 To UBound(x) - 1
            u = u + x(i) + IO.Path.DirectorySeparatorChar
        Next
        u = Mid(u, 1, Len(u) - 1)
        Return u
    End Function
    ''' <summary>
    ''' Shows the contents of a favorites folder and records it in FAV_curent. A ".." item is added
    ''' everywhere except the root. Calling with ".." from below the root moves to the parent of
    ''' FAV_curent by recursing and returning early.
    ''' </summary>
    Private Sub fav_nav(ByVal path As String)
        ListView2.Items.Clear()
        Dim subDirectoryEntries As String() = System.IO.Directory.GetDirectories(path)
        Dim subDirectoryEntries1 As String() = System.IO.Directory.GetFiles(path, "*.url")
        ' The comparison is plain string equality with Favorites(), so a path that differs only in
        ' case or in a trailing separator counts as a subfolder.
        If Not path = Favorites() Then
            Dim Dir_item As New ListViewItem("..")

            Dir_item.Tag = ".."
            Dir_item.ImageIndex = 1


            ListView2.Items.Add(Dir_item)
        End If
        If Not path = ".." Then
            FAV_curent = path
        Else
            If Not Favorites() = FAV_curent Then
                fav_nav(Get_back(FAV_curent))
                Exit Sub
            End If

        End If
        For Each subdirectory As String In subDirectoryEntries
            Dim Dir_item As New ListViewItem(Get_name(subdirectory))

            Dir_item.Tag = subdirectory
            Dir_item.ImageIndex = 1


            ListView2.Items.Add(Dir_item)
        Next subdirectory
        For Each subdirectory As String In subDirectoryEntries1
            Dim Dir_item As New ListViewItem(System.IO.Path.GetFileNameWithoutExtension(subdirectory))

            Dir_item.Tag = subdirectory
            Dir_item.ImageIndex = 2


            ListView2.Items.Add(Dir_item)
        Next subdirectory
    End Sub
    ''' <summary>
    ''' Returns the last segment of a path. For example, "C:\Fav\Links" gives "Links".
    ''' </summary>
    Private Function Get_name(ByVal dir As String) As String
        Dim Str() As String
        Str = Split(dir, IO.Path.DirectorySeparatorChar)

        Return Str(UBound(Str))
    End Function
    Private Sub History_Click(ByVal Url As String)
        W_curent.Navigate(Url)
    End Sub

    ''' <summary>
    ''' Shows the history entries that Whistory keeps for the current browser, taken from its
    ''' current address, in a Preview popup. Clicking an entry navigates W_curent through
    ''' History_Click. The popup sits at the form's left edge, 3 pixels below ToolStrip6.
    ''' </summary>
    Private Sub W_B_Back_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles W_B_Back.DropDownOpened
        Dim x As New Preview(Whistory(W_curent).From(W_curent.Url.AbsoluteUri))
        AddHandler x.itemclicked, AddressOf History_Click
        x.Show()
        Dim z = x.getme
        z.Location = New Point(Me.Location.X, ToolStrip6.PointToScreen(New Point(0, ToolStrip6.Height)).Y + 3)
    End Sub

    Private Sub SplitContainer3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer3.Resize
        rr()
    End Sub

    Private Sub SplitContainer3_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer3.SplitterMoved
        rr()
    End Sub
    ''' <summary>
    ''' Fits the address bar into the gap between the two toolstrips. For example, ToolStrip8 at
    ''' X=600 with ToolStrip6 120 wide gives a width of 600-120-4 = 476.
    ''' </summary>
    Private Sub rr()
        W_AdressBar.Size = New Size(ToolStrip8.Location.X - (ToolStrip6.Size.Width) - 4, W_AdressBar.Size.Height)
    End Sub

    Private Sub ToolStrip6_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip6.ItemClicked

    End Sub

    ''' <summary>
    ''' This and the next three menu handlers open a fixed page or mail address in a new tab and
    ''' call frm1.T_Switch with D_Action.html.
    ''' </summary>
    Private Sub GotoDorvaRixFreeDownloadListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GotoDorvaRixFreeDownloadListToolStripMenuItem.Click
        W_New_Create("http://home.software.example/download.html", "New Tab")
        frm1.T_Switch(D_Action.html)
    End Sub

    Private Sub CheckForNewVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForNewVersionToolStripMenuItem.Click
        W_New_Create("http://home.software.example/product/multidoc.html", "New Tab")
        frm1.T_Switch(D_Action.html)
    End Sub

    Private Sub SendSugjestionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendSugjestionToolStripMenuItem.Click
        W_New_Create("mailto:suggestions@software.example", "New Tab")
        frm1.T_Switch(D_Action.html)
    End Sub

    Private Sub SendBugReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBugReportToolStripMenuItem.Click
        W_New_Create("mailto:bug@software.example", "New Tab")
        frm1.T_Switch(D_Action.html)
    End Sub

    Private Sub ToolStripDropDownButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton6.Click

    End Sub

    Private Sub W_AdressBar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' addrb records whether the address bar has focus. It is set by the GotFocus handler below.
    ''' </summary>
    Private Sub W_AdressBar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        addrb = False
    End Sub

    Private Sub Form1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub
    Private Sub W_AdressBar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        addrb = True
    End Sub
    Private Sub H_KYB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles W_AdressBar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If e.Alt And Not e.Control Then
                W_New_Create(W_AdressBar.Text, W_AdressBar.Text)
                W_curent.Focus()
                e.Handled = True
            End If
            If Not e.Alt And e.Control Then
                W_AdressBar.Text = "http://www." & W_AdressBar.Text & ".com/"
                W_curent.Navigate(W_AdressBar.Text)

                e.Handled = True
            End If
            If e.Alt And e.Control Then
                W_New_Create("http://www." & W_AdressBar.Text & ".com/", W_AdressBar.Text)
                W_curent.Focus()
                e.Handled = True
            End If
            If Not e.Alt And Not e.Control Then

                W_curent.Navigate(W_AdressBar.Text)
                W_curent.Focus()
                e.Handled = True
            End If
        End If
        ' Clipboard and select-all shortcuts are carried out by hand and marked as handled, so the
        ' form's own shortcut keys do not take them.
        If e.Control And e.KeyCode = Keys.V Then
            W_AdressBar.Paste()
            e.Handled = True
        End If
        If e.Control And e.KeyCode = Keys.C Then
            W_AdressBar.Copy()
            e.Handled = True
        End If
        If e.Control And e.KeyCode = Keys.X Then
            ' Cut is done as a copy followed by clearing the selection.
            W_AdressBar.Copy()
            W_AdressBar.SelectedText = ""
            e.Handled = True
        End If
        If e.Control And e.KeyCode = Keys.A Then
            W_AdressBar.SelectAll()
            e.Handled = True
        End If
    End Sub





    ''' <summary>
    ''' Opens a new tab at the NewTabUrl setting and registers it with Whistory, as open_url does.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Whistory.addBrowser(W_New_Create(My.Settings.NewTabUrl, "New Tab"))
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    Private Sub ToolStripTextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' EscapeDataString encodes the query so spaces and symbols survive in the URL. For
            ' example, "a b" becomes "a%20b". The box is cleared after the tab is opened.
            W_New_Create("http://www.google.ca/search?sourceid=navclient&q=" & Uri.EscapeDataString(ToolStripTextBox1.Text), "Google Search")
            ToolStripTextBox1.Text = ""
        End If
    End Sub


#End Region


    Private Sub SavenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavenameToolStripMenuItem.Click
        Save12_Click(Nothing, Nothing)
    End Sub

    Private Sub SavenameAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavenameAsToolStripMenuItem.Click
        SaveAsToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub SaveWithPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveWithPasswordToolStripMenuItem.Click
        save_encrypted()

    End Sub
    ''' <summary>
    ''' Writes the current document's RTF encoded with a password. NewCopy=True asks FrmPwdSave for
    ''' the options and writes a new file in a chosen folder. NewCopy=False re-encodes the saved
    ''' file in place and takes the lock state from its extension. Either way, the document must
    ''' already have a path stored in sav under Smenu_sel.Name.
    ''' </summary>
    Public Sub save_encrypted(Optional ByVal NewCopy As Boolean = True)
        If Not sav.var_exists(Smenu_sel.Name) Then
            MsgBox("You must save the file before encryption")
            Exit Sub
        End If

        If NewCopy Then
            Dim frmp = New FrmPwdSave
            If frmp.ShowDialog = DialogResult.OK Then
                If sav.var_exists(Smenu_sel.Name) Then
                    Dim xpath As String
                    xpath = sav.var_get(Smenu_sel.Name)
                    xpath = IO.Path.GetFileName(xpath)
                    Dim text = RichTextBox1.Rtf
                    Dim _password = frmp._password
                    Dim Lock = frmp._lock
                    Dim Del As String = frmp._Dell
                    ' The extension records the mode: "1sf" for password only, "2sf" when the file
                    ' is also locked to the drive.
                    Dim x = "1sf"
                    If Lock Then
                        x = "2sf"
                    End If
                    Dim Fb As New FolderBrowserDialog
                    Fb.Description = "Select the directory so save the file." & vbCrLf
                    If Lock Then
                        Fb.Description = Fb.Description & "Remember, you can't copy this file to a other source."
                    End If
                    Fb.RootFolder = System.Environment.SpecialFolder.Desktop
                    If Fb.ShowDialog = DialogResult.OK Then
                        ' The last three characters of the saved name are replaced, so "notes.rtf"
                        ' becomes "notes.1sf" or "notes.2sf".
                        Dim fout = Fb.SelectedPath & "\" & Mid(xpath, 1, Len(xpath) - 3) & x
                        If Lock Then
                            Dim dx As System.IO.DriveInfo = Nothing
                            Dim dt As System.IO.DriveInfo
                            Dim d As System.IO.DriveInfo() = System.IO.DriveInfo.GetDrives
                            For Each dt In d
                                ' Drives are matched on the first character of the output path
                                ' against the drive root. If that drive is not ready or is a
                                ' CD-ROM, the whole save is abandoned. If no drive matches, for
                                ' example on a path that starts with "\", dx stays Nothing and the
                                ' volume layer is skipped.
                                If Mid(dt.RootDirectory.FullName, 1, 1).ToLower = Mid(fout, 1, 1).ToLower Then

                                    If dt.IsReady And Not dt.DriveType = IO.DriveType.CDRom Then
                                        dx = dt
                                        Exit For
                                    Else
                                        MsgBox("Source not suported or the drive is not ready. Abort")
                                        Exit Sub
                                    End If

                                End If

                            Next

                            If Not dx Is Nothing Then
                                ' The lock layer encodes with the drive's volume serial as the
                                ' key, and the password layer is applied on top of it. Reading the
                                ' file back has to undo the password layer first and then use the
                                ' same volume serial.
                                Dim enc = New TextEncode.EncodeText(text, GetVolumeSerialNumber(dx.Name))
                                text = enc.Encode
                            End If

                        End If

                        Dim enc1 = New TextEncode.EncodeText(text, _password)
                        text = enc1.Encode
                        Dim xfil = New StreamWriter(System.IO.File.Create(fout))
                        xfil.Write(text)
                        xfil.Close()
                        MsgBox("Process is done")
                        ' When the delete option is chosen, the plain file is removed and sav is
                        ' pointed at the encoded copy.
                        If Del Then
                            System.IO.File.Delete(sav.var_get(Smenu_sel.Name))
                            sav.var_add(Smenu_sel.Name, fout)
                        End If
                        s_mod(Smenu_sel.Name, False)


                    End If

                End If
            Else
                MsgBox("Process aborted")
            End If
        Else
            If sav.var_exists(Smenu_sel.Name) Then
                Dim xpath As String
                xpath = sav.var_get(Smenu_sel.Name)
                Dim text = RichTextBox1.Rtf
                Dim Lock = False
                Dim Ext1 = System.IO.Path.GetExtension(xpath)
                Dim p As Boolean
                ' Only a ".2sf" extension turns on the lock layer. Any other extension is
                ' re-encoded with the password alone.
                If Ext1.ToLower = ".2sf" Then
                    Lock = True
                    p = True
                Else

                    p = True

                End If

                Dim _password = InputBox("Enter the password. it will be use to Encrypt this document" & vbCrLf & "Locked :" & Lock.ToString)
                If _password = "" Then
                    p = False

                End If
                If p Then
                    Dim fout = xpath
                    If Lock Then
                        Dim dx As System.IO.DriveInfo = Nothing
                        Dim dt As System.IO.DriveInfo
                        Dim d As System.IO.DriveInfo() = System.IO.DriveInfo.GetDrives
                        For Each dt In d
                            If Mid(dt.RootDirectory.FullName, 1, 1).ToLower = Mid(fout, 1, 1).ToLower Then

                                If dt.IsReady And Not dt.DriveType = IO.DriveType.CDRom Then
                                    dx = dt
                                    Exit For
                                Else
                                    MsgBox("Source not suported or the drive is not ready. Abort")
                                    Exit Sub
                                End If

                            End If

                        Next

                        If Not dx Is Nothing Then
                            Dim enc = New TextEncode.EncodeText(text, GetVolumeSerialNumber(dx.Name))
                            text = enc.Encode
                        End If

                    End If

                    Dim enc1 = New TextEncode.EncodeText(text, _password)
                    text = enc1.Encode
                    ' The file is deleted before it is recreated at the same path, so a failure
                    ' after this point leaves no file behind.
                    If System.IO.File.Exists(xpath) Then
                        System.IO.File.Delete(xpath)

                    End If
                    Dim xfil = New StreamWriter(System.IO.File.Create(fout))
                    xfil.Write(text)
                    xfil.Close()
                    s_mod(Smenu_sel.Name, False)
                    MsgBox("Process is done")
                Else
                    MsgBox("An error ocur, process is aborted")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the volume serial from GetVolumeInformation as a hex string, for example 255 gives
    ''' "FF". On failure or an exception it returns "", and that empty string is then used as the
    ''' lock key.
    ''' </summary>
    Public Function GetVolumeSerialNumber(ByVal strDrive As String) As String
        Try
            Dim RetVal As Integer
            Dim strVolNam As String = Space(14)
            Dim strDrvNam As String = Space(32)
            Dim ret As Integer
            ret = GetVolumeInformation(strDrive, strVolNam, Len(strVolNam), RetVal, 0&, 0&, strDrvNam, Len(strDrvNam))
            If ret = 0 Then
                Return ""
            End If
            Return Hex(RetVal)
        Catch
            Return ""
        End Try
    End Function
    Private Sub W_AdressBar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles W_AdressBar.TextChanged
        ' When the address bar shows HOMEPAGE, a fixed site address is displayed in its place.
        If W_AdressBar.Text = HOMEPAGE Then
            W_AdressBar.Text = "http://www.software.example/"
        End If
    End Sub

    ''' <summary>
    ''' One-shot startup check: any StartUp_ShowHide value but 0 (show) hides the window in the tray,
    ''' then the timer stops itself.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If My.Settings.StartUp_ShowHide <> 0 Then
            Me.Visible = False

        End If
        Timer3.Enabled = False
    End Sub

    Private Sub LockUrlAddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControl1_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles TabControl1.ControlRemoved

    End Sub


    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    ''' <summary>
    ''' When the last tab has been closed, a home-page tab is opened, so at least one tab always
    ''' remains.
    ''' </summary>
    Private Sub W_Frm_Close(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If TabControl1.TabPages.Count = 0 Then
            Whistory.addBrowser(W_New_Create(HOMEPAGE, "New Tab"))
        End If
    End Sub
    ''' <summary>
    ''' Runs a deferred navigation once and then stops. For "about:Tabs" the page is replaced by a
    ''' small New Tab document. Clearing nurl and patch afterwards lets W_upd resume.
    ''' </summary>
    Private Sub nTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nTimer.Tick
        nTimer.Enabled = False
        ntab.Navigate(nurl)
        If nurl = "about:Tabs" Then
            ntab.DocumentText = "<title> New Tab  </title>" & vbCrLf & "<h1>New Tab</h1>"
        End If
        nurl = ""
        patch = False

    End Sub

    ''' <summary>
    ''' Toggles the window from the tray. Position and size are saved only while it is visible, that
    ''' is, just before hiding. A window shown while minimized is restored to normal.
    ''' ToolStripMenuItem14 does the same.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If Me.Visible Then
            My.Settings.Location = Me.Location
            My.Settings.Size = Me.Size
            My.Settings.Save()

        End If
        If Not Me.Visible Then
            Me.Visible = True
        Else
            Me.Visible = False

        End If
        If Me.Visible Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal

            End If
        End If
    End Sub
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click

        ' _exit is set before Application.Exit, so it is already True while the forms close.
        If MsgBox("Exit Multidoc?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            Me._exit = True
            Application.Exit()
        End If

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        If Me.Visible Then
            My.Settings.Location = Me.Location
            My.Settings.Size = Me.Size
            My.Settings.Save()

        End If
        If Not Me.Visible Then
            Me.Visible = True
        Else
            Me.Visible = False

        End If
        If Me.Visible Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal

            End If
        End If
    End Sub



    Private Sub SetingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetingsToolStripMenuItem.Click
        Dim x As New FrmSetings
        x.ShowDialog()
    End Sub

    Private Sub MultidocWeb211ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultidocWeb211ToolStripMenuItem.Click
        Dim x As New AboutBox1
        x.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cancel is always set, so validation of the form never completes.
    ''' </summary>
    Private Sub Form1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        e.Cancel = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Gives the form focus once and then stops the timer.
    ''' </summary>
    Private Sub Timer2_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Me.Focus()
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' A name/value store held in a single string. varr keeps "name◙value♂" records, and vars is
    ''' varr split on "♂". For example, "emty◙0♂doc◙a.rtf♂" splits into "emty◙0", "doc◙a.rtf" and an
    ''' empty trailing element, which the lookups skip because it has no "◙". int must run before
    ''' any other member, because it creates vars.
    ''' </summary>
    Public Structure Var
        Public emty As Object
        Public vars As String()
        Public varr As String
        Public Sub int()
            varr = "emty◙0♂"
            vars = Split(varr, "♂")
        End Sub
        ''' <summary>
        ''' If a name appears more than once, the last match wins. A name that is not found gives
        ''' "".
        ''' </summary>
        Public Function var_get(ByVal name As String) As String
            Dim i As Integer
            Dim result As String = ""
            For i = 0 To UBound(vars)
                Dim parts = Split(vars(i), "◙")
                If UBound(parts) = 1 Then
                    If parts(0) = name Then
                        result = parts(1)
                    End If
                End If
            Next
            Return result
        End Function
        ''' <summary>
        ''' A new name is appended to the end of varr. For an existing name, the record is rewritten
        ''' in vars and replaced in varr by matching it together with its surrounding "♂"
        ''' separators.
        ''' </summary>
        Public Sub var_add(ByVal name As String, ByVal value As String)
            Dim i As Integer
            If Not var_exists(name) Then
                varr = varr & name & "◙" & value & "♂"
                vars = Split(varr, "♂")
            Else
                For i = 0 To UBound(vars)
                    Dim parts = Split(vars(i), "◙")
                    If parts(0) = name Then
                        If UBound(parts) > 0 Then
                            vars(i) = name & "◙" & value
                            varr = Replace(varr, "♂" & parts(0) & "◙" & parts(1) & "♂", "♂" & name & "◙" & value & "♂")
                            vars = Split(varr, "♂")
                        End If
                    End If
                Next
            End If
        End Sub
        ''' <summary>
        ''' Removes the "name◙value" record, including its leading separator, by text replacement,
        ''' using the value var_get returns, and then splits varr again.
        ''' </summary>
        Public Sub var_delete(ByVal name As String)
            If var_exists(name) Then
                Dim value = var_get(name)
                varr = Replace(varr, "♂" & name & "◙" & value & "♂", "♂")
                vars = Split(varr, "♂")
            End If
        End Sub
        ''' <summary>
        ''' Only entries with exactly one "◙" count, so a value that itself contains "◙" is never
        ''' found.
        ''' </summary>
        Public Function var_exists(ByVal name As String) As Boolean
            Dim i As Integer
            Dim found As Boolean = False
            For i = 0 To UBound(vars)
                Dim parts = Split(vars(i), "◙")
                If UBound(parts) = 1 Then
                    If parts(0) = name Then
                        found = True
                    End If
                End If
            Next
            Return found
        End Function
    End Structure

    ''' <summary>
    ''' The values are 0, 1 and 3, with no 2. frm1.T_Switch takes them, and this file passes only
    ''' html.
    ''' </summary>
    Public Enum D_Action As Integer
        text = 0
        html = 1
        refresh = 3
    End Enum

    Private Enum D_style As Integer
        nosplit = 0
        split = 1
    End Enum

    Private Structure POINTAPI
        Public x As Integer
        Public y As Integer
    End Structure

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Structure S_Code
        Public a As Integer
        Public b As Integer
    End Structure
End Class
