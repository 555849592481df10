' Drives the browser side of the main window: a side panel of collapsible groups stacked one under
' another, a recent-files list kept in multidoc.ini in the startup folder, and tabbed browsers
' where each FrmBrowser sits in a tab of TabControl1 and all share the same event handlers.
' W_curent holds the browser the toolbar buttons, status bar and progress bar act on; tab creation
' and w_Tab_Change set it. Popup windows go from web_NewWindow through the shared patch and turl
' fields into W_New_window. Before each navigation, web_navigating stores the address and a
' picture of the page being left in Whistory. Favorites, popup and script-error options are kept
' in My.Settings or in the per-browser regx table.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "NEW window"
    ''' <summary>
    ''' Restacks the side groups top to bottom, each placed right under the one above, so a resized
    ''' W_g pushes Recent1 up or down. The order matters because each line reads the location set by
    ''' the line before. Example: Zom1 at Y 0 with height 40 puts Sel1 at Y 40, and a Sel1 height of
    ''' 60 puts W_g at Y 100.
    ''' </summary>
    Private Sub W_g_StateChanged(ByVal Sender As Object, ByVal e As CollapsibleGroupBox.StateChangedEventArgs) Handles W_g.StateChanged

        Sel1.Location = New Point(Sel1.Location.X, Zom1.Location.Y + Zom1.Size.Height)
        W_g.Location = New Point(W_g.Location.X, Sel1.Location.Y + Sel1.Size.Height)
        Recent1.Location = New Point(Recent1.Location.X, W_g.Location.Y + W_g.Size.Height)
        TBar.ScrollControlIntoView(Sender)
    End Sub

    ''' <summary>
    ''' Details view and list view are exclusive, so one menu check is set and the other is cleared.
    ''' </summary>
    Private Sub DetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailToolStripMenuItem.Click
        Recent.View = View.Details
        DetailToolStripMenuItem.Checked = True
        ListToolStripMenuItem.Checked = False
    End Sub

    Private Sub ListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem.Click
        Recent.View = View.List
        DetailToolStripMenuItem.Checked = False
        ListToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Only the first selected item is used; its second column holds the path text that r_ref took
    ''' from the right of " = " in multidoc.ini.
    ''' </summary>
    Private Sub Recent_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Recent.MouseDoubleClick
        If Recent.SelectedItems.Count > 0 Then
            Dim path As String = Recent.SelectedItems(0).SubItems(1).Text
            Me.open(path)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two menu checks in step when the view is changed by code rather than by the menu.
    ''' </summary>
    Private Sub Recent_StyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recent.StyleChanged
        If Recent.View = View.Details Then
            DetailToolStripMenuItem.Checked = True
            ListToolStripMenuItem.Checked = False
        Else
            DetailToolStripMenuItem.Checked = False
            ListToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' s_tate flips between 0 and 1 and indexes state.Images, so the image list needs at least two
    ''' images; 0 sets the splitter to 147 and 1 sets it to 231.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If s_tate = 0 Then
            s_tate = 1
        Else
            s_tate = 0
        End If
        Button19.BackgroundImage = state.Images(s_tate)
        If s_tate = 0 Then
            SplitContainer2.SplitterDistance = 147
        Else
            SplitContainer2.SplitterDistance = 231
        End If
    End Sub

    ''' <summary>
    ''' Collapsing sets width 126 with the Recent list's height, and expanding sets 207 by 303.
    ''' s_tate and the splitter use the same 0/147 and 1/231 mapping as Button19, so the button
    ''' image and the group state stay matched.
    ''' </summary>
    Private Sub Recent1_StateChanged(ByVal Sender As Object, ByVal e As CollapsibleGroupBox.StateChangedEventArgs) Handles Recent1.StateChanged
        If e.IsCollapsed Then
            Recent1.Size = New Size(126, Recent.Size.Height)
            s_tate = 0
        Else
            Recent1.Size = New Size(207, 303)
            s_tate = 1
        End If

        Button19.BackgroundImage = state.Images(s_tate)
        If s_tate = 0 Then
            SplitContainer2.SplitterDistance = 147
        Else
            SplitContainer2.SplitterDistance = 231
        End If

        TBar.ScrollControlIntoView(Recent1)
    End Sub

    ''' <summary>
    ''' Toolshow is visible only while the tool panel is collapsed, so once the panel is shown the
    ''' button hides itself; the TextTool setting is saved at once.
    ''' </summary>
    Private Sub Toolshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolshow.Click
        My.Settings.TextTool = True
        My.Settings.Save()
        SplitContainer2.Panel1Collapsed = False
        Toolshow.Visible = SplitContainer2.Panel1Collapsed
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Moves an entry to the top of multidoc.ini. The file must already exist, since it is opened
    ''' for reading first. Example: with "a = x" and "b = y" stored, r_add("b", "y") writes "b = y"
    ''' then "a = x".
    ''' </summary>
    Private Sub r_add(ByVal name As String, ByVal path As String)
        Dim txtdata As String = ""
        Dim r As New StreamReader(Application.StartupPath & "\multidoc.ini")
        txtdata = r.ReadToEnd
        r.Close()
        Dim sdata As String = name & " = " & path & vbCrLf
        ' Replace compares case-sensitively and removes every occurrence of the whole "name =
        ' path" line text, so a repeated add does not leave a duplicate of that exact text.
        txtdata = Replace(txtdata, sdata, "")
        txtdata = sdata & txtdata
        ' The file is deleted and created again, so the new text replaces the old contents
        ' entirely; the list is then reloaded from disk.
        File.Delete(Application.StartupPath & "\multidoc.ini")
        Dim w As New StreamWriter(File.Create(Application.StartupPath & "\multidoc.ini"))
        w.Write(txtdata)
        w.Close()
        r_ref()
    End Sub

    ''' <summary>
    ''' Rebuilds the Recent list from multidoc.ini in file order, one item per line.
    ''' </summary>
    Private Sub r_ref()
        Dim txtdata As String = ""
        Dim r As New StreamReader(Application.StartupPath & "\multidoc.ini")
        txtdata = r.ReadToEnd
        r.Close()
        Recent.Items.Clear()
        Dim vT() As String = Split(txtdata, vbCrLf, , CompareMethod.Binary)
        For Each st As String In vT
            Dim vTT() As String = Split(st, " = ", , CompareMethod.Binary)
            ' Lines without " = ", such as the empty piece after the last CRLF, give UBound 0 and
            ' are skipped. With more than one " = " on a line, only the text between the first two
            ' separators becomes the path.
            If UBound(vTT) > 0 Then
                Dim ltem As New ListViewItem(vTT(0))
                ltem.Name = vTT(0)
                ltem.SubItems.Add(vTT(1))
                Recent.Items.Add(ltem)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs once, because it disables itself at the end. It collapses both groups, gives Recent1
    ''' the same collapsed width of 126 used in Recent1_StateChanged, and restacks the groups as
    ''' W_g_StateChanged does.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Recent1.Collapse = True
        Recent1.Size = New Size(126, Recent.Size.Height)

        W_g.Collapse = True
        Sel1.Location = New Point(Sel1.Location.X, Zom1.Location.Y + Zom1.Size.Height)
        W_g.Location = New Point(W_g.Location.X, Sel1.Location.Y + Sel1.Size.Height)
        Recent1.Location = New Point(Recent1.Location.X, W_g.Location.Y + W_g.Size.Height)

        Timer1.Enabled = False
    End Sub
