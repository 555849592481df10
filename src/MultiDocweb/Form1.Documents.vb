' Runs a multi-document rich text editor that shows one document at a time in RichTextBox1. Each
' open document is a ToolStripButton on Bar1, its RTF is kept in docs and its file path, once
' known, in sav; s_el swaps the box content whenever the active button changes. Save, close and
' the context menu act on the button held in Smenu_sel, while curent names the document in the
' box. Bracket support runs in two steps: F_Code_change maps each bracket position to its partner,
' and F_Code_cursor and bra then read those maps to bold a pair or indent its contents. The flags
' bod and sel_ch are held False or True around programmatic rewrites and selection moves.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'current and savedocument

    'control bod


    'barcode
    'brecket


#Region "Header_events"

    Private Sub C_SizeBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_SizeBox.SelectedIndexChanged
        ' Keeps the selection's font name, style, unit and character set and only takes the size
        ' from the combo box text. A selection over several fonts has none and is left as it is.
        If RichTextBox1.SelectionFont Is Nothing Then Exit Sub
        RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont.Name, C_SizeBox.Text, RichTextBox1.SelectionFont.Style, RichTextBox1.SelectionFont.Unit, RichTextBox1.SelectionFont.GdiCharSet)
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Each edit command ends by giving focus back to the editor, so after a toolbar click the
    ''' caret is still in the text.
    ''' </summary>
    Private Sub C_Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_Undo.Click
        RichTextBox1.Undo()
        RichTextBox1.Focus()
    End Sub

    Private Sub C_ReDo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_ReDo.Click
        RichTextBox1.Redo()
        RichTextBox1.Focus()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        RichTextBox1.Copy()
        RichTextBox1.Focus()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        RichTextBox1.Cut()
        RichTextBox1.Focus()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        RichTextBox1.Paste()
        RichTextBox1.Focus()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        RichTextBox1.SelectAll()
        RichTextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Color1 is shared by all four color commands; it is loaded with the current color first, so
    ''' the dialog opens on it and a cancel changes nothing.
    ''' </summary>
    Private Sub C_Color_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_Color.Click
        Color1.Color = RichTextBox1.SelectionColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionColor = Color1.Color
        End If
        RichTextBox1.Focus()
    End Sub

    Private Sub C_BackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_BackColor.Click
        Color1.Color = RichTextBox1.SelectionBackColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionBackColor = Color1.Color
        End If
        RichTextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Sets the whole box's ForeColor, whereas C_Color_Click changes only the selection.
    ''' </summary>
    Private Sub TextColorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextColorToolStripMenuItem.Click
        Color1.Color = RichTextBox1.ForeColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.ForeColor = Color1.Color
        End If
        RichTextBox1.Focus()
    End Sub

    Private Sub BackColorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackColorToolStripMenuItem.Click
        Color1.Color = RichTextBox1.BackColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.BackColor = Color1.Color
        End If
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Passes Nothing for both arguments, which works because C_Color_Click never reads them.
    ''' </summary>
    Private Sub TextColorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColorToolStripMenuItem1.Click
        C_Color_Click(Nothing, Nothing)
    End Sub

    Private Sub BackColorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackColorToolStripMenuItem1.Click
        C_BackColor_Click(Nothing, Nothing)
    End Sub
    '-------------------------------------------------------------------------------------------------------

#End Region

#Region "Tool_sec"

