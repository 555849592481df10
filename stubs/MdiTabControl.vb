' Stand-in for the MdiTabControl library (a tab control that hosts whole forms), outside code that
' cannot be had here. Written from its callers in MultiDoc web: Form1 adds each browser form with
' TabControl1.TabPages.Add(form), keeps the returned TabPage, handles its Click and GotFocus,
' sets its Icon while a page loads, and relies on a tab leaving TabPages when its form closes,
' before the form's own FormClosed handlers look at TabPages.Count.
Namespace MdiTabControl

    ''' <summary>
    ''' A strip of tabs over a body that shows the form of the selected tab. Each tab shows its
    ''' form's icon and text and a close button that closes the form.
    ''' </summary>
    Public Class TabControl
        Inherits UserControl

        Private ReadOnly mTabPages As TabPageCollection
        Private ReadOnly strip As Panel
        Private ReadOnly body As Panel
        Private mSelected As TabPage

        Public Sub New()
            strip = New Panel()
            strip.Dock = DockStyle.Top
            strip.Height = 24
            body = New Panel()
            body.Dock = DockStyle.Fill
            Controls.Add(body)
            Controls.Add(strip)
            AddHandler strip.Resize, AddressOf Strip_Resize
            mTabPages = New TabPageCollection(Me)
        End Sub

        ''' <summary>
        ''' The tabs, in the order they were added.
        ''' </summary>
        Public ReadOnly Property TabPages() As TabPageCollection
            Get
                Return mTabPages
            End Get
        End Property

        Friend ReadOnly Property SelectedPage() As TabPage
            Get
                Return mSelected
            End Get
        End Property

        ''' <summary>
        ''' Makes the form a borderless child filling the body and puts a tab for it on the strip.
        ''' </summary>
        Friend Sub HostPage(ByVal page As TabPage)
            Dim f As Form = page.Form
            f.TopLevel = False
            f.FormBorderStyle = FormBorderStyle.None
            f.Dock = DockStyle.Fill
            f.Visible = False
            body.Controls.Add(f)
            strip.Controls.Add(page)
            LayoutTabs()
        End Sub

        ''' <summary>
        ''' Takes the tab off the strip. If it was selected, the tab now at its place (or the last
        ''' one) is selected; it also takes the focus if the focus was in this control.
        ''' </summary>
        Friend Sub UnhostPage(ByVal page As TabPage, ByVal index As Integer)
            If page Is mSelected Then
                mSelected = Nothing
                If mTabPages.Count > 0 Then
                    Dim nextPage As TabPage = mTabPages(Math.Min(index, mTabPages.Count - 1))
                    Dim hadFocus As Boolean = ContainsFocus
                    SelectPage(nextPage)
                    If hadFocus AndAlso nextPage.CanFocus Then nextPage.Focus()
                End If
            End If
            strip.Controls.Remove(page)
            LayoutTabs()
        End Sub

        ''' <summary>
        ''' Forgets the selection when every tab is removed at once.
        ''' </summary>
        Friend Sub UnhostAll()
            mSelected = Nothing
        End Sub

        ''' <summary>
        ''' Shows the form of the given tab and hides the forms of the others.
        ''' </summary>
        Friend Sub SelectPage(ByVal page As TabPage)
            mSelected = page
            For Each p As TabPage In mTabPages
                If p IsNot page AndAlso Not p.Form.IsDisposed Then p.Form.Visible = False
            Next
            If Not page.Form.IsDisposed Then
                page.Form.Visible = True
                page.Form.BringToFront()
            End If
            For Each p As TabPage In mTabPages
                p.Invalidate()
            Next
        End Sub

        ''' <summary>
        ''' Gives every tab the same width, at most 180 pixels, so that all fit on the strip.
        ''' </summary>
        Friend Sub LayoutTabs()
            Dim n As Integer = mTabPages.Count
            If n = 0 Then Exit Sub
            Dim w As Integer = Math.Max(40, Math.Min(180, (strip.ClientSize.Width - 2) \ n))
            Dim x As Integer = 2
            For Each p As TabPage In mTabPages
                p.SetBounds(x, 2, w - 2, strip.ClientSize.Height - 2)
                x += w
            Next
        End Sub

        Private Sub Strip_Resize(ByVal sender As Object, ByVal e As EventArgs)
            LayoutTabs()
        End Sub

    End Class

    ''' <summary>
    ''' The tabs of a TabControl. Add hosts a form in a new, selected tab; a tab leaves the
    ''' collection when its form closes.
    ''' </summary>
    Public Class TabPageCollection
        Implements System.Collections.IEnumerable

        Private ReadOnly owner As TabControl
        Private ReadOnly list As New System.Collections.Generic.List(Of TabPage)

        Friend Sub New(ByVal owner As TabControl)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TabPage
            Get
                Return list(index)
            End Get
        End Property

        ''' <summary>
        ''' Hosts the form in a new tab, selects it and returns the tab. The tab watches the form's
        ''' FormClosed from here on, so it has left the collection before any FormClosed handler
        ''' added after this call runs.
        ''' </summary>
        Public Function Add(ByVal form As Form) As TabPage
            Dim page As New TabPage(owner, form)
            list.Add(page)
            owner.HostPage(page)
            page.Select()
            Return page
        End Function

        ''' <summary>
        ''' Removes every tab and disposes its form. The forms are not closed, so no FormClosing or
        ''' FormClosed handler runs.
        ''' </summary>
        Public Sub Clear()
            Dim pages() As TabPage = list.ToArray()
            list.Clear()
            owner.UnhostAll()
            For Each page As TabPage In pages
                page.Detach()
                If Not page.Form.IsDisposed Then page.Form.Dispose()
                page.Dispose()
            Next
        End Sub

        Friend Sub Remove(ByVal page As TabPage)
            Dim index As Integer = list.IndexOf(page)
            If index < 0 Then Exit Sub
            list.RemoveAt(index)
            page.Detach()
            owner.UnhostPage(page, index)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function

    End Class

    ''' <summary>
    ''' One tab: its form's icon and text, and a close button. Clicking the tab selects it and
    ''' raises Click; clicking the close button closes the form.
    ''' </summary>
    Public Class TabPage
        Inherits Control

        Private Const CloseSize As Integer = 14

        Private ReadOnly owner As TabControl
        Private ReadOnly mForm As Form
        Private mIcon As Icon
        Private downOnClose As Boolean

        Friend Sub New(ByVal owner As TabControl, ByVal form As Form)
            Me.owner = owner
            mForm = form
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or _
                     ControlStyles.Selectable, True)
            Text = form.Text
            AddHandler form.TextChanged, AddressOf Form_TextChanged
            AddHandler form.FormClosed, AddressOf Form_FormClosed
            AddHandler form.Disposed, AddressOf Form_Disposed
        End Sub

        ''' <summary>
        ''' The form hosted in this tab.
        ''' </summary>
        Public ReadOnly Property Form() As Form
            Get
                Return mForm
            End Get
        End Property

        ''' <summary>
        ''' The icon shown on the tab. Until one is set it is the form's icon.
        ''' </summary>
        Public Property Icon() As Icon
            Get
                If mIcon Is Nothing AndAlso Not mForm.IsDisposed Then Return mForm.Icon
                Return mIcon
            End Get
            Set(ByVal value As Icon)
                mIcon = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Selects this tab: its form is shown and the forms of the other tabs are hidden.
        ''' </summary>
        Public Shadows Sub [Select]()
            owner.SelectPage(Me)
        End Sub

        Friend Sub Detach()
            RemoveHandler mForm.TextChanged, AddressOf Form_TextChanged
            RemoveHandler mForm.FormClosed, AddressOf Form_FormClosed
            RemoveHandler mForm.Disposed, AddressOf Form_Disposed
        End Sub

        Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Text = mForm.Text
        End Sub

        Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            owner.TabPages.Remove(Me)
        End Sub

        Private Sub Form_Disposed(ByVal sender As Object, ByVal e As EventArgs)
            owner.TabPages.Remove(Me)
        End Sub

        Private Sub CloseForm()
            If Not mForm.IsDisposed Then mForm.Close()
        End Sub

        Private Function CloseBounds() As Rectangle
            Return New Rectangle(Width - CloseSize - 4, (Height - CloseSize) \ 2, CloseSize, CloseSize)
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            downOnClose = e.Button = MouseButtons.Left AndAlso CloseBounds().Contains(e.Location)
            If CanFocus Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' A click on the close button closes the form once the click is over; any other click
        ''' selects this tab and then raises Click.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If downOnClose Then
                downOnClose = False
                owner.BeginInvoke(New MethodInvoker(AddressOf CloseForm))
                Exit Sub
            End If
            [Select]()
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim selected As Boolean = owner.SelectedPage Is Me
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            If selected Then
                g.FillRectangle(SystemBrushes.Window, r)
            Else
                g.FillRectangle(SystemBrushes.Control, r)
            End If
            g.DrawRectangle(SystemPens.ControlDark, r)
            Dim x As Integer = 4
            Dim ico As Icon = Icon
            If ico IsNot Nothing Then
                Try
                    g.DrawIcon(ico, New Rectangle(x, (Height - 16) \ 2, 16, 16))
                Catch ex As Exception
                    ' An icon whose handle is gone is left out; the text is still drawn.
                End Try
                x += 20
            End If
            Dim cb As Rectangle = CloseBounds()
            Dim textBounds As New Rectangle(x, 0, Math.Max(0, cb.Left - 2 - x), Height)
            Dim f As Font = Font
            If selected Then f = New Font(Font, FontStyle.Bold)
            TextRenderer.DrawText(g, Text, f, textBounds, SystemColors.ControlText, _
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or _
                                  TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
            If f IsNot Font Then f.Dispose()
            Using p As New Pen(SystemColors.ControlText, 2)
                g.DrawLine(p, cb.Left + 3, cb.Top + 3, cb.Right - 3, cb.Bottom - 3)
                g.DrawLine(p, cb.Left + 3, cb.Bottom - 3, cb.Right - 3, cb.Top + 3)
            End Using
        End Sub

    End Class

End Namespace
