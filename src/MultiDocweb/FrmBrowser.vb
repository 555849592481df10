' Hosts one extended web browser page inside a tab: it animates the tab icon while a page loads,
' copies the page title into the form caption, and widens or narrows a toolbar margin as the mouse
' passes over it. A shared task_Use flag keeps the margin open while a toolbar drop-down is open
' or the bar is pinned with AutoHide1. A counting timer reloads the page after a chosen number of
' ticks. A URL lock sends each top-level navigation away from the recorded address through a
' FrmPopup dialog. New windows are always cancelled and, when a setting allows, passed to a
' FrmPopup whose block event adds the address to a Blocked drop-down for later opening.
Imports MdiTabControl
Public Class FrmBrowser
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tab page that shows this form; it gets the loading animation and the finished icon, and
    ''' Timer1 ticks do nothing while it is Nothing.
    ''' </summary>
    Public TP As TabPage
#Region "Document Loading"
    Private Sub ExBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles ExBrowser1.DocumentCompleted
        ' The animation timer is stopped before the icons are restored so that no later tick
        ' replaces the finished icon.
        Timer1.Enabled = False
        Me.Icon = ico
        TP.Icon = ico
    End Sub
#End Region
#Region "SelfClose"
#Region "Title Change"
    Private Sub ExBrowser1_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExBrowser1.DocumentTitleChanged
        Me.Text = ExBrowser1.DocumentTitle
    End Sub
#End Region
#Region "Closing Rutin"
    Private Sub FrmBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ExBrowser1.Dispose()
    End Sub
#End Region

#End Region
#Region "Margin Show and Hide"
    ''' <summary>
    ''' Hit test of the mouse pointer against a control's screen rectangle, used by the margin
    ''' handlers and by Timer2 to decide whether to collapse.
    ''' </summary>
    Private Function IsIn(ByVal Ctrl As Control) As Boolean
        Dim LP As Drawing.Point
        Dim LS As Size
        Dim MP As Drawing.Point = Cursor.Position
        ' Cursor.Position is in screen coordinates, so the control's origin is converted to screen
        ' coordinates before the two are compared.
        LP = Ctrl.PointToScreen(New Point(0, 0))
        LS = Ctrl.Size
        ' The comparisons are strict, so edge pixels count as outside: for a control at (100,50)
        ' sized 200x30, (150,60) is inside, while (100,60) and (300,60) are not.
        If MP.X > LP.X Then
            If MP.Y > LP.Y Then
                If MP.X < LP.X + LS.Width Then
                    If MP.Y < LP.Y + LS.Height Then
                        Return True
                    End If
                End If
            End If
        End If
        Return False
    End Function
    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseEnter
        If IsIn(Panel1) Then
            ' Only the collapsed distance 5 is widened to 30; a splitter at any other distance is
            ' left as it is.
            If SplitContainer1.SplitterDistance = 5 Then
                SplitContainer1.SplitterDistance = 30
            End If
        End If
        ' Timer2 keeps polling after entry, so the margin can also collapse through Timer2_Tick
        ' and not only through MouseLeave.
        Timer2.Enabled = True
    End Sub

    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseLeave
        ' While a drop-down is open or the bar is pinned, the margin must stay open.
        If task_Use Then
            Exit Sub
        End If
        If Not IsIn(Panel1) Then
            If SplitContainer1.SplitterDistance = 30 Then
                SplitContainer1.SplitterDistance = 5
            End If
        End If
    End Sub
#End Region
#Region "Loading Progress"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static re-entrancy guard that keeps its value across ticks; the Finally block always
        ' clears it again.
        Static working As Boolean = False

        Try
            If TP Is Nothing Then
                Exit Sub
            End If
            If working Then
                Exit Sub
            End If
            working = True
            ' The static index survives between ticks and cycles through 0 to 7, so Icons must
            ' hold at least eight entries.
            Static IconIndex As Integer = 0
            TP.Icon = Icons(IconIndex)
            TP.Refresh()
            IconIndex += 1
            If IconIndex >= 8 Then
                IconIndex = 0
            End If
        Catch ex As Exception
        Finally
            working = False
        End Try

    End Sub
    Private Sub ExBrowser1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles ExBrowser1.ProgressChanged
        ' The order of the checks matters: a progress of -1 is also below the maximum, so the
        ' first branch starts the timer and the last branch then stops it and restores the icon.
        If e.CurrentProgress < e.MaximumProgress Then
            Timer1.Enabled = True
        End If
        If e.CurrentProgress = e.MaximumProgress Then
            Timer1.Enabled = False
            Me.Icon = ico
        End If
        If e.CurrentProgress = -1 Then
            Timer1.Enabled = False
            Me.Icon = ico
        End If
    End Sub