#Region "s_man"

    ''' <summary>
    ''' Relies on the implicit conversion throwing for any item that is not a ToolStripButton, such
    ''' as a separator; the catch turns that into False.
    ''' </summary>
    Private Function istoolbutton(ByVal obj As ToolStripItem) As Boolean
        Dim bt As ToolStripButton
        Try
            bt = obj
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes nam the active document: checks its button and unchecks the rest, records it in
    ''' Smenu_sel, then loads its stored RTF into the box. An unknown name gets an empty document
    ''' stored under it. The bar stays disabled while this runs so that clicks cannot start a second
    ''' switch.
    ''' </summary>
    Private Sub s_el(ByVal nam As String)
        'select element name
        Bar1.Enabled = False
        For i As Integer = 0 To Bar1.Items.Count - 1
            If istoolbutton(Bar1.Items(i)) Then
                Dim bt As ToolStripButton = Bar1.Items(i)
                If bt.Name = nam Then
                    bt.Checked = True
                    Smenu_sel = bt
                Else
                    bt.Checked = False
                End If
            End If
        Next

        If docs.var_exists(nam) Then
            curent = nam
            bod = True
            RichTextBox1.Rtf = docs.var_get(nam)
            bod = False
            modify_color = True
        Else
            curent = nam
            ' bod is True only while the box is rewritten by code, here and in s_new and R_par.
            bod = True
            RichTextBox1.Text = ""
            docs.var_add(nam, RichTextBox1.Rtf)
            bod = False
            modify_color = True
        End If
        Bar1.Enabled = True

        RaiseEvent window_change()
    End Sub

    ''' <summary>
    ''' Increments last before building the name, so the first new document after a counter of 2 is
    ''' the DefaultDocument setting followed by 3.rtf, and its button name adds _3. A non-empty file
    ''' is recorded in sav under the button name, so save writes there without asking.
    ''' </summary>
    Private Sub s_new(Optional ByVal name As String = "", Optional ByVal file As String = "")
        'start a new document or open a site

        Dim t As New ToolStripButton
        last += 1
        curent = t.Name

        If name = "" Then
            name = My.Settings.DefaultDocument & last & ".rtf"
            bod = True
            RichTextBox1.Text = ""
            bod = False
        End If

        t.Name = name & "_" & last
        t.Text = name
        If file <> "" Then sav.var_add(t.Name, file)
        t.Image = ImgList.Images(0)
        t.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        ' MouseUp rather than Click, so that bt_click can tell a right-click that opens the
        ' context menu.
        AddHandler t.MouseUp, AddressOf bt_click

        docs.var_add(name, RichTextBox1.Rtf)
        Bar1.Items.Add(t)
        s_el(t.Name)
    End Sub


    ''' <summary>
    ''' A trailing "*" on a button's text marks unsaved changes; b adds it once and False strips it,
    ''' so repeated calls don't stack stars.
    ''' </summary>
    Private Sub s_mod(ByVal name As String, ByVal b As Boolean)
        For Each it As ToolStripItem In Bar1.Items
            If it.Name = name Then
                Dim m As Boolean
                If Mid(it.Text, Len(it.Text)) = "*" Then m = True Else m = False
                If Not m And b Then
                    it.Text &= "*"
                End If
                If m And Not b Then
                    it.Text = Mid(it.Text, 1, Len(it.Text) - 1)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when no button has this name, as the function then ends without a Return.
    ''' </summary>
    Private Function s_ismod(ByVal name As String) As Boolean
        For Each it As ToolStripItem In Bar1.Items
            If it.Name = name Then
                If Mid(it.Text, Len(it.Text)) = "*" Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next
    End Function


#End Region

#Region "Select_Menu"
    ''' <summary>
    ''' Once set, the cached button is returned; only before the first set is Bar1 searched for the
    ''' button whose name equals curent.
    ''' </summary>
    Private Property Smenu_sel() As ToolStripButton
        Get
            'procedure vide evite des erreures
            If _Smenu_sel IsNot Nothing Then Return _Smenu_sel
            If _Smenu_sel Is Nothing Then
                For Each b As ToolStripButton In Bar1.Items
                    If b.Name = curent Then _Smenu_sel = b : Return b
                Next
            End If
            Return _Smenu_sel
        End Get
        Set(ByVal value As ToolStripButton)

            _Smenu_sel = value

            ' The save menu captions follow whichever button was picked last.
            SavenameToolStripMenuItem.Text = "Save " & value.Text
            SavenameAsToolStripMenuItem.Text = "Save " & value.Text & " as ..."
        End Set
    End Property

#End Region