#End Region
    ''' <summary>
    ''' Only the in-memory setting is updated; My.Settings.Save is not called here.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        My.Settings.Location = Me.Location
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        My.Settings.Size = Me.Size
    End Sub

#Region "preset window"
    ''' <summary>
    ''' Rebuilds w_list from Bar1. The loop variable is typed ToolStripButton, so Bar1 must hold
    ''' only buttons or the cast in the loop throws. Each item's Name is the button's Name, which
    ''' the double-click handler passes to s_el.
    ''' </summary>
    Private Sub Form1_window_change() Handles Me.window_change
        w_list.BeginUpdate()
        w_list.Items.Clear()
        Dim li As ListViewItem
        For Each t As ToolStripButton In Bar1.Items
            li = New ListViewItem
            li.Name = t.Name
            li.Text = t.Text
            w_list.Items.Add(li)
        Next
        w_list.EndUpdate()
    End Sub

    ''' <summary>
    ''' Uses the first selected item's Name, which Form1_window_change copied from a Bar1 button.
    ''' </summary>
    Private Sub w_list_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles w_list.MouseDoubleClick
        s_el(w_list.SelectedItems(0).Name)
    End Sub

    ''' <summary>
    ''' Shows the message only when the preset drop-down has no items.
    ''' </summary>
    Private Sub Preset1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preset1.Click
        If Preset1.DropDownItems.Count < 1 Then
            MsgBox("The preset list is emty, to use preset you must add preset. Select the preset you wanth and click add or click load to load saved preset.", MsgBoxStyle.Information, "Preset Emty")
        End If
    End Sub

    ''' <summary>
    ''' Percent-encodes only a fixed set of characters: space, comma and five accented letters as
    ''' their UTF-8 bytes; everything else, including an existing "%", passes through. Example: "a
    ''' b,é" becomes "a%20b%2C%C3%A9".
    ''' </summary>
    Private Function webchar(ByVal text As String) As String
        Dim t As String = text
        t = Replace(t, " ", "%20")
        t = Replace(t, ",", "%2C")
        t = Replace(t, "é", "%C3%A9")
        t = Replace(t, "è", "%C3%A8")
        t = Replace(t, "à", "%C3%A0")
        t = Replace(t, "À", "%C3%80")
        t = Replace(t, "ê", "%C3%AA")
        Return t
    End Function
