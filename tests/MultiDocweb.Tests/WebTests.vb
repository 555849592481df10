Imports System.IO
Imports System.Linq
Imports System.Net
Imports MultiDoc_web

''' <summary>
''' The web jobs W1-W16, run through the main window as a user would. Pages are files in a
''' temporary folder or served on 127.0.0.1; any other http address goes to a proxy on a closed
''' port of 127.0.0.1, so nothing leaves the machine and the tab keeps the address asked for
''' (its page says it cannot be shown).
''' </summary>
Public Class WebTests
    <Fact>
    Public Sub W01_AddressBarEnterNavigatesCtrlEnterWrapsAltEnterOpensATab()
        ' Web starts the window, runs this body and closes the window again, so each test begins
        ' from a fresh start.
        Web(Sub(f)
                Dim p1 As String = Page("w1a", "One"), p2 As String = Page("w1b", "Two")
                Go(f, p1)
                Assert.Equal(p1, Cur(f).Url.AbsoluteUri)
                Assert.Equal(p1, f.W_AdressBar.Text)
                ' Ctrl+Enter is expected to wrap the bare word into the full host address asserted
                ' below; the proxy on a closed port fails the load, yet the tab keeps that
                ' address.
                Go(f, "mdweb-test", Keys.Enter Or Keys.Control)
                Assert.Equal("http://www.mdweb-test.com/", Cur(f).Url.AbsoluteUri)
                ' The count is taken just before Alt+Enter, so the check below proves that this
                ' key added exactly one tab.
                Dim n As Integer = f.TabControl1.TabPages.Count
                Go(f, p2, Keys.Enter Or Keys.Alt)
                Assert.Equal(n + 1, f.TabControl1.TabPages.Count)
                Assert.Equal(p2, Cur(f).Url.AbsoluteUri)
            End Sub)
    End Sub

    <Fact>
    Public Sub W02_NewTabShowsTheNewTabPageOrTheNewTabUrl()
        Web(Sub(f)
                Dim n As Integer = f.TabControl1.TabPages.Count, p As String = Page("w2", "Start")
                ' about:Tabs selects the built-in New Tab page, whose markup and title are checked
                ' below; any other value is loaded as an address, as the second click shows.
                Setting.NewTabUrl = "about:Tabs"
                f.ToolStripButton3.PerformClick()
                Assert.Contains("<h1>New Tab</h1>", Cur(f).DocumentText)
                Assert.NotNull(Cur(f).Document) ' Mono has a DocumentTitle only once Document was read
                Assert.Equal("New Tab", Cur(f).DocumentTitle)
                Setting.NewTabUrl = p
                f.ToolStripButton3.PerformClick()
                ' The count rises by 2 because each of the two clicks opened its own tab.
                Assert.Equal(n + 2, f.TabControl1.TabPages.Count)
                Assert.Equal(p, Cur(f).Url.AbsoluteUri)
            End Sub, "NewTabUrl")
    End Sub

    <Fact>
    Public Sub W03_BackForwardRefreshStopHomeAndTheHistoryDropDown()
        Web(Sub(f)
                Dim p1 As String = Page("w3a", "One"), p2 As String = Page("w3b", "Two")
                Go(f, p1)
                Go(f, p2)
                ' The browser is held once, so the checks that follow watch this same control
                ' through back, forward, refresh, stop and home.
                Dim b As exBrowser = Cur(f)
                f.W_B_Back.PerformButtonClick()
                Assert.Equal(p1, b.Url.AbsoluteUri)
                f.W_B_Next.PerformClick()
                Assert.Equal(p2, b.Url.AbsoluteUri)
                ' The file behind p2 is rewritten on disk, so only a real reload can show the new
                ' text; a kept copy would still show the old page.
                File.WriteAllText(New Uri(p2).LocalPath, "changed")
                f.ToolStripButton7.PerformClick()
                Assert.Equal("changed", b.DocumentText)
                ' The page answers only after 1000 ms, which leaves time to press Stop while the
                ' browser is still busy; wait:=False skips Settle, so IsBusy can still be caught
                ' true.
                Using site As New SlowSite("<title>Slow</title>", 1000)
                    Go(f, site.Url, wait:=False)
                    Assert.True(b.IsBusy)
                    f.ToolStripButton6.PerformClick()
                    Until(Function() False, 1500) ' the page comes late and must be dropped
                    Assert.Equal(p2, b.Url.AbsoluteUri)
                End Using
                f.ToolStripButton8.PerformClick()
                Assert.Equal("about:blank", b.Url.AbsoluteUri) ' the stand-in engine's home page
                ' OpenHistory lays both entries in the history itself, so the drop-down lists the
                ' two titles on either platform; the titles are sorted because the order of the
                ' list is not under test.
                Dim pv As Preview = OpenHistory(f, p1, p2)
                Assert.Equal({"One", "Two"}, pv.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).OrderBy(Function(t) t))
                ' Moving the focus to the address bar takes it away from the preview window.
                f.W_AdressBar.Focus()
                Assert.True(Until(Function() pv.IsDisposed, 1000)) ' it closes when it loses the focus
            End Sub)
    End Sub

    <Fact>
    Public Sub W04_FavoritesListFolderOpenDeleteAndAdd()
        ' A random eight-character suffix keeps the test folder apart from real favorites and from
        ' other runs; the Finally block removes it however far the test gets.
        Dim name As String = "mdweb-test-" & Guid.NewGuid().ToString("N").Substring(0, 8), p As String = Page("w4", "Fav")
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites", name) ' as Form1.Favorites() under Mono
        Dim one As String = Path.Combine(dir, "One.url")
        Directory.CreateDirectory(dir)
        ' The Internet Shortcut layout is a section header followed by a URL= line, with CRLF line
        ' ends.
        File.WriteAllText(one, "[InternetShortcut]" & vbCrLf & "URL=" & p & vbCrLf)
        Try
            Web(Sub(f)
                    f.ToolStripButton10.PerformClick()
                    Assert.False(f.SplitContainer4.Panel1Collapsed)
                    Dim items As Func(Of IEnumerable(Of ListViewItem)) = Function() f.ListView2.Items.Cast(Of ListViewItem)()
                    ' Single fails if the folder is listed twice or not at all; each item's Tag
                    ' holds its full path.
                    Dim folder As ListViewItem = items().Single(Function(i) CStr(i.Tag) = dir)
                    ' Folders are expected at image index 1, while the shortcut added later is
                    ' looked for at index 2.
                    Assert.Equal({"1", name}, {CStr(folder.ImageIndex), folder.Text})
                    folder.Selected = True
                    ' Run invokes the double-click handler by its name, with the list as sender;
                    ' opening the folder lists its contents, with the .. entry first.
                    Run(f, "ListView2_DoubleClick", f.ListView2, EventArgs.Empty)
                    Assert.Equal({"..", "One"}, items().Select(Function(i) i.Text))
                    ' Index 1 skips the .. entry at index 0 and picks the shortcut.
                    items()(1).Selected = True
                    Run(f, "ListView2_DoubleClick", f.ListView2, EventArgs.Empty)
                    Assert.Equal(p, Cur(f).Url.AbsoluteUri)
                    items()(1).Selected = True
                    ' The answer is set up before the click that raises the confirmation titled
                    ' Delete favorite?, and it replies Yes.
                    Answer(Of Form)(Sub(d) d.DialogResult = DialogResult.Yes, "Delete favorite?")
                    f.ToolStripButton12.PerformClick()
                    Assert.False(File.Exists(one))
                    Answer(Of newfav)(Sub(d)
                                          ' Relative to the open folder, ..\ followed by the
                                          ' folder name points back into this same test folder,
                                          ' where Two.url is looked for.
                                          d.M_Loc.Text = "..\" & name
                                          d.M_Name.Text = "Two"
                                          d.OK_Button.PerformClick()
                                      End Sub)
                    f.ToolStripButton13.PerformClick()
                    Assert.Contains("URL=" & p, File.ReadAllText(Path.Combine(dir, "Two.url")))
                    ' The folder watcher rebuilds the list once a change, so nothing is listed twice.
                    Answer(Of newfav)(Sub(d)
                                          ' No location is given this time, so the shortcut named
                                          ' like the folder lands beside it; that is why the
                                          ' Finally block also deletes dir & ".url".
                                          d.M_Name.Text = name
                                          d.OK_Button.PerformClick()
                                      End Sub)
                    f.ToolStripButton13.PerformClick()
                    ' Image index 2 tells the new shortcut apart from the folder, which shares its
                    ' name.
                    Assert.True(Until(Function() items().Any(Function(i) i.Text = name And i.ImageIndex = 2)))
                    ' The pause lets any further watcher events arrive before the duplicate check
                    ' runs.
                    Until(Function() False, 1000)
                    ' Every Tag is a full path, so any repeated entry would make the distinct
                    ' count smaller than the item count.
                    Assert.Equal(items().Count(), items().Select(Function(i) CStr(i.Tag)).Distinct().Count())
                    ' A folder goes with the favorites in it.
                    items().Single(Function(i) CStr(i.Tag) = dir).Selected = True
                    Answer(Of Form)(Sub(d) d.DialogResult = DialogResult.Yes, "Delete favorite?")
                    f.ToolStripButton12.PerformClick()
                    ' Deleting the folder item removes the directory together with the Two.url
                    ' still inside it.
                    Assert.False(Directory.Exists(dir))
                End Sub)
        Finally
            ' Cleanup for a run that stopped early; File.Delete does not throw when the shortcut
            ' is already gone.
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
            File.Delete(dir & ".url")
        End Try
    End Sub

    <Fact>
    Public Sub W05_SearchBoxOpensATabForTheSearchAddress()
        Web(Sub(f)
                f.ToolStripTextBox1.Text = "mono tabs"
                ' The Enter key in the search box makes the handler build the search address and
                ' open it in a tab.
                Run(f, "ToolStripTextBox1_KeyDown1", f.ToolStripTextBox1, New KeyEventArgs(Keys.Enter))
                Settle(f)
                Assert.Equal(100, f.ToolStripTextBox1.Width) ' wide enough to click into
                ' The space in the query is expected percent-encoded as %20 in the search address.
                Assert.Equal("http://www.google.ca/search?sourceid=navclient&q=mono%20tabs", Cur(f).Url.AbsoluteUri)
                Assert.Equal("", f.ToolStripTextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub W06_SendToWebShowsTheEditorTextInANewOrTheCurrentTab()
        Web(Sub(f)
                Dim n As Integer = f.TabControl1.TabPages.Count
                f.RichTextBox1.Text = "<h1>Sent</h1>"
                f.M_New_tab.Checked = True
                Run(f, "Button20_Click", f.Button20, EventArgs.Empty) ' its group box is folded at start
                Assert.Equal(n + 1, f.TabControl1.TabPages.Count)
                Assert.Equal("<h1>Sent</h1>", Cur(f).DocumentText)
                f.RichTextBox1.Text = "<p>Again</p>"
                f.M_New_tab.Checked = False
                Run(f, "Button20_Click", f.Button20, EventArgs.Empty)
                ' The count is unchanged because, with New tab unchecked, the text replaces the
                ' current tab's document.
                Assert.Equal(n + 1, f.TabControl1.TabPages.Count)
                Assert.Equal("<p>Again</p>", Cur(f).DocumentText)
            End Sub)
    End Sub

    <Fact>
    Public Sub W07_EditThisPageShowsItsSourceAndReplacesIt()
        Web(Sub(f)
                Dim p As String = Page("w7", "Seven"), seen As String = Nothing
                Go(f, p)
                ' The handler records the text the dialog opened with and then replaces it; seen
                ' must equal the file on disk, so the dialog shows the page's raw source.
                Answer(Of Edit)(Sub(d)
                                    seen = d.TextBox1.Text
                                    d.TextBox1.Text = "<b>edited</b>"
                                    d.ToolStripButton1.PerformClick()
                                End Sub)
                f.ModifyThisPageInRealTimeToolStripMenuItem.PerformClick()
                Assert.Equal(File.ReadAllText(New Uri(p).LocalPath), seen)
                Assert.Equal("<b>edited</b>", Cur(f).DocumentText)
            End Sub)
    End Sub

    <Fact>
    Public Sub W08_PopupsAreBlockedListedAndReopenedOrAllowedIntoANewTab()
        ' The option is saved before Web starts the window, so the window reads it at start.
        Preset("option_web_allowpopup", False)
        Web(Sub(f)
                Go(f, Page("w8", "Opener"))
                Dim opener As exBrowser = Cur(f), fb As FrmBrowser = CType(opener.FindForm(), FrmBrowser)
                Dim ask As New ComponentModel.CancelEventArgs, n As Integer = f.TabControl1.TabPages.Count
                Dim p As String = Page("w8-a-popup-with-a-rather-long-name", "Popup"), p2 As String = Page("w8b", "Allowed")
                ' A short block time lets the popup prompt close on its own well inside the wait
                ' below.
                Setting.Popup_BlockT = 1
                ' What the Windows engine calls for window.open once the sink is connected; Mono never does.
                CType(New exBrowser.EventSink(opener), exBrowser.DWebBrowserEvents2).NewWindow3(Nothing, ask.Cancel, 0, opener.Url.AbsoluteUri, p)
                ' The sink sets Cancel, so the engine opens no window of its own.
                Assert.True(ask.Cancel)
                Dim dialog As FrmPopup = Application.OpenForms.OfType(Of FrmPopup)().Single()
                Assert.True(Until(Function() dialog.IsDisposed, 3000))
                Assert.Equal("Blocked(1)", fb._BlockedDropDown.Text)
                Dim blocked As ToolStripItem = fb._BlockedDropDown.DropDownItems(0)
                ' A long address is shown as its first 30 characters followed by ...
                Assert.Equal(Mid(p, 1, 30) & "...", blocked.Text)
                ' Reopening the blocked entry loads it in a tab and takes it off the list, which
                ' brings the count back to 0.
                blocked.PerformClick()
                Assert.Equal(p, Cur(f).Url.AbsoluteUri)
                Assert.Equal("Blocked(0)", fb._BlockedDropDown.Text)
                ' With the block time at 0 and popups allowed for the reopened tab, the second
                ' NewWindow3 lets p2 through.
                Setting.Popup_BlockT = 0
                f.AlowPopupToolStripMenuItem.PerformClick() ' for the current tab, the reopened one
                CType(New exBrowser.EventSink(Cur(f)), exBrowser.DWebBrowserEvents2).NewWindow3(Nothing, ask.Cancel, 0, p, p2)
                ' Two tabs over the first count: the reopened popup and the allowed one.
                Assert.Equal(n + 2, f.TabControl1.TabPages.Count)
                Assert.True(Until(Function() Cur(f).Url IsNot Nothing AndAlso Cur(f).Url.AbsoluteUri = p2))
                ' Closing and starting the window again shows that the allow choice was saved.
                Quit(f)
                Web(Sub(g) Assert.True(g.AlowPopupToolStripMenuItem.Checked))
            End Sub, "Popup_BlockT", "option_web_allowpopup")
    End Sub

    <Fact>
    Public Sub W09_ALockedTabStaysWhenTheAskRunsOutAndLeavesWhenAllowed()
        Web(Sub(f)
                Dim p1 As String = Page("w9a", "One"), p2 As String = Page("w9b", "Two")
                Go(f, p1)
                Dim fb As FrmBrowser = CType(Cur(f).FindForm(), FrmBrowser)
                ' The lock holds the tab on p1 before any further navigation.
                fb._LockUrl.PerformClick()
                ' With an ask time of 1 nobody answers, so the move to p2 is dropped and p1 stays.
                Setting.Nav_BlockT = 1
                Go(f, p2)
                Assert.Equal(p1, Cur(f).Url.AbsoluteUri)
                ' A long ask time, with an answer set up to press OK, lets the locked tab leave
                ' for p2.
                Setting.Nav_BlockT = 30
                Answer(Of FrmPopup)(Sub(d) d.OK_Button.PerformClick())
                Go(f, p2)
                Assert.Equal(p2, Cur(f).Url.AbsoluteUri)
            End Sub, "Nav_BlockT")
    End Sub

    <Fact>
    Public Sub W10_AutoRefreshReloadsAfterItsCountAndStops()
        Web(Sub(f)
                Dim p As String = Page("w10", "Ten")
                Go(f, p)
                Dim fb As FrmBrowser = CType(Cur(f).FindForm(), FrmBrowser)
                fb._T_AutoRef.Interval = 100 ' a tick a second is slow for a test
                ' This item starts a countdown whose value, 15, is shown in the button text.
                fb.ToolStripMenuItem1.PerformClick()
                File.WriteAllText(New Uri(p).LocalPath, "reloaded")
                Assert.True(Until(Function() fb.ToolStripDropDownButton2.Text = "Auto Refresh (15)"))
                ' While the countdown still shows 15 the reload has not yet happened, so the
                ' document must still differ from the new file.
                Assert.NotEqual("reloaded", Cur(f).DocumentText)
                Assert.True(Until(Function() Cur(f).DocumentText = "reloaded", 1000))
                ' Off stops the timer and puts back the plain button text.
                fb.OffToolStripMenuItem.PerformClick()
                Assert.False(fb._T_AutoRef.Enabled)
                Assert.Equal("Auto Refresh", fb.ToolStripDropDownButton2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub W11_SnifferLogsNavigationsUntilClosed()
        Web(Sub(f)
                Dim p2 As String = Page("w11b", "Two")
                Go(f, Page("w11a", "One"))
                ' The first click opens the sniffer window and stores it in Module1.snif.
                f.SniferToolStripMenuItem.PerformClick()
                Dim w As snf = Module1.snif
                Assert.True(w.Visible)
                Go(f, p2)
                ' Each navigation is logged in this form, followed by its address.
                Assert.Contains("-->[] : " & p2, w.TextBox1.Text)
                ' A second click closes the window and clears Module1.snif.
                f.SniferToolStripMenuItem.PerformClick()
                Assert.Null(Module1.snif)
                Assert.True(w.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub W12_ShowScriptErrorsReachesTheTabsAndIsKept()
        Preset("option_web_ShowScriptError", False)
        Web(Sub(f)
                ' The option was preset to False before the start, so script errors begin
                ' suppressed.
                Assert.True(Cur(f).ScriptErrorsSuppressed)
                f.ShowScriptErrorToolStripMenuItem.PerformClick()
                Assert.False(Cur(f).ScriptErrorsSuppressed)
                ' A tab opened after the change must get the setting too, not just the tabs that
                ' already exist.
                f.ToolStripButton3.PerformClick()
                Assert.False(Cur(f).ScriptErrorsSuppressed)
                Quit(f)
                Web(Sub(g)
                        Assert.True(g.ShowScriptErrorToolStripMenuItem.Checked)
                        Assert.False(Cur(g).ScriptErrorsSuppressed)
                    End Sub)
            End Sub, "option_web_ShowScriptError")
    End Sub

    <Fact>
    Public Sub W13_HelpMenuPagesAndMailLinksOpenInNewTabs()
        Web(Sub(f)
                Dim shown As New List(Of String)
                ' Every text the bar shows is recorded, since a failed load may change the bar
                ' again; the asserted address only needs to appear once.
                AddHandler f.W_AdressBar.TextChanged, Sub() shown.Add(f.W_AdressBar.Text)
                For Each pair As Object() In {New Object() {f.CheckForNewVersionToolStripMenuItem, "http://home.software.example/product/multidoc.html"},
                                             New Object() {f.SendBugReportToolStripMenuItem, "mailto:bug@software.example"}}
                    ' Switching to text mode first makes the later check prove that the click
                    ' brought the web side back.
                    f.T_Switch(Form1.D_Action.text)
                    Dim n As Integer = f.TabControl1.TabPages.Count
                    CType(pair(0), ToolStripMenuItem).PerformClick()
                    Settle(f)
                    Assert.Equal(n + 1, f.TabControl1.TabPages.Count)
                    Assert.Contains(CStr(pair(1)), shown) ' the bar shows the address asked for
                    ' Panel1 of SplitContainer3 is the web side, as the view checks in W16 show.
                    Assert.False(f.SplitContainer3.Panel1Collapsed)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub W14_ALinkClickedInTheEditorOpensInTheBrowser()
        Web(Sub(f)
                Dim p As String = Page("w14", "Link"), n As Integer = f.TabControl1.TabPages.Count
                f.T_Switch(Form1.D_Action.text)
                ' The handler is run directly with a LinkClickedEventArgs that carries p, as if
                ' the link had been clicked in the text.
                Run(f, "RichTextBox1_LinkClicked", f.RichTextBox1, New LinkClickedEventArgs(p))
                Assert.Equal(n + 1, f.TabControl1.TabPages.Count)
                Assert.Equal(p, Cur(f).Url.AbsoluteUri)
                Assert.False(f.SplitContainer3.Panel1Collapsed)
            End Sub)
    End Sub

    <Fact>
    Public Sub W15_TabIconAnimatesWhileAPageLoads()
        Web(Sub(f)
                Using site As New SlowSite("<title>Slow</title>slow", 1500)
                    Dim b As exBrowser = Cur(f), fb As FrmBrowser = CType(b.FindForm(), FrmBrowser)
                    ' The icon named ico is taken as the tab's resting icon; the icons seen during
                    ' the load go into a set, so repeats count only once.
                    Dim still As Icon = CType(Field(fb, "ico"), Icon), frames As New HashSet(Of Icon)
                    Go(f, site.Url, wait:=False)
                    ' Polls until the load ends, sampling the tab icon on each pass.
                    Until(Function()
                              frames.Add(fb.TP.Icon)
                              Return Not b.IsBusy
                          End Function)
                    Assert.Equal(site.Url, b.Url.AbsoluteUri)
                    ' With the resting icon removed, at least three distinct frames must have
                    ' shown during the 1500 ms load.
                    frames.Remove(still)
                    Assert.True(frames.Count >= 3)
                    ' Every frame must come from Module1.Icons.
                    Assert.Subset(New HashSet(Of Icon)(Module1.Icons), frames)
                    ' When the load ends, the animation timer stops and the resting icon comes
                    ' back.
                    Assert.False(fb.Timer1.Enabled)
                    Assert.Same(still, fb.TP.Icon)
                    ' The Windows engine reports -1 once a page is done.
                    Run(f, "web_progress", b, New WebBrowserProgressChangedEventArgs(-1, 100))
                    ' The -1 progress must reset the bar to 0 rather than leave it part-filled.
                    Assert.Equal(0, f.ProgressBar1.Value)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub W16_TextAndWebViewsOneAtATimeOrSplitAndOnTop()
        Preset("Option_OnTop", False)
        Web(Sub(f)
                Dim sc As SplitContainer = f.SplitContainer3
                ' In one-at-a-time mode each view button shows only its own side: Panel1 for the
                ' web and Panel2 for the text.
                f.OneAtTimeToolStripMenuItem.PerformClick()
                f.ToolStripButton5.PerformClick()
                Assert.Equal({False, True}, {sc.Panel1Collapsed, sc.Panel2Collapsed})
                f.ToolStripButton4.PerformClick()
                Assert.Equal({True, False}, {sc.Panel1Collapsed, sc.Panel2Collapsed})
                f.T_Switch(Form1.D_Action.text) ' as opening a text file does
                ' In split mode the web button shows the web side beside the text instead of
                ' replacing it.
                f.SplitScreenToolStripMenuItem.PerformClick()
                f.ToolStripButton5.PerformClick()
                Assert.Equal({False, False}, {sc.Panel1Collapsed, sc.Panel2Collapsed})
                ' Beside the text, in text mode, the web side's load still moves the progress bar.
                Run(f, "web_progress", Cur(f), New WebBrowserProgressChangedEventArgs(50, 100))
                Assert.Equal(50, f.ProgressBar1.Value)
                ' Going back to one-at-a-time while in text mode leaves only the text side shown.
                f.OneAtTimeToolStripMenuItem.PerformClick()
                Assert.Equal({True, False}, {sc.Panel1Collapsed, sc.Panel2Collapsed})
                ' The on-top choice is checked after a restart, so it must have been saved.
                f.OnTopToolStripMenuItem.PerformClick()
                Quit(f)
                Web(Sub(g) Assert.True(g.OnTopToolStripMenuItem.Checked))
            End Sub, "DisplaySplited", "Option_OnTop")
    End Sub
End Class

' What the web tests share.
Friend Module WebTestKit
    ''' <summary>
    ''' The process id gives each test process its own page folder; Web deletes it after every test.
    ''' </summary>
    Private ReadOnly Pages As String = Path.Combine(Path.GetTempPath(), "mdweb-tests-" & Process.GetCurrentProcess().Id)

    ' Starts the window, runs the body on it and closes it; then puts back the named settings,
    ' which the tests of other jobs share.
    Sub Web(ByVal body As Action(Of Form1), ByVal ParamArray kept() As String)
        ' The kept settings are read before the window starts, so the Finally block can undo
        ' whatever the body changes.
        Dim old As Object() = kept.Select(Function(n) Setting()(n)).ToArray()
        Dim f As Form1 = Start()
        Try
            Settle(f)
            body(f)
        Finally
            Quit(f)
            ' Deleting the folder makes every test write its pages anew through Page.
            If Directory.Exists(Pages) Then Directory.Delete(Pages, True)
            For i As Integer = 0 To kept.Length - 1
                Setting()(kept(i)) = old(i)
            Next
            ' The settings are saved only when some were put back.
            If kept.Length > 0 Then Setting().Save()
        End Try
    End Sub

    Function Setting() As Global.MultiDoc_web.My.MySettings
        Return Global.MultiDoc_web.My.Settings
    End Function

    Sub Preset(ByVal name As String, ByVal value As Object) ' for a start that reads it
        Setting()(name) = value
        Setting().Save()
    End Sub

    Function FreePort() As Integer
        ' Port 0 lets the system choose a free port, which is read back before the listener stops
        ' and frees it for the caller.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Function Cur(ByVal f As Form1) As exBrowser
        ' Reads Form1's W_curent field, the browser that the tests treat as the current tab.
        Return CType(Field(f, "W_curent"), exBrowser)
    End Function

    Sub Settle(ByVal f As Form1) ' http pages come back through the message loop
        Until(Function() Not Cur(f).IsBusy)
    End Sub

    Function Page(ByVal name As String, ByVal title As String) As String
        Directory.CreateDirectory(Pages)
        Dim p As String = Path.Combine(Pages, name & ".html")
        ' The title goes into both head and body, so title checks and history entries can find it.
        File.WriteAllText(p, "<html><head><title>" & title & "</title></head><body>" & title & "</body></html>")
        ' Returns the file URI in the AbsoluteUri form that the tests compare with the browser's
        ' Url.
        Return New Uri(p).AbsoluteUri
    End Function

    ' Types the address in the bar and presses Enter with the given modifiers.
    Sub Go(ByVal f As Form1, ByVal url As String, Optional ByVal k As Keys = Keys.Enter, Optional ByVal wait As Boolean = True)
        f.W_AdressBar.Text = url
        ' The key handler is run directly rather than sent keystrokes, so the bar does not need
        ' the focus.
        Run(f, "H_KYB_KeyDown", f.W_AdressBar, New KeyEventArgs(k))
        If wait Then Settle(f)
    End Sub

    ' Opens the back button's history drop-down on two entries, laid in the tab's history as
    ' web_navigating records them on Windows; under Mono, which never raises DocumentTitleChanged, it records at most one.
    Function OpenHistory(ByVal f As Form1, ByVal p1 As String, ByVal p2 As String) As Preview
        Dim hist As P_Col_Browser = CType(Field(f, "Whistory"), P_Col_Browser)
        ' addBrowser comes first so the tab has a history list; the small bitmaps only fill each
        ' entry's image slot.
        hist.addBrowser(Cur(f))
        hist.addItem(Cur(f), New PreviewItem("One", p1, New Bitmap(8, 8)))
        hist.addItem(Cur(f), New PreviewItem("Two", p2, New Bitmap(8, 8)))
        Run(f, "W_B_Back_DropDownOpened", f.W_B_Back, EventArgs.Empty)
        ' Single fails if the handler opened no preview or more than one.
        Return Application.OpenForms.OfType(Of Preview)().Single()
    End Function
End Module

' A page on 127.0.0.1 that comes after a delay, so a load can be watched or stopped.
Friend Class SlowSite
    Implements IDisposable
    Private ReadOnly listener As New HttpListener
    ''' <summary>
    ''' Field initializers run before New, so the port is chosen before the prefix is added.
    ''' </summary>
    Public ReadOnly Url As String = "http://127.0.0.1:" & FreePort() & "/"

    Public Sub New(ByVal html As String, ByVal delay As Integer)
        listener.Prefixes.Add(Url)
        listener.Start()
        ' Only one request is served, because the callback answers once and never calls
        ' BeginGetContext again.
        listener.BeginGetContext(Sub(r)
                                     Try
                                         Dim c As HttpListenerContext = listener.EndGetContext(r)
                                         ' The sleep runs on the listener's callback thread, so it
                                         ' delays only this reply and not the window's message
                                         ' loop.
                                         Threading.Thread.Sleep(delay)
                                         Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(html)
                                         c.Response.OutputStream.Write(data, 0, data.Length)
                                         ' Closing the response ends the reply, so the browser's
                                         ' load can finish.
                                         c.Response.Close()
                                     Catch ex As Exception ' closed, or nobody waits any more
                                     End Try
                                 End Sub, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the listener makes a pending EndGetContext throw, and the catch in the callback
        ' absorbs that.
        listener.Close()
    End Sub
End Class