#End Region
#Region "On Exit Self Close"
    ''' <summary>
    ''' Collapses the margin once the pointer has left Panel1 and then stops polling; while task_Use
    ''' is set it keeps waiting.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If task_Use Then
            Exit Sub
        End If
        If Not IsIn(Panel1) Then
            SplitContainer1.SplitterDistance = 5
            Timer2.Enabled = False
        End If
    End Sub
#End Region
    ''' <summary>
    ''' True while a toolbar drop-down is open or AutoHide1 is checked; while it is set,
    ''' Panel1_MouseLeave and Timer2 leave the margin open.
    ''' </summary>
    Dim task_Use As Boolean = False
    ''' <summary>
    ''' Finished page icon, built once at load and reused for the form and the tab after each load
    ''' completes.
    ''' </summary>
    Dim ico As Icon
    Private Sub FrmBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AutoHide1.Image = ImageList2.Images(0)
        Dim BMP As Bitmap
        BMP = ImageList1.Images(0)
        ' The icon wraps a handle taken from the bitmap, so the bitmap itself can be disposed
        ' right away.
        ico = Icon.FromHandle(BMP.GetHicon)
        BMP.Dispose()
        BMP = Nothing
        Me.Icon = ico
    End Sub
#Region "Auto Refresh"

    ''' <summary>
    ''' The refresh interval items behave like radio buttons: each handler checks itself, clears the
    ''' other five, sets a tick count and restarts the counter from 0.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ToolStripMenuItem1.Checked = True
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        MinToolStripMenuItem.Checked = False
        MinToolStripMenuItem1.Checked = False
        OffToolStripMenuItem.Checked = False
        T_REF = 15
        t_REF_I = 0
        _T_AutoRef.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = True
        ToolStripMenuItem3.Checked = False
        MinToolStripMenuItem.Checked = False
        MinToolStripMenuItem1.Checked = False
        OffToolStripMenuItem.Checked = False
        T_REF = 30
        t_REF_I = 0
        _T_AutoRef.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = True
        MinToolStripMenuItem.Checked = False
        MinToolStripMenuItem1.Checked = False
        OffToolStripMenuItem.Checked = False
        T_REF = 60
        t_REF_I = 0
        _T_AutoRef.Enabled = True
    End Sub

    Private Sub MinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinToolStripMenuItem.Click
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        MinToolStripMenuItem.Checked = True
        MinToolStripMenuItem1.Checked = False
        OffToolStripMenuItem.Checked = False
        T_REF = 120
        t_REF_I = 0
        _T_AutoRef.Enabled = True
    End Sub

    Private Sub MinToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinToolStripMenuItem1.Click
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        MinToolStripMenuItem.Checked = False
        MinToolStripMenuItem1.Checked = True
        OffToolStripMenuItem.Checked = False
        T_REF = 300
        t_REF_I = 0
        _T_AutoRef.Enabled = True
    End Sub

    ''' <summary>
    ''' Tick counter for auto refresh; -1 marks the off state set by OffToolStripMenuItem_Click.
    ''' </summary>
    Private t_REF_I As Integer = -1
    Private Sub _T_AutoRef_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _T_AutoRef.Tick
        ' With T_REF = 15, ticks 1 to 15 raise the counter to 15, and the 16th tick sees 15 >= 15,
        ' reloads the page and resets to 0, so a reload happens every T_REF + 1 ticks.
        If t_REF_I >= T_REF Then
            t_REF_I = 0
            ToolStripDropDownButton2.Text = "Auto Refresh (0)"
            ExBrowser1.Refresh()
            Exit Sub
        Else
            t_REF_I += 1
        End If
        ToolStripDropDownButton2.Text = "Auto Refresh (" & t_REF_I & ")"
    End Sub
    Private Sub OffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffToolStripMenuItem.Click
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        ToolStripMenuItem3.Checked = False
        MinToolStripMenuItem.Checked = False
        MinToolStripMenuItem1.Checked = False
        OffToolStripMenuItem.Checked = True
        ' Turning auto refresh off stops the timer, clears the interval and counter, and removes
        ' the count from the button text.
        _T_AutoRef.Enabled = False
        T_REF = 0
        t_REF_I = -1
        ToolStripDropDownButton2.Text = "Auto Refresh"
    End Sub

    ''' <summary>
    ''' Number of ticks the counter must reach before a reload; 0 while auto refresh is off.
    ''' </summary>
    Private T_REF As Integer = 0