#End Region


#Region "Tab control"
    ''' <summary>
    ''' Finds the tab whose form holds WebObj among its controls. It returns Nothing when no tab
    ''' matches.
    ''' </summary>
    Public Function W_Get_TabPage(ByVal WebObj As exBrowser) As MdiTabControl.TabPage
        For Each W_n As MdiTabControl.TabPage In TabControl1.TabPages
            Dim B_form As Form = W_n.Form
            If B_form.Contains(WebObj) Then
                Return W_n
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Every tab's form is assumed to be a FrmBrowser; any other form makes DirectCast throw
    ''' InvalidCastException, which w_Tab_Change catches.
    ''' </summary>
    Public Function W_Get_Browser(ByVal TabPage As MdiTabControl.TabPage) As exBrowser

        Return DirectCast(TabPage.Form, FrmBrowser).ExBrowser1
    End Function
    ''' <summary>
    ''' The type test is done by attempting the cast and catching its failure. A Nothing argument
    ''' passes DirectCast, so it returns True.
    ''' </summary>
    Public Function is_webbrowser(ByVal ctrl As Control) As Boolean
        Try
            Dim a As exBrowser = DirectCast(ctrl, exBrowser)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region


    ''' <summary>
    ''' The navigation buttons act only on W_curent, the browser last chosen by w_Tab_Change or made
    ''' by tab creation.
    ''' </summary>
    Private Sub W_B_Back_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles W_B_Back.ButtonClick
        W_curent.GoBack()
    End Sub

    Private Sub W_B_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles W_B_Next.Click
        W_curent.GoForward()
    End Sub


    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        W_curent.Stop()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        W_curent.Refresh()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        W_curent.GoHome()
    End Sub