#Region "Item_Bt_Setup"
    ''' <summary>
    ''' Picks the clicked button as the target of Save12 and Close1 without switching the box's
    ''' content; Bar1_ItemClicked does the switch.
    ''' </summary>
    Private Sub bt_click(ByVal sender As Object, ByVal e As MouseEventArgs)
        If istoolbutton(sender) Then
            Smenu_sel = sender
            Save12.Text = "save " & Smenu_sel.Text
            Close1.Text = "close " & Smenu_sel.Text
            If e.Button = Windows.Forms.MouseButtons.Right Then Smenu.Show(Cursor.Position)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Copies the box into docs under the current name. Callers that switch documents through s_el
    ''' should call this first, or edits made since the last load are lost.
    ''' </summary>
    Public Sub rref()
        'sauvgarder le contenu du document pour eviter de le perdre
        If curent <> "" Then docs.var_add(curent, RichTextBox1.Rtf)
    End Sub

#Region "Functions"
    ''' <summary>
    ''' Compares by reference. If the item is not on the strip, the function ends without a Return
    ''' and gives 0.
    ''' </summary>
    Private Function get_index(ByVal tool As ToolStrip, ByVal it As ToolStripItem) As Integer
        For i As Integer = 0 To tool.Items.Count - 1
            If tool.Items(i) Is it Then
                Return i
            End If
        Next
    End Function
    ''' <summary>
    ''' Counts occurrences as the number of Split pieces minus one: "a{b{c" split on "{" gives three
    ''' pieces, so 2. Empty source gives 0.
    ''' </summary>
    Public Function get_count(ByVal source As String, ByVal item As String) As Integer
        Dim ar() As String
        ar = Split(source, item)
        Return UBound(ar)
    End Function
    ''' <summary>
    ''' Collects the characters after the first match of begin until the ends character that
    ''' balances it. Each later copy of begin's last character raises the depth p and each ends
    ''' lowers it. For "a{b{c}d}e" with begin "a{" and ends "}", the inner pair takes p to 1 and
    ''' back, and the result is "b{c}d". ends is compared one character at a time, so it must be a
    ''' single character.
    ''' </summary>
    Public Function getin(ByVal source As String, ByVal begin As String, ByVal ends As String, Optional ByVal index As Integer = 0, Optional ByVal withstartend As Boolean = False) As String
        Dim text As String = ""
        Dim p As Integer = -index
        Dim ch_b As Char = Mid(begin, Len(begin))
        Dim start As Boolean = False
        Dim start_w As Boolean = False
        For i As Integer = 1 To Len(source)
            If start And Not start_w Then text &= Mid(source, i, 1)
            If start And Mid(source, i, 1) = ch_b Then
                p += 1
            End If
            If start And Mid(source, i, 1) = ends Then
                If p = 0 Then
                    start_w = True
                    start = False
                    text = Mid(text, 1, Len(text) - Len(ends))
                    Exit For
                Else
                    If p > 0 Then p -= 1
                End If
            End If
            If Mid(source, i, Len(begin)) = begin Then
                start = True
                ' Moving the loop variable past the rest of begin makes collection start right
                ' after it.
                If Len(begin) > 1 Then i += Len(begin) - 1
            End If
        Next
        Return text
    End Function
#End Region


    ''' <summary>
    ''' Case-insensitive search that also counts overlapping hits, so "aa" in "aaa" gives two.
    ''' Searching "ab" in "xAbab" finds 1-based positions 2 and 4, stored as starts 1 and 3 with
    ''' length 2. Because the list ends with a line break, the last Split piece is empty and the
    ''' final entry of mm is left unfilled. An empty source always means the box text.
    ''' </summary>
    Public Function get_pos(ByVal text As String, Optional ByVal source As String = "") As pos()
        Dim txt As String
        If source = "" Then txt = RichTextBox1.Text Else txt = source
        Dim list As String = ""
        Dim l() As String
        For i As Integer = 1 To Len(txt)
            If Mid(txt, i, Len(text)).ToLower = text.ToLower Then
                list &= i & "◙" & Len(text) & vbCrLf
            End If
        Next
        l = Split(list, vbCrLf)

        Dim mm As pos()
        Dim m() As String
        ReDim mm(UBound(l))
        For i As Integer = 0 To UBound(l)
            m = Split(l(i), "◙")
            If UBound(m) > 0 Then
                mm(i).start = m(0) - 1
                mm(i).lengh = m(1)
            End If
        Next
        Return mm
    End Function
    ''' <summary>
    ''' Returns the part after the last "\" or system separator, or the whole string if there is none.
    ''' </summary>
    Private Function g_name(ByVal source As String) As String
        Dim res() As String = Split(Replace(source, "\", IO.Path.DirectorySeparatorChar), IO.Path.DirectorySeparatorChar)
        Return res(UBound(res))
    End Function


#End Region


    ''' <summary>
    ''' ItemClicked follows every click, including the MouseUp that bt_click handles, so a
    ''' left-click both targets and shows the document.
    ''' </summary>
    Private Sub Bar1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Bar1.ItemClicked
        Bar1.Enabled = False
        curent = e.ClickedItem.Name
        s_el(curent)
        Bar1.Enabled = True
    End Sub


    ''' <summary>
    ''' Closes the button chosen through the context menu, not necessarily the one shown. Closing
    ''' the last document clears docs and sav and opens a fresh empty one; otherwise the document's
    ''' text and path are dropped and the first remaining button is shown.
    ''' </summary>
    Private Sub Close1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close1.Click
        Dim index As Integer = get_index(Bar1, Smenu_sel)
        Dim name As String = Bar1.Items(index).Name
        Bar1.Items.RemoveAt(index)
        If Bar1.Items.Count = 0 Then
            docs.int()
            sav.int()
            s_new()

        Else
            docs.var_delete(name)
            sav.var_delete(name)
            curent = Bar1.Items(0).Name
            s_el(Bar1.Items(0).Name)
        End If


    End Sub

    Private Sub Save12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Save12.Click
        save(Smenu_sel.Name, Smenu_sel.Text)
    End Sub

    ''' <summary>
    ''' Loads the document into the box, because SaveFile writes the box's content, then reloads the
    ''' one that was showing. What is written is what docs holds for name. With a known path, its
    ''' extension picks the format. Without one, the dialog's FilterIndex picks it.
    ''' </summary>
    Public Sub save(ByVal name As String, ByVal text As String)
        Dim s As String = curent
        s_el(name)
        If sav.var_exists(name) Then
            Dim l As RichTextBoxStreamType = RichTextBoxStreamType.RichText
            Dim tx As String = sav.var_get(name)
            ' The last three characters of the path pick the format; any other ending is written
            ' as Unicode plain text. Paths ending in 1sf or 2sf go to save_encrypted.
            Select Case Mid(tx, Len(tx) - 2).ToLower
                Case "txt", "ini"
                    l = RichTextBoxStreamType.PlainText
                Case "rtf", "doc"
                    l = RichTextBoxStreamType.RichText
                Case "1sf", "2sf"
                    save_encrypted(False)
                    s_el(s)
                    Exit Sub
                Case Else
                    l = RichTextBoxStreamType.UnicodePlainText
            End Select
            RichTextBox1.SaveFile(tx, l)
            s_mod(name, False)
        Else
            Save1.FileName = Replace(text, "*", "")
            If Save1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Filter index minus one is taken as a stream type: index 1 gives RichText and 2
                ' gives PlainText. Indexes 3 and 4 are remapped below.
                Dim l As RichTextBoxStreamType = Save1.FilterIndex - 1
                If Save1.FilterIndex = 3 Then l = RichTextBoxStreamType.UnicodePlainText
                If Save1.FilterIndex = 4 Then l = RichTextBoxStreamType.PlainText
                s_mod(name, False)
                sav.var_add(name, Save1.FileName)
                ' After saving, the button shows only the file name part of the path.
                Smenu_sel.Text = g_name(Save1.FileName)
                RichTextBox1.SaveFile(Save1.FileName, l)
            End If
        End If
        s_el(s)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        R_par()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        s_new()
    End Sub

    ''' <summary>
    ''' Multiselect is on only for this dialog and is turned off again afterwards, so other uses of
    ''' Open1 take one file. Files are opened in the order the dialog returns.
    ''' </summary>
    Private Sub OpenNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenNewToolStripMenuItem.Click
        Open1.Multiselect = True
        If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each f As String In Open1.FileNames
                open(f)
            Next
        End If
        Open1.Multiselect = False
    End Sub

#Region "Barcode_Braquet"
    ''' <summary>
    ''' Compares counts of each opening and closing bracket kind; equal counts don't prove correct
    ''' nesting. When several kinds differ, the status shows the last one checked, ( ). Indentation
    ''' runs only when all three balance.
    ''' </summary>
    Private Sub R_par()
        Status1.Text = "Cheking Braquet ..."
        Dim b As Boolean = False

        If get_count(RichTextBox1.Text, "{") <> get_count(RichTextBox1.Text, "}") Then
            b = True
            Status1.Text = "Braquet error: {}"
        End If
        If get_count(RichTextBox1.Text, "[") <> get_count(RichTextBox1.Text, "]") Then
            b = True
            Status1.Text = "Braquet error: []"
        End If
        If get_count(RichTextBox1.Text, "(") <> get_count(RichTextBox1.Text, ")") Then
            b = True
            Status1.Text = "Braquet error: ()"
        End If
        If b = False Then
            Status1.Text = "Redy."
        End If

        If b = False Then
            bod = True
            bra()
            bod = False
        End If
        If b = False Then Status1.Text = "Redy."
    End Sub
    ''' <summary>
    ''' Works on an offscreen copy so the visible box is replaced in one assignment, then puts the
    ''' caret back. All indents are reset to 0 first. Each {} or [] pair then adds 20 pixels of
    ''' indent to the paragraphs its inner range reaches.
    ''' </summary>
    Private Sub bra()
        Status1.Text = "Performing Braquet Form ..."

        F_Code_change()
        Dim r As New RichTextBox
        r.Rtf = RichTextBox1.Rtf
        Dim Cur As Integer = RichTextBox1.SelectionStart
        Dim h As New Hashtable
        r.SelectAll()
        r.SelectionIndent = 0
        For i As Integer = 1 To Len(r.Text)
            ' F_Bra maps both ends of a pair, so h marks the partner as done; otherwise the
            ' closing bracket would be taken as the start of another pair.
            If F_Bra.Contains(i) And Not h.Contains(i) Then
                h(i) = 1
                h(F_Bra(i)) = 1
                Dim ts As Integer = i + 1
                Dim te As Integer = F_Bra(i) - 1

                r.SelectionStart = ts
                r.SelectionLength = te - ts
                r.SelectionIndent += 20
            End If
        Next
        RichTextBox1.Rtf = r.Rtf
        r.Dispose()
        RichTextBox1.SelectionStart = Cur
        Status1.Text = "Redy."
    End Sub
    ''' <summary>
    ''' SelectionStart is 0-based, so a caret value that is a key in F_Code_h means the character
    ''' just before the caret is a bracket. In "a{b}" with the caret after "{", the key 2 maps to 4,
    ''' and indices 1 and 3 are bolded. F_Code_last keeps those 0-based indices so the next caret
    ''' move can undo the bolding.
    ''' </summary>
    Private Sub F_Code_cursor()
        If F_Code_h.ContainsKey(RichTextBox1.SelectionStart) And RichTextBox1.SelectionLength = 0 Then

            Dim s As Integer = RichTextBox1.SelectionStart
            Dim d As Integer = F_Code_h(s)


            With RichTextBox1

                ' With sel_ch False, F_Code_change does nothing while this method moves the
                ' selection around.
                sel_ch = False
                .SelectionStart = d - 1
                .SelectionLength = 1
                .SelectionFont = New Font(.SelectionFont, FontStyle.Bold)
                .SelectionStart = s - 1
                .SelectionLength = 1
                .SelectionFont = New Font(.SelectionFont, FontStyle.Bold)
                ' Ending with an empty regular selection at the caret keeps newly typed text from
                ' being bold.
                .SelectionLength = 0
                .SelectionStart = s
                .SelectionFont = New Font(.SelectionFont, FontStyle.Regular)
                sel_ch = True

                F_Code_B = True
                F_Code_last.a = s - 1
                F_Code_last.b = d - 1

            End With


        ElseIf F_Code_B Then

            With RichTextBox1

                sel_ch = False
                Dim e As Integer = F_Code_last.b
                Dim s As Integer = F_Code_last.a
                Dim pos As Integer = .SelectionStart
                ' Mono types on in the bracket's bold, so a character typed right after the pair
                ' is made regular with it.
                If pos = Math.Max(s, e) + 2 Then
                    ' With brackets at indices 1 and 3, a caret at 5 means one character was typed
                    ' at index 4, so e becomes 4 and the reset covers indices 1 to 4.
                    If s < e Then e += 1 Else s += 1
                End If

                ' The reset covers everything from one bracket to the other, so any bold text
                ' between them also becomes regular. The first bracket's font gives the face and
                ' size, as a range that mixes bold and regular may have no SelectionFont (Mono).
                .SelectionStart = Math.Min(s, e)
                .SelectionLength = 1
                Dim f As Font = .SelectionFont
                If s < e Then
                    .SelectionStart = s
                    .SelectionLength = e - s + 1
                    .SelectionFont = New Font(f, FontStyle.Regular)
                    .SelectionLength = 0
                    .SelectionStart = pos
                Else
                    .SelectionStart = e
                    .SelectionLength = s - e + 1
                    .SelectionFont = New Font(f, FontStyle.Regular)
                    .SelectionLength = 0
                    .SelectionStart = pos
                End If
                F_Code_B = False
                F_Code_last.a = 0
                F_Code_last.b = 0
                sel_ch = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the bracket maps from scratch, using 1-based positions mapped both ways. For
    ''' "a{b}", the "{" at position 2 and getin's content "b" give a closing position of 1 + 2 + 1 =
    ''' 4. Parentheses go only into F_Code_h, so they are highlighted but never indented. Each
    ''' bracket rescans the text from its start.
    ''' </summary>
    Private Sub F_Code_change()
        Dim txt As String
        If sel_ch Then

            F_Code_h = New Hashtable
            F_Bra = New Hashtable
            txt = RichTextBox1.Text

            For i As Integer = 1 To Len(txt)

                'brackets
                If Mid(txt, i, 1) = "{" Then

                    Dim c As String = Mid(txt, 1, i)
                    Dim s As String = getin(txt, c, "}")
                    ' An empty result, such as from "{}", ends the scan, so brackets after that
                    ' point get no entries.
                    If s = "" Then Exit Sub
                    Dim e As Integer = Len(s) + Len(c) + 1

                    Dim st_p As Integer = Len(c)
                    F_Code_h(st_p) = e
                    F_Code_h(e) = st_p
                    F_Bra(st_p) = e
                    F_Bra(e) = st_p

                End If

                If Mid(txt, i, 1) = "(" Then

                    Dim c As String = Mid(txt, 1, i)
                    Dim s As String = getin(txt, c, ")")
                    If s = "" Then Exit Sub
                    Dim e As Integer = Len(s) + Len(c) + 1

                    Dim st_p As Integer = Len(c)
                    F_Code_h(st_p) = e
                    F_Code_h(e) = st_p

                End If


                If Mid(txt, i, 1) = "[" Then

                    Dim c As String = Mid(txt, 1, i)
                    Dim s As String = getin(txt, c, "]")
                    If s = "" Then Exit Sub
                    Dim e As Integer = Len(s) + Len(c) + 1

                    Dim st_p As Integer = Len(c)
                    F_Code_h(st_p) = e
                    F_Code_h(e) = st_p
                    F_Bra(st_p) = e
                    F_Bra(e) = st_p

                End If
            Next



        End If

    End Sub
#End Region
End Class
