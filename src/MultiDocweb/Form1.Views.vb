' Handles the form's view switching, editor text mode, rich-text-box shortcuts and an inline
' calculator. Toolbar and menu handlers set the checks on ToolStripButton4 (text side) and
' ToolStripButton5 (browser side) and the style field, then call T_Switch. T_Switch collapses
' whichever SplitContainer3 panel has its button unchecked and then calls rr. Text mode, split
' style, on-top state and tool-panel visibility are written to My.Settings and saved at each
' change. The calculator runs both in TextBox2 and in the editor, passing the expression to
' Script.Eval and showing "ERR" on any exception.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Event window_change As window_changeEventHandler

    ''' <summary>
    ''' Syncs the three mode menu checks, enables the calculator catcher only in text mode (the code
    ''' and html handlers turn it off), and persists the mode as an integer immediately.
    ''' </summary>
    Public Sub swith_textType(ByVal t As Text_type_enum)
        ' A value outside the three cases changes no menu checks, but it is still stored and saved
        ' below.
        Select Case t
            Case Text_type_enum.code
                CodeWithToolStripMenuItem.Checked = True
                NormalTextToolStripMenuItem.Checked = False
                HtmlToolStripMenuItem.Checked = False
                Calc_catch.Enabled = False

            Case Text_type_enum.text

                CodeWithToolStripMenuItem.Checked = False
                NormalTextToolStripMenuItem.Checked = True
                HtmlToolStripMenuItem.Checked = False
                Calc_catch.Enabled = True
            Case Text_type_enum.html
                CodeWithToolStripMenuItem.Checked = False
                NormalTextToolStripMenuItem.Checked = False
                HtmlToolStripMenuItem.Checked = True
                Calc_catch.Enabled = False
        End Select
        Text_type = t

        ' Stored as the enum's integer value; Save writes it to disk at once.
        My.Settings.option_TextMode = CInt(t)
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' With the default refresh action, the button checks are left as they are and only the panel
    ''' layout is recomputed. The html and text actions force exactly one button on and also set t_t
    ''' and M_mode.
    ''' </summary>
    Sub T_Switch(Optional ByVal mode As D_Action = D_Action.refresh)
        'refresh
        If mode = D_Action.html Then
            ToolStripButton4.Checked = False
            ToolStripButton5.Checked = True
            t_t = True
            M_mode = D_Action.html
        End If
        If mode = D_Action.text Then
            ToolStripButton4.Checked = True
            ToolStripButton5.Checked = False
            t_t = False
            M_mode = D_Action.text
        End If
        ' Panel1 stays visible only while ToolStripButton5 is checked, and Panel2 only while
        ' ToolStripButton4 is checked. With both checked, as split style allows, both panels show.
        SplitContainer3.Panel1Collapsed = invert(ToolStripButton5.Checked)
        SplitContainer3.Panel2Collapsed = invert(ToolStripButton4.Checked)
        rr()

    End Sub

    ''' <summary>
    ''' The document and history stores are emptied before s_new, so the blank document it creates
    ''' is the only entry. The form is then left with one blank document and one "about:Tabs"
    ''' browser tab.
    ''' </summary>
    Sub _Reset()
        TabControl1.TabPages.Clear()
        Bar1.Items.Clear()
        docs.int()
        sav.int()
        Whistory.clear()
        last = 0
        RichTextBox1.Clear()
        s_new("", "")
        Whistory.addBrowser(W_New_Create("about:Tabs", "New Tab"))


    End Sub
    Private Sub ViewMultiDocSourceCodeAndVoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMultiDocSourceCodeAndVoteToolStripMenuItem.Click

        ' Opens the page in a new browser tab, then switches the view to the browser side through
        ' frm1.
        W_New_Create("http://www.planet-source-code.com/vb/scripts/ShowCode.asp?txtCodeId=6030&lngWId=10", "New Tab")
        frm1.T_Switch(D_Action.html)
    End Sub

    Private Sub ViewAllMyOthersFreeProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllMyOthersFreeProjectToolStripMenuItem.Click
        W_New_Create("http://www.pscode.com/vb/scripts/BrowseCategoryOrSearchResults.asp?optSort=Alphabetical&blnWorldDropDownUsed=TRUE&txtMaxNumberOfEntriesPerPage=10&blnResetAllVariables=TRUE&txtCriteria=jordan+sample&lngWId=10", "My opensource project... please vote :D")
        frm1.T_Switch(D_Action.html)
    End Sub

    ''' <summary>
    ''' In one-at-a-time style a click always selects the browser side only. In split style it
    ''' toggles ToolStripButton5 independently, so both sides can be on, for example text checked
    ''' plus a click here shows both panels.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If style = D_style.nosplit Then
            ToolStripButton4.Checked = False
            ToolStripButton5.Checked = True
            t_t = True
        Else
            If ToolStripButton5.Checked = True Then
                ToolStripButton5.Checked = False
            Else
                ToolStripButton5.Checked = True
            End If
            W_AdressBar.Width = 225
            t_t = False
        End If

        ' Refresh only: the checks set above decide which panels collapse.
        T_Switch()

    End Sub
    ''' <summary>
    ''' Leaving split style while both sides are shown drops the browser side, so only the text
    ''' panel remains.
    ''' </summary>
    Private Sub OneAtTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneAtTimeToolStripMenuItem.Click
        SplitScreenToolStripMenuItem.Checked = False
        OneAtTimeToolStripMenuItem.Checked = True
        style = D_style.nosplit

        If ToolStripButton4.Checked = True And ToolStripButton5.Checked = True Then
            ToolStripButton5.Checked = False
            T_Switch()
        End If

        My.Settings.DisplaySplited = False
        My.Settings.Save()
    End Sub

    Private Sub SplitScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitScreenToolStripMenuItem.Click
        OneAtTimeToolStripMenuItem.Checked = False
        SplitScreenToolStripMenuItem.Checked = True
        ' The current button checks are kept; both panels can be shown only after a later button
        ' click.
        style = D_style.split

        My.Settings.DisplaySplited = True
        My.Settings.Save()
    End Sub
    Private Sub OnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnTopToolStripMenuItem.Click
        With OnTopToolStripMenuItem
            ' The rectangle is the form's current bounds, so SetWindowPos changes only the z-order
            ' in practice.
            Dim rect As Rectangle = New Rectangle(Me.Location.X, Me.Location.Y,
                Me.Size.Width, Me.Size.Height)
            If .Checked Then
                ' Flags of 0 make SetWindowPos apply the given position and size as well as the
                ' z-order; the window keeps its own.
                SetWindowPos(Me.Handle, HWND_TOPMOST, rect.X, rect.Y, rect.Width, rect.Height, 0)
            Else
                SetWindowPos(Me.Handle, HWND_NOTOPMOST, rect.X, rect.Y, rect.Width, rect.Height, 0)

            End If
            ' Saves the item's Checked value as read after the z-order call.
            My.Settings.Option_OnTop = .Checked

            My.Settings.Save()
        End With
    End Sub

    ''' <summary>
    ''' Renders the editor's raw text as HTML, in a new tab when M_New_tab is checked, otherwise
    ''' replacing the current browser's document.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim s As String
        s = RichTextBox1.Text
        If M_New_tab.Checked = True Then
            W_New_Create("about:Tabs", "New Tab").DocumentText = s
        Else

            W_curent.DocumentText = s

        End If


    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        My.Settings.TextTool = False
        My.Settings.Save()
        SplitContainer2.Panel1Collapsed = True
        ' Toolshow is visible exactly when the tool panel is collapsed.
        Toolshow.Visible = SplitContainer2.Panel1Collapsed
        RichTextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Enter appends "=", which makes TextChanged evaluate; SuppressKeyPress keeps the newline out.
    ''' The explicit call afterwards finds the text ending in a line break, so it only scrolls.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            TextBox2.Text = TextBox2.Text + "="
            TextBox2_TextChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim s As String
        ' Mid with only a start position returns the last character. For example, "2+3=" passes
        ' "2+3", everything before the trailing "=", to Script.Eval.
        If Len(TextBox2.Text) > 0 AndAlso Mid(TextBox2.Text, Len(TextBox2.Text)) = "=" Then
            Try
                s = Script.Eval(Mid(TextBox2.Text, 1, Len(TextBox2.Text) - 1))
            Catch ex As Exception
                s = "ERR"
            End Try
            ' This assignment re-raises TextChanged. Because the text now ends with a line break,
            ' no second evaluation happens: "2+3=" becomes "2+3=5" followed by CrLf.
            TextBox2.Text = TextBox2.Text + s + vbCrLf
            TextBox2.SelectionStart = Len(TextBox2.Text)
        End If
        TextBox2.ScrollToCaret()
    End Sub

    Private Sub CodeWithToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodeWithToolStripMenuItem.Click
        ' swith_textType only disables the catcher, so it is unchecked here as well, with a
        ' message.
        If Calc_catch.Checked Then
            MsgBox("The calculator catcher is on, This option is not alowed in code. It will be turn to off")
            Calc_catch.Checked = False
        End If
        swith_textType(Text_type_enum.code)
    End Sub

    Private Sub NormalTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalTextToolStripMenuItem.Click
        swith_textType(Text_type_enum.text)

    End Sub

    Private Sub HtmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmlToolStripMenuItem.Click
        If Calc_catch.Checked Then
            MsgBox("The calculator catcher is on, This option is not alowed in html. It will be turn to off")
            Calc_catch.Checked = False
        End If
        swith_textType(Text_type_enum.html)

    End Sub
    ''' <summary>
    ''' Same result as Not.
    ''' </summary>
    Private Function invert(ByVal bool As Boolean) As Boolean
        If bool = False Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Mirror of the ToolStripButton5 handler. In split style t_t becomes False while the text side
    ''' is checked and True otherwise; the address bar width is not touched.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        If style = D_style.nosplit Then
            ToolStripButton4.Checked = True
            ToolStripButton5.Checked = False
            t_t = False
        Else
            If ToolStripButton4.Checked = True Then
                ToolStripButton4.Checked = False
            Else
                ToolStripButton4.Checked = True
            End If

            If ToolStripButton4.Checked Then
                t_t = False

            Else
                t_t = True

            End If

        End If
        T_Switch()

    End Sub

    ''' <summary>
    ''' The expression is the run of characters just before the caret that contains no space and no
    ''' line feed. For example, "total 12*3" with the caret at the end gives "12*3", and "=36" is
    ''' inserted. Split always returns at least one element, so UBound is valid even on empty text.
    ''' </summary>
    Private Sub c_calc()
        Dim t As String = Mid(RichTextBox1.Text, 1, RichTextBox1.SelectionStart)
        Dim l(), g As String
        l = Split(t, " ")
        l = Split(l(UBound(l)), vbLf)
        g = l(UBound(l))
        ' Any of + - * / qualifies, so "-5" is evaluated too; text without an operator is left
        ' alone.
        If g.Contains("+") Or g.Contains("-") Or g.Contains("*") Or g.Contains("/") Then
            ' Replaces any current selection with the result.
            RichTextBox1.SelectedText = "=" & c_Eval(g)
        End If
    End Sub
    Private Function c_Eval(ByVal arg As String) As String
        Try
            Return Script.eval(arg)
        Catch ex As Exception
            Return "ERR"
        End Try
    End Function

    Private Sub RichTextBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox1.DragEnter
        ' Only file lists are accepted; any other data gets the no-drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub RichTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        ' Unshifted "=" key. When the catcher is on, c_calc inserts its own "=" and result, so the
        ' typed character is suppressed.
        If e.KeyCode = Keys.Oemplus And Not e.Shift Then
            If Calc_catch.Checked = True Then
                c_calc()
                e.SuppressKeyPress = True
            End If

        End If

        ' Enter is not suppressed. In html mode the browser gets the text as it was before the new
        ' line is added.
        If e.KeyCode = Keys.Return Then
            If Text_type = Text_type_enum.html Then W_curent.DocumentText = RichTextBox1.Text
            If Text_type = Text_type_enum.code Then
                R_par()
            End If
        End If

        ' Ctrl+F4 closes the document whose bar button's Name equals curent. The Return statements
        ' leave the For Each right after the collection is modified.
        If e.Control And e.KeyCode = Keys.F4 Then
            For Each r As ToolStripButton In Bar1.Items
                If r.Name = curent Then
                    Dim m As Integer = get_index(Bar1, r)
                    Dim cur As String
                    cur = Bar1.Items.Item(m).Name
                    Bar1.Items.RemoveAt(m)
                    ' Closing the last document reinitialises both stores and opens a fresh blank
                    ' one instead of deleting entries by name.
                    If Bar1.Items.Count = 0 Then
                        docs.int()
                        sav.int()
                        s_new("", "")
                        Return
                    End If
                    docs.var_delete(cur)
                    sav.var_delete(cur)
                    ' Otherwise the first remaining button becomes the current document.
                    curent = Bar1.Items.Item(0).Name
                    s_el(Bar1.Items.Item(0).Name)
                    Return
                End If
            Next
        End If
        If e.Control Then
            If e.KeyCode = Keys.N Then s_new("", "")
            ' Smenu_sel is set to the current document's button before the save handler runs. If
            ' no button matches, it keeps its previous value.
            If e.KeyCode = Keys.S Then
                For Each r As ToolStripButton In Bar1.Items
                    If r.Name = curent Then
                        Smenu_sel = r
                        Exit For
                    End If
                Next
                Save12_Click(Nothing, Nothing)
            End If
            If e.KeyCode = Keys.O Then OpenNewToolStripMenuItem_Click(Nothing, Nothing)
            If e.KeyCode = Keys.F Then
                If SplitContainer1.Panel2Collapsed = True Then
                    SplitContainer1.Panel2Collapsed = False
                    FindToolStripMenuItem.Checked = True
                    ' HideSelection follows the panel state, so the editor selection stays
                    ' highlighted while the find panel is open.
                    RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
                    ' Only selections longer than one character prefill the search box.
                    If RichTextBox1.SelectionLength > 1 Then TextBox1.Text = RichTextBox1.SelectedText
                    TextBox1.Focus()
                Else
                    SplitContainer1.Panel2Collapsed = True
                    FindToolStripMenuItem.Checked = False
                    RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
                    RichTextBox1.Focus()
                End If
                ' This runs after the prefill, so with ToolStripButton2 unchecked the search box
                ' always ends empty and the result list is cleared.
                If ToolStripButton2.Checked = False Then
                    ListView1.Items.Clear()
                    TextBox1.Text = ""
                    No1.Text = "No."
                End If

            End If
        End If

    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked

        ' Opens the link in a new browser tab titled with the link text, then shows the browser
        ' side.
        W_New_Create(e.LinkText, e.LinkText)
        T_Switch(D_Action.html)

    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        ' sel_ch gates the whole toolbar refresh.
        If sel_ch = True Then

            Col_Back.BackColor = RichTextBox1.SelectionBackColor
            Col_Text.BackColor = RichTextBox1.SelectionColor
            Sel.Rtf = RichTextBox1.SelectedRtf

            ' SelectionFont is Nothing when the selection mixes fonts. The resulting exception
            ' skips the remaining updates, and the Catch still resumes layout, leaving those
            ' controls unchanged.
            Try
                ToolStrip1.SuspendLayout()
                M_TabSpc.Text = "Tab Spacing(" + CStr(RichTextBox1.SelectionIndent) + ")"
                C_SizeBox.Text = CStr(RichTextBox1.SelectionFont.Size)
                s_par(RichTextBox1.SelectionAlignment)
                C_Bulet.Checked = RichTextBox1.SelectionBullet
                C_PoliceBox.Text = RichTextBox1.SelectionFont.Name
                If C_PoliceBox.Items.Contains(RichTextBox1.SelectionFont.Name) = False Then
                    C_PoliceBox.Items.Add(RichTextBox1.SelectionFont.Name)
                End If
                C_Undo.Enabled = RichTextBox1.CanUndo
                C_ReDo.Enabled = RichTextBox1.CanRedo
                C_Lock.Checked = RichTextBox1.SelectionProtected
                C_Blod.Checked = RichTextBox1.SelectionFont.Bold
                C_Italic.Checked = RichTextBox1.SelectionFont.Italic
                C_Underline.Checked = RichTextBox1.SelectionFont.Underline
                ToolStrip1.ResumeLayout()

                ' Code-mode cursor handling runs only after a refresh that raised no exception.
                If Text_type = Text_type_enum.code Then F_Code_cursor()
            Catch
                ToolStrip1.ResumeLayout()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Makes the three alignment buttons exclusive; Left, Center and Right are the enum's only
    ''' values.
    ''' </summary>
    Private Sub s_par(ByVal al As HorizontalAlignment)
        If al = HorizontalAlignment.Left Then
            C_Par_Gauche.Checked = True
            C_Par_Center.Checked = False
            C_Par_Droite.Checked = False
        End If
        If al = HorizontalAlignment.Center Then
            C_Par_Center.Checked = True
            C_Par_Gauche.Checked = False
            C_Par_Droite.Checked = False
        End If
        If al = HorizontalAlignment.Right Then
            C_Par_Droite.Checked = True
            C_Par_Gauche.Checked = False
            C_Par_Center.Checked = False
        End If
    End Sub
End Class