#Region "Evente"

    Private Sub W_AdressBar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    ''' <summary>
    ''' Flags through addrb that the user typed in the address box.
    ''' </summary>
    Private Sub ToolStripTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        addrb = True
    End Sub

    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
    End Sub

#End Region


#Region "Mode"

    ''' <summary>
    ''' W_ed keeps the browser whose HTML was copied into the dialog, and the edited text is written
    ''' back to it only when the dialog returns OK.
    ''' </summary>
    Private Sub ModifyThisPageInRealTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyThisPageInRealTimeToolStripMenuItem.Click
        W_ed = W_curent
        Dim ed As New Edit
        ed.TextBox1.Text = W_ed.DocumentText
        If ed.ShowDialog() = DialogResult.OK Then
            W_ed.DocumentText = ed.TextBox1.Text
        End If
    End Sub

    ''' <summary>
    ''' The page-editing items are shown only while Panel1 of SplitContainer3 is visible.
    ''' </summary>
    Private Sub WebToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebToolStripMenuItem.DropDownOpening
        If SplitContainer3.Panel1Collapsed Then
            ModifyThisPageInRealTimeToolStripMenuItem.Visible = False
            ToolStripMenuItem9.Visible = False
        Else
            ModifyThisPageInRealTimeToolStripMenuItem.Visible = True
            ToolStripMenuItem9.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Both branches flip the check and then set ScriptErrorsSuppressed from invert of the new
    ''' check. Only the current browser changes here; new tabs read the same check when they are
    ''' created.
    ''' </summary>
    Private Sub ShowScriptErrorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowScriptErrorToolStripMenuItem.Click
        If ShowScriptErrorToolStripMenuItem.Checked Then
            ShowScriptErrorToolStripMenuItem.Checked = False
            W_curent.ScriptErrorsSuppressed = invert(ShowScriptErrorToolStripMenuItem.Checked)
        Else
            ShowScriptErrorToolStripMenuItem.Checked = True
            W_curent.ScriptErrorsSuppressed = invert(ShowScriptErrorToolStripMenuItem.Checked)
        End If
        My.Settings.option_web_ShowScriptError = ShowScriptErrorToolStripMenuItem.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The B_Seting for the current browser is read through _regx, its popup flag is changed, and
    ''' it is stored back under the same browser key. The menu check is also saved to My.Settings.
    ''' </summary>
    Private Sub AlowPopupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlowPopupToolStripMenuItem.Click
        If AlowPopupToolStripMenuItem.Checked Then
            AlowPopupToolStripMenuItem.Checked = False
            Dim re As B_Seting = _regx(W_curent)
            re.popup = False
            regx(W_curent) = re
        Else
            AlowPopupToolStripMenuItem.Checked = True
            Dim re As B_Seting = _regx(W_curent)
            re.popup = True
            regx(W_curent) = re
        End If
        My.Settings.option_web_allowpopup = AlowPopupToolStripMenuItem.Checked
        My.Settings.Save()
    End Sub
#End Region

#Region "Favorite"
    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Panel1 visibility follows the button's Checked state through invert.
        SplitContainer4.Panel1Collapsed = invert(ToolStripButton10.Checked)
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If ListView2.SelectedItems.Count > 0 Then
            Dim li As ListViewItem = ListView2.SelectedItems(0)
            ' ImageIndex tells the two kinds apart: 2 is a favorite file opened with open_url, and
            ' 1 is a folder browsed with fav_nav. Tag holds the path in both cases.
            If li.ImageIndex = 2 Then open_url(li.Tag)
            If li.ImageIndex = 1 Then fav_nav(li.Tag)
        End If
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        SplitContainer4.Panel1Collapsed = True
        ToolStripButton10.Checked = False
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        If ListView2.SelectedItems.Count > 0 Then
            Dim li As ListViewItem = ListView2.SelectedItems(0)
            If MsgBox("are you sure you wanth to delete this favorite?", MsgBoxStyle.YesNo, "Delete favorite?") = MsgBoxResult.Yes Then
                If li.ImageIndex = 2 Then File.Delete(li.Tag)
                ' A folder is deleted with the favorites in it.
                If li.ImageIndex = 1 Then Directory.Delete(li.Tag, True)
                ' The favorites list is reloaded after a deletion.
                fav()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The location box starts as "..", and every ".." in the built path is then replaced by the
    ''' Favorites() folder. Example: directory ".." and name "Site" give "..\Site.url", which
    ''' becomes Site.url inside that folder.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        Dim f As New newfav
        f.M_Name.Text = W_curent.DocumentTitle
        f.M_Loc.Text = ".."
        If f.ShowDialog = DialogResult.OK Then
            Dim d As String = Replace(f._dir & "\" & f._Name & ".url", "..", Favorites())
            Fav_Create(d, W_curent.Url.AbsoluteUri)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Depending on invert of the popup menu check, the handler returns early. Otherwise it sets
    ''' patch and turl so that W_New_window's url check passes, opens the popup in a new tab, and
    ''' cancels the browser's own window.
    ''' </summary>
    Private Sub web_NewWindow(ByVal sender As Object, ByVal e As exBrowser.WebBrowserNewWindowExtendedEventArgs)
        If invert(AlowPopupToolStripMenuItem.Checked) Then Exit Sub
        patch = True
        turl = e.Url
        Whistory.addBrowser(W_New_window(e.Url, e.UrlContext))
        e.Cancel = True
    End Sub

    Private Sub web_StatusChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Status text is shown only for the active browser, and only in html mode or split style.
        If (M_mode = D_Action.html) Or (style = D_style.split) Then
            If W_curent Is sender Then
                Status1.Text = W_curent.StatusText
            End If
        End If
    End Sub
    Private Sub web_progress(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs)
        If (M_mode = D_Action.html) Or (style = D_style.split) Then
            If sender Is W_curent Then
                ' The progress values are Long and are narrowed with CInt for the
                ' ToolStripProgressBar; -1 (done) and values past the maximum are kept in range.
                ProgressBar1.Maximum = CInt(e.MaximumProgress)
                ' Example: a maximum of 100 with current progress -1 gives a value of 0, and with
                ' 150 gives 100.
                ProgressBar1.Value = Math.Max(0, Math.Min(CInt(e.CurrentProgress), ProgressBar1.Maximum))
            End If
        End If
    End Sub
    Private Sub web_DCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        ' Resets the bar once the active browser finishes its document.
        If sender Is W_curent Then ProgressBar1.Value = 0
    End Sub

    Public Sub snif_of()
        ' Unchecks the sniffer menu item.
        SniferToolStripMenuItem.Checked = False
    End Sub