#End Region
    ''' <summary>
    ''' Address recorded when the URL lock is switched on; navigation to any other address needs
    ''' confirmation.
    ''' </summary>
    Private DUrl As String = ""
    Private Sub _LockUrl_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LockUrl.CheckStateChanged
        ' The address is recorded only when the lock is turned on and the browser has a URL; if no
        ' URL exists, DUrl keeps its previous value.
        If _LockUrl.Checked And ExBrowser1.Url IsNot Nothing Then
            DUrl = ExBrowser1.Url.AbsoluteUri
        End If
    End Sub

    Private Sub _LockUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _LockUrl.Click
    End Sub
    Private Sub ExBrowser1_NavigatingExtended(ByVal sender As Object, ByVal e As exBrowser.WebBrowserNavigatingExtendedEventArgs) Handles ExBrowser1.NavigatingExtended
        ' The lock applies only when the Nav_BlockT setting is above zero.
        If _LockUrl.Checked And My.Settings.Nav_BlockT > 0 Then
            ' An empty Frame means top-level navigation, so navigation inside frames is never
            ' checked.
            If e.Frame = "" Then
                If DUrl <> e.Url Then
                    Dim f As FrmPopup = New FrmPopup(frm1, Me, DUrl, e.Url, FrmPopup.Ttype.UrlLock, ExBrowser1)

                    ' Closing the dialog with Cancel cancels the navigation; any other result lets
                    ' it go ahead.
                    If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then

                        e.Cancel = True
                    End If
                    f.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Called through the popup's block event; adds the blocked URL as a menu item whose Tag holds
    ''' the full address.
    ''' </summary>
    Public Sub Block(ByVal Url As String)
        Dim txrt As String = ""
        ' Long addresses are shortened for the label: a 40-character URL becomes its first 30
        ' characters plus "...", while a 35-character URL stays whole.
        If Url.Length > 35 Then
            txrt = Mid(Url, 1, 30) & "..."
        Else
            txrt = Url
        End If
        Dim BT As New ToolStripMenuItem(txrt, _BlockedDropDown.Image)
        With BT
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .Tag = Url
            .ToolTipText = Url
            .Size = New Size(200, .Size.Height)
        End With
        _BlockedDropDown.DropDownItems.Add(BT)
        ' The caption shows the current number of entries, for example "Blocked(3)".
        _BlockedDropDown.Text = "Blocked(" & _BlockedDropDown.DropDownItems.Count & ")"
        Me.ToolStrip1.Update()

    End Sub

    Private Sub _BlockedDropDown_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _BlockedDropDown.DropDownClosed
        ' When AutoHide1 is checked (pinned), task_Use stays True after the menu closes.
        If AutoHide1.Checked Then
        Else
            task_Use = False
        End If
    End Sub

    Private Sub _BlockedDropDown_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles _BlockedDropDown.DropDownItemClicked
        ' The full URL in Tag is passed as both arguments to open it in a new window, and the
        ' entry is then removed and the count refreshed.
        frm1.W_New_Create(CStr(e.ClickedItem.Tag), CStr(e.ClickedItem.Tag))
        _BlockedDropDown.DropDownItems.Remove(e.ClickedItem)
        _BlockedDropDown.Text = "Blocked(" & _BlockedDropDown.DropDownItems.Count & ")"
    End Sub

    Private Sub ExBrowser1_NewWindowExtended(ByVal sender As Object, ByVal e As exBrowser.WebBrowserNewWindowExtendedEventArgs) Handles ExBrowser1.NewWindowExtended

        ' The browser never opens its own new window; the request is either passed to a popup or
        ' dropped.
        e.Cancel = True

        If My.Settings.Popup_BlockT > 0 Then
            Dim F As New FrmPopup(frm1, e.Url)
            ' Wiring block to Block lets the popup add this address to the Blocked drop-down.
            AddHandler F.block, AddressOf Block
            F.Show()
        End If

    End Sub

    Private Sub _BlockedDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _BlockedDropDown.Click

    End Sub
    Private Sub _BlockedDropDown_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles _BlockedDropDown.DropDownOpened
        ' While the drop-down is open, the margin must not collapse under it.
        task_Use = True
    End Sub

    Private Sub ToolStripDropDownButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click

    End Sub
    Private Sub ToolStripDropDownButton2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.DropDownClosed
        If AutoHide1.Checked Then
        Else
            task_Use = False
        End If
    End Sub

    Private Sub ToolStripDropDownButton2_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.DropDownOpened
        task_Use = True
    End Sub

    Private Sub AutoHide1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoHide1.Click
        ' Checked means pinned: the margin stays open and Timer2 stops; unchecking turns
        ' auto-collapse back on.
        If AutoHide1.Checked Then
            AutoHide1.Image = ImageList2.Images(1)
            Timer2.Enabled = False
            task_Use = True
        Else
            AutoHide1.Image = ImageList2.Images(0)
            Timer2.Enabled = True
            task_Use = False
        End If
    End Sub

    Private Sub FrmBrowser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Any other caption given to the form is replaced by the page title.
        Me.Text = ExBrowser1.DocumentTitle
    End Sub
End Class
