' Event handlers and helpers for the rich-text editor: opening files, the find panel, the
' formatting, indent and zoom buttons, and named presets of formatted text. Opening reads a file
' into RichTextBox1, and protected files pass through one or two DecodeText layers before being
' assigned as RTF. The find panel's open state is mirrored between FindToolStripMenuItem and
' ToolStripButton2. Button1 fills ListView1 with match positions, and
' ListView1_SelectedIndexChanged turns those back into selections. Presets are RTF snippets kept
' in the preset store and shown as Preset1 menu items whose clicks all go to it_click; they can be
' saved to and loaded from a text file of separated records.
Imports System.IO
Imports MultiDoc_web.TextEncode

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents _Smenu_sel As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Does nothing when the path does not exist. The extension is taken as the last three
    ''' characters and compared without regard to case, so "NOTES.1SF" counts as protected.
    ''' </summary>
    Public Sub open(ByVal file As String)
        Dim fpath As String = file
        ' For "C:\notes.2sf" (length 12), Mid starts at position 10 and takes three characters,
        ' giving "2sf".
        Dim filt As String = Mid(file, Len(file) - 2, 3)
        If IO.File.Exists(fpath) Then
            If filt.ToLower = "1sf" Or filt.ToLower = "2sf" Then
                ' s_new runs before the password prompt, so it happens even when the password is
                ' then refused.
                s_new(g_name(fpath), fpath)
                Dim dr As New StreamReader(file)
                ' The prompt comes before any decoding. An empty answer, which is also what
                ' InputBox gives on Cancel, ends the method at the check below.
                Dim pass As String = InputBox("This file is protected by a password" + vbCrLf + _
                              "Please enter the corect password", "Need password to continue")
                Dim buf As String = dr.ReadToEnd
                dr.Close()
                ' A "2sf" file has an extra outer layer keyed by the volume serial number of the
                ' drive holding it. That layer is removed first, then the password layer.
                If filt.ToLower = "2sf" Then
                    Dim ser As String = ""
                    For Each d As DriveInfo In System.IO.DriveInfo.GetDrives
                        ' Drives are matched by their first letter only. "D:\x.2sf" matches the
                        ' drive whose root is "D:\". A path with no drive letter matches none, so
                        ' ser stays empty.
                        If Mid(d.RootDirectory.FullName, 1, 1).ToLower = Mid(file, 1, 1).ToLower Then
                            ser = GetVolumeSerialNumber(d.Name)
                            Exit For
                        End If
                    Next
                    ' With no serial found, the volume layer is skipped and only the password
                    ' layer is decoded.
                    If Not ser = "" Then
                        Dim fc As New DecodeText(buf, ser)
                        buf = fc.decode
                    End If
                End If
                If pass = "" Then
                    MsgBox("Password invalid"): Exit Sub
                End If

                Dim a As New DecodeText(buf, pass)

                buf = a.decode
                ' A wrong password yields text that is not valid RTF, so the Rtf setter throws and
                ' this message is the only sign of it. Execution still continues to r_add and
                ' s_mod below.
                Try
                    RichTextBox1.Rtf = buf
                Catch
                    MsgBox("Invalid password")
                End Try
                ' Protected files go on to the recent list and the modified mark below, as the
                ' other files do.
            Else
                s_new(g_name(fpath), fpath)

                ' The formats are tried in turn: RichText, then PlainText, then UnicodePlainText.
                ' An error from the last one is not caught. A file that does not begin as RTF is
                ' refused as RichText here, as Windows' LoadFile does and Mono's does not.
                Try
                    If Not IO.File.ReadAllText(fpath).StartsWith("{\rtf") Then Throw New FormatException
                    RichTextBox1.LoadFile(fpath, RichTextBoxStreamType.RichText)
                Catch ex As Exception
                    Try
                        RichTextBox1.LoadFile(fpath, RichTextBoxStreamType.PlainText)
                    Catch
                        RichTextBox1.LoadFile(fpath, RichTextBoxStreamType.UnicodePlainText)
                    End Try
                End Try


            End If
            ' This is reached for every existing file except a protected one opened with an empty
            ' password.
            r_add(g_name(fpath), fpath)
            ' Loading raises TextChanged, whose handler calls s_mod(curent, True) unless bod is
            ' set. Calling s_mod with False last leaves the freshly opened file unmarked.
            s_mod(curent, False)

        End If
    End Sub
    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        RichTextBox1.Copy()
    End Sub
    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click
        RichTextBox1.Paste()
    End Sub
    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem1.Click
        RichTextBox1.Cut()
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        RichTextBox1.SelectAll()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Runs for programmatic loads as well as typing. rref always runs first, and the code-mode
    ''' refresh only runs when Text_type is code.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        rref()
        If Not bod Then s_mod(curent, True)
        If Text_type = Text_type_enum.code Then F_Code_change()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' The current selection is kept so that s_el(cur) can restore it at the end, whether or
        ' not the dialog was confirmed.
        Dim cur As String = curent
        s_el(Smenu_sel.Name)
        ' If a path is already stored under this name, the dialog starts with it.
        If sav.var_exists(Smenu_sel.Name) Then
            Save1.FileName = sav.var_get(Smenu_sel.Name)
        End If

        If Save1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen path is stored under the name, so the next Save As starts there.
            sav.var_add(Smenu_sel.Name, Save1.FileName)
            Smenu_sel.Text = g_name(Save1.FileName)
            ' FilterIndex is 1-based, but the value is cast to RichTextBoxStreamType, which starts
            ' at 0. The first filter entry therefore saves as RichText (0) and the second as
            ' PlainText (1), so the filter order must follow the enum order.
            RichTextBox1.SaveFile(Save1.FileName, Save1.FilterIndex - 1)

        End If
        s_el(cur)
    End Sub

    Private Sub ToolStripDropDownButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click
        ' The check marks are read from the controls each time the drop-down opens instead of
        ' being stored separately.
        WordWrapToolStripMenuItem.Checked = RichTextBox1.WordWrap
        If SplitContainer2.Panel1Collapsed = False Then
            RapidToolsToolStripMenuItem.Checked = True
        Else
            RapidToolsToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        If RichTextBox1.WordWrap = True Then
            RichTextBox1.WordWrap = False
        Else
            RichTextBox1.WordWrap = True
        End If
        WordWrapToolStripMenuItem.Checked = RichTextBox1.WordWrap
    End Sub

    ''' <summary>
    ''' HideSelection follows the panel's collapsed state. While the panel is open, the selection
    ''' stays highlighted even when focus is in ListView1, so picked matches remain visible.
    ''' </summary>
    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        If FindToolStripMenuItem.Checked = True Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
        End If
        RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
        ToolStripButton2.Checked = FindToolStripMenuItem.Checked
        ' Closing the panel discards the results and the search text.
        If ToolStripButton2.Checked = False Then
            ListView1.Items.Clear()
            TextBox1.Text = ""
            No1.Text = "No."
        End If
        ' Only a selection longer than one character pre-fills the search box.
        If RichTextBox1.SelectionLength > 1 Then
            TextBox1.Text = RichTextBox1.SelectedText
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Entries of pos with length 0 are treated as "no match". A single such entry produces the
        ' NotFound row.
        Dim pos() As pos = get_pos(TextBox1.Text, RichTextBox1.Text)
        ListView1.Items.Clear()
        Dim slct As Integer = RichTextBox1.SelectionStart
        ' Each candidate is selected in the box so its text can be read back. Only candidates
        ' equal to the search text, ignoring case, are listed. The row label uses the index I, so
        ' numbering skips candidates that are filtered out.
        For I As Integer = 0 To UBound(pos)
            If pos(I).lengh > 0 Then
                Dim a As New ListViewItem(I & " (" & TextBox1.Text & ")")
                ' Start and length go into sub-items 1 and 2, which ListView1_SelectedIndexChanged
                ' reads back by position.
                a.SubItems.Add(pos(I).start)
                a.SubItems.Add(pos(I).lengh)
                With RichTextBox1
                    .SelectionStart = pos(I).start
                    .SelectionLength = pos(I).lengh
                End With
                Dim p As String = RichTextBox1.SelectedText
                If p.ToLower = TextBox1.Text.ToLower Then ListView1.Items.Add(a)
            Else
                ' The NotFound row is added only when pos has exactly one entry. Its zero length
                ' makes ListView1_SelectedIndexChanged ignore it.
                If UBound(pos) = 0 Then
                    Dim a As New ListViewItem("NotFound(" & TextBox1.Text & ")")
                    a.SubItems.Add(0)
                    a.SubItems.Add(0)
                    ListView1.Items.Add(a)
                End If

            End If

        Next
        ListView1.Focus()
        ' The loop moved the selection, so the caret is put back at its earlier start with nothing
        ' selected.
        RichTextBox1.SelectionStart = slct
        RichTextBox1.SelectionLength = 0
        ' The count is of list rows, so a NotFound row shows as Total:1.
        No1.Text = "No.   Total:" & ListView1.Items.Count

    End Sub


    ''' <summary>
    ''' Escape closes the panel and clears the results. Any other key is passed on to
    ''' RichTextBox1_KeyDown so that editor shortcuts still work while the list has focus.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Escape Then
            SplitContainer1.Panel2Collapsed = True
            FindToolStripMenuItem.Checked = False
            RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
            RichTextBox1.Focus()
            No1.Text = "No."
            ListView1.Items.Clear()
            TextBox1.Text = ""
        Else
            RichTextBox1_KeyDown(sender, e)
        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            Dim nlistitems As ListViewItem = ListView1.SelectedItems(0)
            ' The sub-item texts were written from integers in Button1_Click, so CInt converts
            ' them back.
            Dim slect As Integer = CInt(nlistitems.SubItems(1).Text)
            Dim lngth As Integer = CInt(nlistitems.SubItems(2).Text)
            ' A zero-length row, such as NotFound, leaves the selection unchanged.
            If Not lngth = 0 Then
                RichTextBox1.SelectionStart = slect
                RichTextBox1.SelectionLength = lngth
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SplitContainer1.Panel2Collapsed = True
        FindToolStripMenuItem.Checked = False


    End Sub

    ''' <summary>
    ''' Protected text can be selected but not edited in the RichTextBox.
    ''' </summary>
    Private Sub C_Lock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Lock.Click
        RichTextBox1.SelectionProtected = C_Lock.Checked


    End Sub

    ''' <summary>
    ''' Same logic as FindToolStripMenuItem_Click, with the roles of the button and the menu item
    ''' swapped, so the two stay in step whichever is used.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ToolStripButton2.Checked = True Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
        End If
        RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
        FindToolStripMenuItem.Checked = ToolStripButton2.Checked
        If ToolStripButton2.Checked = False Then
            ListView1.Items.Clear()
            TextBox1.Text = ""
            No1.Text = "No."
        End If
        If RichTextBox1.SelectionLength > 1 Then
            TextBox1.Text = RichTextBox1.SelectedText
        End If

    End Sub

    Private Sub CustomiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomiseToolStripMenuItem.Click
        Dim a As New Costum1
        a.Show()

    End Sub

    ''' <summary>
    ''' Enter runs the search. Button1_Click uses neither of its arguments, so Nothing is passed.
    ''' Escape closes the panel but keeps the results and the search text.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            Button1_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Escape Then
            SplitContainer1.Panel2Collapsed = True
            FindToolStripMenuItem.Checked = False
            RichTextBox1.HideSelection = SplitContainer1.Panel2Collapsed
            RichTextBox1.Focus()
            No1.Text = "No."
        Else
            RichTextBox1_KeyDown(sender, e)
        End If


    End Sub


    Private Sub WordStatisticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordStatisticToolStripMenuItem.Click
        Dim a As New Word
        a.Show()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        RichTextBox1.ShowSelectionMargin = CheckBox1.Checked

    End Sub



    ''' <summary>
    ''' Keep1 acts as a one-slot store for a format: its whole text takes on the font, colours and
    ''' alignment of RichTextBox1's current selection.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Keep1.SelectAll()
        Keep1.SelectionFont = RichTextBox1.SelectionFont
        Keep1.SelectionColor = RichTextBox1.SelectionColor
        Keep1.SelectionBackColor = RichTextBox1.SelectionBackColor
        Keep1.SelectionAlignment = RichTextBox1.SelectionAlignment
        Keep1.SelectionLength = 0

    End Sub



    ''' <summary>
    ''' The reverse of Button9: the format held in Keep1 is applied to RichTextBox1's current
    ''' selection.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Keep1.SelectAll()
        RichTextBox1.SelectionFont = Keep1.SelectionFont
        RichTextBox1.SelectionColor = Keep1.SelectionColor
        RichTextBox1.SelectionBackColor = Keep1.SelectionBackColor
        RichTextBox1.SelectionAlignment = Keep1.SelectionAlignment
        RichTextBox1.SelectionLength = 0

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The indent changes in steps of 15, and M_TabSpc shows the resulting value.
        RichTextBox1.SelectionIndent += 15
        RichTextBox1.Focus()
        M_TabSpc.Text = "Tab Spacing(" & RichTextBox1.SelectionIndent & ")"

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Decreases only from 15 or more, so the indent never goes below zero. 20 becomes 5, and 5
        ' stays 5.
        If Not RichTextBox1.SelectionIndent < 15 Then

            RichTextBox1.SelectionIndent -= 15
        End If
        RichTextBox1.Focus()
        M_TabSpc.Text = "Tab Spacing(" & RichTextBox1.SelectionIndent & ")"

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Steps up only while below 63. From whole values the highest reached is 63, and 62.5
        ' would become 63.5.
        If Not RichTextBox1.ZoomFactor >= 63 Then
            RichTextBox1.ZoomFactor += 1
        End If
        RichTextBox1.Focus()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Steps down unless the factor is exactly 1. From whole values the lowest reached is 1.
        If Not RichTextBox1.ZoomFactor = 1 Then
            RichTextBox1.ZoomFactor -= 1
        End If
        RichTextBox1.Focus()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        RichTextBox1.SelectionIndent = 0
        RichTextBox1.Focus()
        M_TabSpc.Text = "Tab Spacing(" & RichTextBox1.SelectionIndent & ")"

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        RichTextBox1.ZoomFactor = 1
        RichTextBox1.Focus()

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        RichTextBox1.BulletIndent += 15
        M_BuletSpc.Text = "Bullet Spc(" & RichTextBox1.BulletIndent & ")"
        RichTextBox1.Focus()

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Decreases only if the result stays at least 1. 16 becomes 1, and 10 stays 10.
        If Not RichTextBox1.BulletIndent - 15 < 1 Then
            RichTextBox1.BulletIndent -= 15
        End If
        M_BuletSpc.Text = "Bullet Spc(" & RichTextBox1.BulletIndent & ")"
        RichTextBox1.Focus()

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Resets to 1, the same floor that Button13 keeps.
        RichTextBox1.BulletIndent = 1
        M_BuletSpc.Text = "Bullet Spc(" & RichTextBox1.BulletIndent & ")"
        RichTextBox1.Focus()

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        SplitContainer2.Panel1Collapsed = True
        ' Toolshow is visible exactly when the tool panel is collapsed, giving a way to reopen it.
        Toolshow.Visible = SplitContainer2.Panel1Collapsed
        RichTextBox1.Focus()

    End Sub

    Private Sub RapidToolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RapidToolsToolStripMenuItem.Click
        If RapidToolsToolStripMenuItem.Checked = True Then
            SplitContainer2.Panel1Collapsed = False
        Else
            SplitContainer2.Panel1Collapsed = True
        End If
        Toolshow.Visible = SplitContainer2.Panel1Collapsed
        RichTextBox1.Focus()

    End Sub

    Private Sub Col_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Col_Text.Click
        ' The dialog opens on the selection's current colour, and the button's back colour shows
        ' the chosen one.
        Color1.Color = RichTextBox1.SelectionColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionColor = Color1.Color
            Col_Text.BackColor = Color1.Color
        End If

    End Sub

    Private Sub Col_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Col_Back.Click
        Color1.Color = RichTextBox1.SelectionBackColor
        If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionBackColor = Color1.Color
            Col_Back.BackColor = Color1.Color
        End If

    End Sub

    Private Sub Keep1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Keep1.TextChanged
        ' Keeps Keep1's text fixed as "FONT". The assignment raises TextChanged once more, but the
        ' text then matches, so there is no further recursion.
        If Not Keep1.Text = "FONT" Then Keep1.Text = "FONT"
    End Sub

#Region "Advanced Tools"
    ''' <summary>
    ''' Shared Click handler for every preset menu item. The item's Name is the key into preset, and
    ''' the stored RTF replaces the selection or is inserted at the caret.
    ''' </summary>
    Private Sub it_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a As ToolStripItem = CType(sender, ToolStripItem)
        Dim buf As String = preset.var_get(a.Name)
        RichTextBox1.SelectedRtf = buf
    End Sub

    ''' <summary>
    ''' Handles Button15, despite its name.
    ''' </summary>
    Private Sub Preset_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        add()

    End Sub
    ''' <summary>
    ''' Checked names in Dialog1 are removed from Preset1 after OK. Each list item's Name carries
    ''' the preset name.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim a As New Dialog1
        For Each B As ToolStripItem In Preset1.DropDownItems
            Dim z As New ListViewItem
            z.Name = B.Name
            z.SubItems.Add(B.Name)
            a.ListView1.Items.Add(z)
        Next
        If a.ShowDialog = Windows.Forms.DialogResult.OK Then

            For Each B As ListViewItem In a.ListView1.CheckedItems()
                del(B.Name)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Removes the first menu item with that name. Leaving right after the removal also avoids
    ''' continuing a For Each over the collection that was just changed.
    ''' </summary>
    Private Sub del(ByVal name As String)
        For Each B As ToolStripItem In Preset1.DropDownItems
            If B.Name = name Then
                Preset1.DropDownItems.Remove(B)
                Exit Sub
            End If
        Next


    End Sub
    ''' <summary>
    ''' An empty name, including Cancel, does nothing. The RTF and plain text of the selection are
    ''' taken before the confirmation box can change focus.
    ''' </summary>
    Private Sub add()
        Dim a As String = InputBox("Enter the name for new preset", "Enter Name")
        If Not a = "" Then
            Dim rtf As String = RichTextBox1.SelectedRtf
            Dim ts As String = RichTextBox1.SelectedText
            If Not preset.var_exists(a) Then
                preset.var_add(a, rtf)
            Else
                ' On Yes, the stored RTF is replaced and the old menu item removed, so each name
                ' keeps a single item. On No, nothing changes.
                If MsgBox(a & " is alredy in use, Remplace it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    preset.var_add(a, rtf)
                    For Each B As ToolStripItem In Preset1.DropDownItems
                        ' Exit For is needed because the collection being looped over was just
                        ' changed.
                        If B.Name = a Then Preset1.DropDownItems.Remove(B) : Exit For
                    Next
                Else
                    Exit Sub
                End If
            End If
            With Preset1.DropDownItems
                Dim it As New ToolStripMenuItem
                it.Text = a
                it.Name = a
                ' The tooltip shows the plain text of the preset.
                it.ToolTipText = ts
                AddHandler it.Click, AddressOf it_click
                Preset1.DropDownItems.Add(it)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Writes the checked presets as records of the form name◙rtf♂. For example, a preset "Title"
    ''' becomes "Title◙{\rtf1...}♂".
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim buf As String = ""
        Dim di As New Dialog1
        di.C_Type.Text = "save"
        For Each B As ToolStripItem In Preset1.DropDownItems
            Dim z As New ListViewItem
            z.Name = B.Name
            z.SubItems.Add(B.Name)
            di.ListView1.Items.Add(z)
        Next
        If di.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each B As ListViewItem In di.ListView1.CheckedItems()
                buf = buf & B.Name & "◙" & preset.var_get(B.Name) & "♂"
            Next
        End If
        ' The save dialog opens whether or not the selection dialog was confirmed. With nothing
        ' selected, buf stays empty and an empty file is written.
        Dim sav As New SaveFileDialog
        sav.DefaultExt = "preset"
        sav.Title = "Save Preset"
        If sav.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(sav.FileName) Then File.Delete(sav.FileName)
            Dim wri As New StreamWriter(File.Create(sav.FileName))
            wri.Write(buf)
            wri.Close()

        End If

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim os As New OpenFileDialog
        os.Title = "Open Preset"
        os.DefaultExt = "preset"
        ' .rtf and .doc files contain no ♂, so preset_load treats each one as a single preset.
        os.Filter = "Preset File|*.preset|Rtf File(*.rtf;*.doc)|*.rtf;*.doc"

        If os.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rd As New StreamReader(os.FileName)
            Dim buf As String = rd.ReadToEnd
            rd.Close()
            preset_load(buf, os.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Splits on ♂ into records, then on ◙ into name and RTF. "A◙x♂B◙y♂" gives "A◙x", "B◙y" and a
    ''' trailing "" that is skipped, so two presets are added.
    ''' </summary>
    Private Sub preset_load(ByVal buf As String, ByVal file As String)
        Dim spr() As String = Split(buf, "♂")
        ' With no ♂ at all, the whole text becomes one preset named after the full file path.
        If UBound(spr) > 0 Then
            For I As Integer = 0 To UBound(spr)
                If Not spr(I) = "" Then
                    Dim spl() As String = Split(spr(I), "◙")
                    ' Records without ◙ are ignored. Only the first two parts are used, so an RTF
                    ' containing ◙ would be cut short at that point.
                    If UBound(spl) > 0 Then
                        Dim bt As New ToolStripMenuItem
                        bt.Name = spl(0)
                        bt.Text = spl(0)
                        AddHandler bt.Click, AddressOf it_click
                        Preset1.DropDownItems.Add(bt)
                        ' Unlike add, no check is made for an existing name, so loading can create
                        ' a second menu item with the same name.
                        preset.var_add(spl(0), spl(1))
                    End If
                End If
            Next

        Else
            Dim bt As New ToolStripMenuItem
            bt.Name = file
            bt.Text = file
            AddHandler bt.Click, AddressOf it_click
            Preset1.DropDownItems.Add(bt)
            preset.var_add(file, buf)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Re-stacks the side groups under Zom1. Each group's top is set to the previous group's top
    ''' plus its height, for example Zom1 at Y 10 with height 40 puts Sel1 at 50. The order matters
    ''' because each line reads the position just set by the line before.
    ''' </summary>
    Private Sub Zom1_StateChanged(ByVal Sender As Object, ByVal e As CollapsibleGroupBox.StateChangedEventArgs) Handles Zom1.StateChanged
        Sel1.Location = New Point(Sel1.Location.X, Zom1.Location.Y + Zom1.Size.Height)
        W_g.Location = New Point(W_g.Location.X, Sel1.Location.Y + Sel1.Size.Height)
        Recent1.Location = New Point(Recent1.Location.X, W_g.Location.Y + W_g.Size.Height)
        TBar.ScrollControlIntoView(Sender)
    End Sub

    ''' <summary>
    ''' Uses the same stacking as Zom1_StateChanged, so a resized Sel1 pushes W_g and Recent1 down
    ''' or pulls them up.
    ''' </summary>
    Private Sub Sel1_StateChanged(ByVal Sender As Object, ByVal e As CollapsibleGroupBox.StateChangedEventArgs) Handles Sel1.StateChanged
        Sel1.Location = New Point(Sel1.Location.X, Zom1.Location.Y + Zom1.Size.Height)
        W_g.Location = New Point(W_g.Location.X, Sel1.Location.Y + Sel1.Size.Height)
        Recent1.Location = New Point(Recent1.Location.X, W_g.Location.Y + W_g.Size.Height)
        TBar.ScrollControlIntoView(Sender)
    End Sub

End Class