#Region "New tab"
    ''' <summary>
    ''' Creates a FrmBrowser, adds it as a tab, and makes its browser W_curent. The tab, the form
    ''' and the browser all report focus or clicks to w_Tab_Change. tab_i is incremented for each
    ''' tab so the browser names stay distinct.
    ''' </summary>
    Public Function W_New_Create(Optional ByVal url As String = "about:Tabs", Optional ByVal Title As String = "New Tab") As exBrowser
        Dim f As New FrmBrowser
        f.Text = Title
        Dim tp As MdiTabControl.TabPage = TabControl1.TabPages.Add(f)
        AddHandler tp.Click, AddressOf w_Tab_Change
        AddHandler f.FormClosed, AddressOf W_Frm_Close
        AddHandler f.GotFocus, AddressOf w_Tab_Change
        AddHandler tp.GotFocus, AddressOf w_Tab_Change
        Dim wb As exBrowser = f.ExBrowser1
        AddHandler wb.GotFocus, AddressOf w_Tab_Change
        AddHandler f.FormClosed, AddressOf W_Frm_Close
        f.TP = tp
        wb.Name = "WEB_First_" & tab_i
        wb.Dock = DockStyle.Fill
        tab_i += 1
        wb.Dock = DockStyle.Fill
        wb.ScriptErrorsSuppressed = invert(ShowScriptErrorToolStripMenuItem.Checked)
        f.Show()
        wb.Show()
        W_curent = wb
        W_upd(wb)
        AddHandler wb.DocumentTitleChanged, AddressOf web_TitleChange
        AddHandler wb.Navigated, AddressOf web_Navigated
        AddHandler wb.Navigating, AddressOf web_navigating
        AddHandler wb.NewWindowExtended, AddressOf web_NewWindow
        AddHandler wb.NavigatingExtended, AddressOf Web_NavExt
        AddHandler wb.StatusTextChanged, AddressOf web_StatusChange
        AddHandler wb.ProgressChanged, AddressOf web_progress
        AddHandler wb.DocumentCompleted, AddressOf web_DCompleted
        wb.CausesValidation = False
        Whistory.addBrowser(wb)
        W_First = wb
        ntab = wb
        nurl = url
        W_AdressBar.Text = url
        W_upd(wb)
        ' For "about:Tabs", the navigation is followed by a generated page that sets the "New Tab"
        ' title and heading.
        If Not wb Is Nothing Then wb.Navigate(url)
        If url = "about:Tabs" Then wb.DocumentText = "<title> New Tab  </title>" & vbCrLf & "<h1>New Tab</h1>"
        Return wb
    End Function

    ''' <summary>
    ''' Builds a tab only when url equals turl. turl is cleared first, so one popup request yields
    ''' at most one tab and a repeated call with the same url returns Nothing. This method does not
    ''' call Navigate; it leaves ntab and nurl and enables nTimer. patch is set to True and is not
    ''' cleared here, so web_navigating skips history while it stays True.
    ''' </summary>
    Private Function W_New_window(Optional ByVal url As String = "about:Tabs", Optional ByVal Title As String = "New Tab") As exBrowser
        patch = True
        If url = turl Then
            turl = ""
            Dim f As New FrmBrowser
            f.Text = Title
            Dim tp As MdiTabControl.TabPage = TabControl1.TabPages.Add(f)
            AddHandler tp.Click, AddressOf w_Tab_Change
            AddHandler f.FormClosed, AddressOf W_Frm_Close
            AddHandler f.GotFocus, AddressOf w_Tab_Change
            AddHandler tp.GotFocus, AddressOf w_Tab_Change
            Dim wb As exBrowser = f.ExBrowser1
            AddHandler wb.GotFocus, AddressOf w_Tab_Change
            AddHandler f.FormClosed, AddressOf W_Frm_Close
            wb.Name = "WEB_First_" & tab_i
            wb.Dock = DockStyle.Fill
            tab_i += 1
            wb.Dock = DockStyle.Fill
            wb.CausesValidation = False
            wb.ScriptErrorsSuppressed = invert(ShowScriptErrorToolStripMenuItem.Checked)
            W_curent = wb
            f.TP = tp
            AddHandler wb.DocumentTitleChanged, AddressOf web_TitleChange
            AddHandler wb.Navigated, AddressOf web_Navigated
            AddHandler wb.Navigating, AddressOf web_navigating
            AddHandler wb.NewWindowExtended, AddressOf web_NewWindow
            AddHandler wb.NavigatingExtended, AddressOf Web_NavExt
            AddHandler wb.StatusTextChanged, AddressOf web_StatusChange
            AddHandler wb.ProgressChanged, AddressOf web_progress
            AddHandler wb.DocumentCompleted, AddressOf web_DCompleted
            Whistory.addBrowser(wb)
            W_First = wb
            ntab = wb
            nurl = url
            nTimer.Enabled = True
            W_upd(wb)
            Return wb
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Only TabPage senders get through: focus events from a form or browser make the DirectCast
    ''' throw, and the empty Catch ignores them. The W_n tab is excluded.
    ''' </summary>
    Private Sub w_Tab_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim tp As MdiTabControl.TabPage = DirectCast(sender, MdiTabControl.TabPage)
            Dim wb As exBrowser
            If Not tp Is W_n Then
                wb = W_Get_Browser(tp)
                If Not wb Is Nothing Then
                    W_upd(wb)
                    W_curent = wb
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub W_New_click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A click on the W_n tab opens a new blank tab.
        If sender Is W_n Then Whistory.addBrowser(W_New_Create("about:Tabs", "New Tab"))
    End Sub

    Private Sub W_New_clicks(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is W_n.Form Then
            ' Every tab page is removed before the new blank tab is created.
            TabControl1.TabPages.Clear()
            Whistory.addBrowser(W_New_Create("about:Tabs", "New Tab"))
        End If
    End Sub
#End Region

#Region "Sniffer"
    ''' <summary>
    ''' Checking opens a new sniffer window. Unchecking closes snif, ignores any error from Close,
    ''' and clears the reference so web_navigating stops logging.
    ''' </summary>
    Private Sub SniferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SniferToolStripMenuItem.Click
        If SniferToolStripMenuItem.Checked = False Then
            SniferToolStripMenuItem.Checked = True
            Dim sn As New snf
            sn.Show()
        Else
            SniferToolStripMenuItem.Checked = False
            Try
                snif.Close()
            Catch ex As Exception

            End Try

            snif = Nothing
        End If
    End Sub

    Private Sub Web_NavExt(ByVal sender As Object, ByVal e As exBrowser.WebBrowserNavigatingExtendedEventArgs)

    End Sub
    Private Sub web_navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
        If patch Then
        Else
            ' The sender is converted to exBrowser without a type check, so this handler assumes
            ' it is attached only to exBrowser controls.
            Dim wb As exBrowser = sender
            ' Navigating fires before the page changes, so wb.Url is still the page being left.
            ' Example: going from page A to page B records A, and A's entry gets the picture.
            Dim l As String = wb.Url.AbsoluteUri
            If lat.ContainsKey(wb) Then
                lat(wb) = l
            Else
                lat.Add(wb, l)
            End If

            ' The bitmap has the browser's size and stays blank unless the browser is current and
            ' ToolStripButton5 is checked; only then is the screen area under the browser copied
            ' into it.
            Dim b As New Bitmap(wb.Size.Width, wb.Size.Height)
            If wb Is W_curent Then
                If ToolStripButton5.Checked Then
                    Dim g As Graphics = Graphics.FromImage(b)
                    g.CopyFromScreen(wb.PointToScreen(New Point(0, 0)).X, wb.PointToScreen(New Point(0, 0)).Y, 0, 0, b.Size)
                    g.Dispose()
                End If
            End If

            ' A new history entry is added for a tab's first page, and then only when both the
            ' address and the title differ from the previous navigation. Otherwise only the last
            ' entry's image is replaced. Hlast and htitle are shared by all tabs.
            If Whistory(wb).count = 0 OrElse (Hlast <> l AndAlso htitle <> wb.DocumentTitle) Then
                Whistory.addItem(wb, New PreviewItem(wb.DocumentTitle, l, b))
            Else
                Whistory(wb)(Whistory(wb).count - 1).Image = b
            End If
            Hlast = l
            htitle = wb.DocumentTitle

            If Not snif Is Nothing Then
                ' Each logged line has the form "tab text-->[frame] : target address".
                snif.TextBox1.AppendText(W_Get_TabPage(sender).Text & "-->[" & e.TargetFrameName & "] : " & e.Url.AbsoluteUri & vbCrLf)
            End If
        End If

    End Sub
#End Region


    Private Sub web_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        If sender Is W_curent Then
            ' For this one page, the address bar shows the site root instead of the full address.
            If W_curent.Url.AbsoluteUri = "http://www.vendor.example/a/multidoc.html" Then
                W_upd(sender)
                W_AdressBar.Text = "http://www.vendor.example/"
            Else
                W_AdressBar.Text = W_curent.Url.AbsoluteUri
                W_upd(sender)
            End If

        End If

    End Sub

#Region "regx basic"

    ''' <summary>
    ''' Returns the browser's stored setting, or Nothing when the browser has no entry in regx.
    ''' </summary>
    Private Function _regx(ByVal browser As exBrowser) As B_Seting
        If regx.ContainsKey(browser) Then
            Return regx(browser)
        Else
            Return Nothing

        End If
    End Function
#End Region


End Class
