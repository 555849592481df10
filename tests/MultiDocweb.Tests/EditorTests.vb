Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports MultiDoc_web

''' <summary>
''' Drives the editor as a person does: starts it in its text view and answers its modal windows.
''' </summary>
Module Editor
    ''' <summary>
    ''' Starts the main window, shows its text view and runs job on it. The test host's own arguments
    ''' reach cmd as a web address, which opens the web view and hides (and disables) the editor.
    ''' </summary>
    Public Sub Editing(ByVal job As Action(Of Form1))
        ' Once the host's arguments have opened the web view, the editor is hidden, so every job
        ' first needs the text view brought back before it can touch RichTextBox1.
        Dim f As Form1 = Start()
        Try
            f.ToolStripButton4.PerformClick()
            job(f)
        Finally
            ' Quit sits in the Finally so the main window is shut even when the job fails an
            ' assertion; otherwise the next test would find a second Form1 among the open forms.
            Quit(f)
        End Try
    End Sub

    ''' <summary>
    ''' Runs job while a timer hands each modal window it opens, in turn, to the next answer, and
    ''' returns their messages. A window left without an answer, or whose answer fails, is cancelled
    ''' and fails the test, so no dialog can hang the run.
    ''' </summary>
    Public Function Answering(ByVal job As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        ' left hands out answers in the order they were passed. seen keeps a dialog that is still
        ' open on a later tick from taking a second answer. heard collects one message per dialog,
        ' in the order the dialogs appeared.
        Dim left As New Queue(Of Action(Of Form))(answers), seen As New List(Of Form), heard As New List(Of String)
        ' This only records a failure inside a dialog; it is checked after the job returns,
        ' because an exception thrown inside the modal loop would not reach the test.
        Dim wrong As String = Nothing
        ' A Windows Forms timer ticks through the message loop, and ShowDialog runs its own loop.
        ' The tick therefore still fires while the job is blocked inside a modal window; at 50 ms,
        ' a dialog waits at most about one tick before it is answered.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' This takes the first open form that is modal, visible and not yet
                               ' answered, so nested dialogs are handled one per tick as each
                               ' appears.
                               Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(w) w.Modal And w.Visible And Not seen.Contains(w))
                               If d Is Nothing Then Return
                               seen.Add(d)
                               ' A window that carries a private msgbox_text field is heard by
                               ' that text; any other window is heard by its title. E18 relies on
                               ' this when it reads "Process is done" from heard.Last().
                               Dim said = d.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                               heard.Add(If(said Is Nothing, d.Text, CStr(said.GetValue(d))))
                               Dim answer = If(left.Count > 0, left.Dequeue(), Sub(w) Throw New Exception("unexpected"))
                               ' BeginInvoke posts the answer so that the Tick handler returns
                               ' first; the answer then runs on the dialog's own loop, where
                               ' PerformClick can close it.
                               d.BeginInvoke(Sub()
                                                 Try
                                                     answer(d)
                                                 Catch ex As Exception
                                                     ' The failure is labelled with the last message
                                                     ' heard, for example "Password invalid: Sequence
                                                     ' contains no matching element".
                                                     wrong = heard.Last() & ": " & ex.Message
                                                     ' Setting DialogResult ends ShowDialog, so the job
                                                     ' can go on and the failure surfaces through the
                                                     ' assertion afterwards.
                                                     d.DialogResult = DialogResult.Cancel
                                                 End Try
                                             End Sub)
                           End Sub
        t.Start()
        Try
            job()
        Finally
            ' Disposing stops the timer before the asserts run, so it cannot answer dialogs opened
            ' later by another test.
            t.Dispose()
        End Try
        ' This fails when any answer threw or a dialog appeared with no answer left, so an
        ' Answering call with no answers proves that the job opened no modal window at all.
        Assert.Null(wrong)
        ' This fails when fewer dialogs opened than answers were given.
        Assert.Empty(left)
        Return heard
    End Function

    Private Function Inside(ByVal c As Control) As IEnumerable(Of Control)
        ' Every descendant is listed depth-first, each child just before its own children; c
        ' itself is not included.
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(Inside(k)))
    End Function

    ' Clicks the button whose caption, without its access-key mark, starts with text.
    Public Function Click(ByVal text As String) As Action(Of Form)
        ' For example, "&Cancel" matches "Cancel". If no button matches, First throws, and
        ' Answering turns that into a cancelled dialog and a failed test.
        Return Sub(d) Inside(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "").StartsWith(text)).PerformClick()
    End Function

    ' Types into the window's first text box (InputBox, FrmPwdSave) and clicks OK.
    Public Function Typed(ByVal text As String) As Action(Of Form)
        Return Sub(d)
                   ' The first text box is found in the depth-first order of Inside.
                   Inside(d).OfType(Of TextBox).First().Text = text
                   Click("OK")(d)
               End Sub
    End Function

    ' Answers Mono's open or save dialog: file type (0-based, if given), file name, then its button.
    Public Function Picked(ByVal path As String, Optional ByVal type As Integer = 0) As Action(Of Form)
        Return Sub(d)
                   ' GetType() Is matches ComboBox exactly, so derived combo boxes inside the
                   ' dialog are skipped.
                   Dim boxes = Inside(d).Where(Function(c) c.GetType() Is GetType(ComboBox)).Cast(Of ComboBox)
                   ' The drop-down-list box is the file-type box. Index 0 is left alone, so the
                   ' dialog keeps its default type.
                   If type > 0 Then boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = type
                   ' The editable combo box is the one that takes the file name.
                   boxes.First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
                   ' Only a button captioned exactly "Save" or "Open" confirms the dialog.
                   Inside(d).OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
               End Sub
    End Function

    ' Ticks every line of the preset list (Dialog1) and clicks OK.
    Public Function AllTicked() As Action(Of Form)
        Return Sub(d)
                   ' ToList takes a copy of the items before ticking them, so ForEach walks a
                   ' fixed list.
                   CType(d, Dialog1).ListView1.Items.Cast(Of ListViewItem).ToList().ForEach(Sub(i) i.Checked = True)
                   Click("OK")(d)
               End Sub
    End Function

    ' Answers Mono's folder dialog, whose form keeps the dialog as its owner.
    Public Function Folder(ByVal dir As String) As Action(Of Form)
        Return Sub(d)
                   ' The path is put on the FolderBrowserDialog object itself, which Field reads
                   ' from the form's "owner" field, before OK is clicked.
                   CType(Field(d, "owner"), FolderBrowserDialog).SelectedPath = dir
                   Click("OK")(d)
               End Sub
    End Function

    ' The tab of the document on screen.
    Public Function Shown(ByVal f As Form1) As ToolStripButton
        ' curent holds the Name of the button for the document on screen. First throws when no
        ' button has that name.
        Return f.Bar1.Items.Cast(Of ToolStripButton).First(Function(b) b.Name = f.curent)
    End Function

    Public Function Text(ByVal f As Form1) As String
        ' TrimEnd makes checks ignore trailing line breaks, such as the one the \par at the end of
        ' Rich leaves behind.
        Return f.RichTextBox1.Text.TrimEnd()
    End Function

    Public Sub Press(ByVal f As Form1, ByVal keys As Keys)
        ' Keys.Control Or Keys.N gives a KeyEventArgs whose Control is True and whose KeyCode is
        ' N, as the handler would see for Ctrl+N.
        Run(f, "RichTextBox1_KeyDown", f.RichTextBox1, New KeyEventArgs(keys))
    End Sub

    ' A click on a tab: it makes the tab the one that the tab menu and the File menu act on.
    Public Sub Choose(ByVal f As Form1, ByVal tab As ToolStripItem)
        ' This is a single left click at 0,0; only the sender matters for choosing the tab.
        Run(f, "bt_click", tab, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ' A path in a fresh folder, and the file itself when content is given; Rich makes rich text.
    Public Function Made(ByVal name As String, Optional ByVal content As String = Nothing) As String
        ' Each call gets its own folder named by a 32-digit hex Guid, so tests never share or
        ' overwrite each other's files. The name keeps its extension, which decides the format the
        ' editor uses.
        Dim file = Path.Combine(Path.GetTempPath(), "mdtest", Guid.NewGuid().ToString("N"), name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' Without content only the folder exists; the path then serves as a save target that the
        ' editor must create.
        If content IsNot Nothing Then IO.File.WriteAllText(file, content)
        Return file
    End Function

    Public Function Rich(ByVal text As String) As String
        ' This is a minimal RTF document with one font, \fs20 (10 pt, since sizes are in
        ' half-points), and the text in bold. E3 checks that bold survives the load.
        Return "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 {\b " & text & "}\par}"
    End Function
End Module

''' <summary>
''' One test a job of the editor (E1 is in StartTests), each through the main window's handlers.
''' </summary>
Public Class EditorTests
    <Fact>
    Public Sub E2_NewDocumentFromTheMenuAndCtrlN()
        Editing(Sub(f)
                    ' Text goes into the first document so that the later empty editor shows that
                    ' a new document, not the old one, is on screen.
                    f.RichTextBox1.Text = "one"
                    f.NewToolStripMenuItem.PerformClick()
                    Press(f, Keys.Control Or Keys.N)
                    ' One document from the menu and one from Ctrl+N, plus the first, make three
                    ' tabs and three rows in the window list.
                    Assert.Equal(3, f.Bar1.Items.Count)
                    Assert.Same(f.Bar1.Items(2), Shown(f))
                    Assert.Equal("", f.RichTextBox1.Text)
                    Assert.Equal(3, f.w_list.Items.Count)
                End Sub)
    End Sub


    ''' <summary>
    ''' Plain text keeps its lines and its braces, and the tabs are named by file name whether the
    ''' path is the system's (dialog) or the program's own "\" path (command line, drop).
    ''' </summary>
    <Fact>
    Public Sub E3_OpensRichAndPlainFilesFromMenuKeysCommandLineAndDrop()
        Editing(Sub(f)
                    ' The braces and the \b would change the text if it were read as RTF, so an
                    ' exact match proves it was loaded as plain text.
                    Dim plain = "plain beta" & vbLf & "line {two} \b"
                    Dim rtf = Made("a.rtf", Rich("rich")), txt = Made("b.txt", plain)
                    Answering(Sub() f.OpenNewToolStripMenuItem.PerformClick(), Picked(rtf))
                    Assert.Equal("rich", Text(f))
                    ' The bold from Rich proves the .rtf file was loaded as rich text, not as its
                    ' source.
                    Assert.True(f.RichTextBox1.SelectionFont.Bold)
                    Answering(Sub() Press(f, Keys.Control Or Keys.O), Picked(txt))
                    Assert.Equal(plain, Text(f))
                    ' A "/" makes an argument a switch, so paths are given as the program's own "\" paths.
                    f.cmd(txt.Replace("/", "\"))
                    Assert.Equal(plain, Text(f))
                    ' The drop carries two files, b.txt then a.rtf, so the last one dropped ends
                    ' up on screen.
                    Run(f.RichTextBox1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {txt.Replace("/", "\"), rtf.Replace("/", "\")}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                    ' The first tab, the starting empty document, is skipped. The rest are the
                    ' menu open, Ctrl+O, the command line, and the two dropped files: opening
                    ' b.txt again adds a new tab each time.
                    Assert.Equal({"a.rtf", "b.txt", "b.txt", "b.txt", "a.rtf"}, f.Bar1.Items.Cast(Of ToolStripItem).Skip(1).Select(Function(b) b.Text))
                    Assert.Equal("rich", Text(f))
                End Sub)
    End Sub

    <Fact>
    Public Sub E4_SwitchesDocumentsByTabAndWindowList()
        Editing(Sub(f)
                    f.RichTextBox1.Text = "one"
                    f.NewToolStripMenuItem.PerformClick()
                    f.RichTextBox1.Text = "two"
                    ' Clicking tab 0 brings the first document back.
                    Run(f, "Bar1_ItemClicked", f.Bar1, New ToolStripItemClickedEventArgs(f.Bar1.Items(0)))
                    Assert.Equal("one", Text(f))
                    ' Only the tab of the document on screen stays checked.
                    Assert.Equal({True, False}, f.Bar1.Items.Cast(Of ToolStripButton).Select(Function(b) b.Checked))
                    f.w_list.Items(1).Selected = True
                    ' The double-click opens the selected row, here the second document.
                    Run(f, "w_list_MouseDoubleClick", f.w_list, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                    Assert.Equal("two", Text(f))
                    Assert.Same(f.Bar1.Items(1), Shown(f))
                End Sub)
    End Sub

    ''' <summary>
    ''' Ctrl+S on an opened file finds its path under the tab's name, so no dialog opens (s_new).
    ''' </summary>
    <Fact>
    Public Sub E5_SavesToItsPathInTheFormatOfTheExtension()
        Editing(Sub(f)
                    ' All three files share a folder and base name: a.txt, a.rtf and a.new.txt.
                    Dim txt = Made("a.txt", "old"), rtf = Path.ChangeExtension(txt, "rtf"), fresh = Path.ChangeExtension(txt, "new.txt")
                    File.WriteAllText(rtf, Rich("old"))
                    f.open(txt)
                    f.RichTextBox1.Text = "new text"
                    ' An edit marks the tab's text with a trailing "*", which a save removes
                    ' again.
                    Assert.EndsWith("*", Shown(f).Text)
                    ' Answering with no answers asserts that the save opened no dialog.
                    Answering(Sub() Press(f, Keys.Control Or Keys.S))
                    Assert.Equal("new text", File.ReadAllText(txt).TrimEnd())
                    Assert.False(Shown(f).Text.EndsWith("*"))
                    f.open(rtf)
                    f.RichTextBox1.Text = "new rich"
                    ' Choosing the tab makes Save12 in the tab menu act on this document.
                    Choose(f, Shown(f))
                    f.Save12.PerformClick()
                    Assert.StartsWith("{\rtf", File.ReadAllText(rtf))
                    Assert.Contains("new rich", File.ReadAllText(rtf))
                    f.NewToolStripMenuItem.PerformClick()
                    f.RichTextBox1.Text = "fresh"
                    ' A new document has no path, so Ctrl+S opens the save dialog. The file type
                    ' at index 1 is picked, and the check below shows it writes plain text.
                    Answering(Sub() Press(f, Keys.Control Or Keys.S), Picked(fresh, 1))
                    Assert.Equal("fresh", File.ReadAllText(fresh).TrimEnd())
                    Assert.EndsWith("new.txt", Shown(f).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub E6_SaveAsWritesTheChosenFileAndKeepsItForTheNextSave()
        Editing(Sub(f)
                    Dim txt = Made("a.txt", "old"), other = Path.ChangeExtension(txt, "rtf")
                    f.open(txt)
                    f.RichTextBox1.Text = "as rich"
                    Choose(f, Shown(f))
                    ' Save As to a .rtf name writes RTF there and leaves a.txt as it was.
                    Answering(Sub() f.SaveAsToolStripMenuItem.PerformClick(), Picked(other))
                    Assert.StartsWith("{\rtf", File.ReadAllText(other))
                    Assert.Equal("old", File.ReadAllText(txt))
                    Assert.EndsWith("a.rtf", Shown(f).Text)
                    f.RichTextBox1.Text = "again"
                    ' The tab now carries a.rtf, so the next Ctrl+S goes silently to the new file.
                    Answering(Sub() Press(f, Keys.Control Or Keys.S))
                    Assert.Contains("again", File.ReadAllText(other))
                End Sub)
    End Sub

    <Fact>
    Public Sub E7_ClosesADocumentFromTheTabMenuAndCtrlF4()
        Editing(Sub(f)
                    f.RichTextBox1.Text = "one"
                    f.NewToolStripMenuItem.PerformClick()
                    ' The second tab, the empty new document, is the one the tab menu's Close1
                    ' acts on.
                    Choose(f, f.Bar1.Items(1))
                    f.Close1.PerformClick()
                    Assert.Equal(1, f.Bar1.Items.Count)
                    Assert.Equal("one", Text(f))
                    Dim first = f.Bar1.Items(0).Name
                    ' Closing the only document leaves a fresh empty one with a different Name,
                    ' never zero tabs.
                    Press(f, Keys.Control Or Keys.F4)
                    Assert.Equal(1, f.Bar1.Items.Count)
                    Assert.NotEqual(first, f.Bar1.Items(0).Name)
                    Assert.Equal("", f.RichTextBox1.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub E8_ClosingAsksAboutUnsavedDocumentsThenHidesToTheTray()
        Editing(Sub(f)
                    Dim txt = Made("a.txt", "old")
                    f.open(txt)
                    f.RichTextBox1.Text = "kept"
                    ' Cancel Closing keeps the window on screen with the unsaved text.
                    Answering(Sub() f.Close(), Click("Cancel Closing"))
                    Assert.True(f.Visible)
                    Assert.Equal("kept", Text(f))
                    ' Exit without saving hides the window instead of closing it. The file keeps
                    ' its old text, and a single tab is left.
                    Answering(Sub() f.Close(), Click("Exit With-out saving"))
                    Assert.False(f.Visible)
                    Assert.Equal("old", File.ReadAllText(txt))
                    Assert.Equal(1, f.Bar1.Items.Count)
                    ' The window is shown again so that the same Form1 can be closed a second
                    ' time.
                    f.Visible = True
                    f.open(txt)
                    f.RichTextBox1.Text = "saved"
                    ' Save(s) and Exit writes the edited document to its file before hiding.
                    Answering(Sub() f.Close(), Click("Save(s) and Exit"))
                    Assert.Equal("saved", File.ReadAllText(txt).TrimEnd())
                    Assert.False(f.Visible)
                End Sub)
    End Sub

    ''' <summary>
    ''' Mono's RichTextBox keeps no bullet, protection or indent, so those clicks show nothing here.
    ''' </summary>
    <Fact>
    Public Sub E9_FormatsUndoesAndUsesTheClipboard()
        Editing(Sub(f)
                    Dim r = f.RichTextBox1
                    r.Text = "one two"
                    r.Select(0, 3)
                    ' Bold is clicked twice, so it is switched off and only italic and underline
                    ' remain.
                    For Each b In {f.C_Blod, f.C_Italic, f.C_Underline, f.C_Blod, f.C_Par_Center}
                        b.PerformClick()
                    Next
                    f.C_SizeBox.Text = "20"
                    ' Enter in the size box applies the typed size to the selection.
                    Run(f, "C_SizeBox_KeyDown", f.C_SizeBox, New KeyEventArgs(Keys.Enter))
                    ' The colour dialog is answered by setting the editor's own Color1 and
                    ' clicking OK.
                    Answering(Sub() f.C_Color.PerformClick(), Sub(d)
                                                                  f.Color1.Color = Color.Red
                                                                  Click("OK")(d)
                                                              End Sub)
                    Assert.Equal(FontStyle.Italic Or FontStyle.Underline, r.SelectionFont.Style)
                    Assert.Equal(20.0F, r.SelectionFont.Size)
                    Assert.Equal(Color.Red.ToArgb(), r.SelectionColor.ToArgb())
                    Assert.Equal(HorizontalAlignment.Center, r.SelectionAlignment)
                    ' Picking a name in the font box applies that font; the name has to be one the
                    ' host offers.
                    f.C_PoliceBox.SelectedItem = "DejaVu Serif"
                    Assert.Equal("DejaVu Serif", r.SelectionFont.Name)
                    f.CutToolStripMenuItem.PerformClick()
                    Assert.Equal(" two", r.Text)
                    f.C_Undo.PerformClick()
                    Assert.Equal("one two", r.Text)
                    f.C_ReDo.PerformClick()
                    Assert.Equal(" two", r.Text)
                    ' The caret goes to 4, the end of " two", so the pasted "one" is appended
                    ' there.
                    r.Select(4, 0)
                    f.PasteToolStripMenuItem.PerformClick()
                    Assert.Equal(" twoone", Text(f))
                    r.Select(1, 3)
                    f.CopyToolStripMenuItem.PerformClick()
                    Assert.Equal("two", Clipboard.GetText())
                    ' A selection over bold and regular text has no SelectionFont here: nothing changes.
                    r.Text = "aa bb"
                    r.Select(0, 2)
                    f.C_Blod.PerformClick()
                    r.Select(0, 5)
                    ' Once part of the text is bold, a selection over both parts has no single
                    ' font.
                    Assert.Null(r.SelectionFont)
                    ' With SelectionFont Nothing, neither the bold click nor the size change
                    ' alters "bb", which the check on 3,2 confirms.
                    f.C_Blod.PerformClick()
                    f.C_SizeBox.SelectedIndex = 0
                    r.Select(3, 2)
                    Assert.False(r.SelectionFont.Bold)
                End Sub)
    End Sub

    <Fact>
    Public Sub E10_FindsEveryMatchAndSelectsTheChosenOne()
        Editing(Sub(f)
                    ' A case-insensitive search for "ab" finds it at 0 ("Ab"), 4 and 7, giving
                    ' Total:3.
                    f.RichTextBox1.Text = "Ab cab ab"
                    Press(f, Keys.Control Or Keys.F)
                    f.TextBox1.Text = "ab"
                    f.Button1.PerformClick()
                    Assert.Equal("No.   Total:3", f.No1.Text)
                    ' Selecting the second result puts the selection on the match at 4, two
                    ' characters long.
                    f.ListView1.Items(1).Selected = True
                    Assert.Equal({4, 2}, {f.RichTextBox1.SelectionStart, f.RichTextBox1.SelectionLength})
                    f.TextBox1.Text = "zz"
                    f.Button1.PerformClick()
                    ' With no match, the list shows a single NotFound row naming the search text.
                    Assert.Equal("NotFound(zz)", f.ListView1.Items(0).Text)
                End Sub)
    End Sub

    ''' <summary>
    ''' Mono's RichTextBox keeps no indent and no selection margin, so Button5/3/4 and CheckBox1
    ''' show nothing here.
    ''' </summary>
    <Fact>
    Public Sub E11_ToolPanelBulletIndentZoomKeptFormatShowHideAndWidth()
        Editing(Sub(f)
                    Dim r = f.RichTextBox1
                    ' This click sequence leaves the bullet indent at 15 and the zoom at 2.
                    ' Button11 and Button8 below set them back to 1 and 1.
                    For Each b In {f.Button12, f.Button12, f.Button13, f.Button6, f.Button6, f.Button7}
                        b.PerformClick()
                    Next
                    Assert.Equal({15, 2}, {r.BulletIndent, CInt(r.ZoomFactor)})
                    Assert.Equal("Bullet Spc(15)", f.M_BuletSpc.Text)
                    f.Button11.PerformClick()
                    f.Button8.PerformClick()
                    Assert.Equal({1, 1}, {r.BulletIndent, CInt(r.ZoomFactor)})
                    r.Text = "aa bb"
                    r.Select(0, 2)
                    f.C_Blod.PerformClick()
                    ' Button9 keeps the bold format of "aa", and Button10 applies it to "bb".
                    f.Button9.PerformClick()
                    r.Select(3, 2)
                    f.Button10.PerformClick()
                    r.Select(3, 2)
                    Assert.True(r.SelectionFont.Bold)
                    ' Hiding the tool panel collapses it and shows the Toolshow button, which
                    ' brings the panel back and hides itself.
                    f.ToolStripButton14.PerformClick()
                    Assert.Equal({True, True}, {f.SplitContainer2.Panel1Collapsed, f.Toolshow.Available})
                    f.Toolshow.PerformClick()
                    Assert.Equal({False, False}, {f.SplitContainer2.Panel1Collapsed, f.Toolshow.Available})
                    ' Button19 switches the panel width between 231 and 147.
                    f.Button19.PerformClick()
                    Assert.Equal(231, f.SplitContainer2.SplitterDistance)
                    f.Button19.PerformClick()
                    Assert.Equal(147, f.SplitContainer2.SplitterDistance)
                End Sub)
    End Sub

    <Fact>
    Public Sub E12_PresetsAddInsertDeleteSaveAndLoad()
        Editing(Sub(f)
                    f.RichTextBox1.Text = "sig"
                    f.RichTextBox1.SelectAll()
                    ' Button15 stores the selected "sig" as a preset named p1, and clicking the
                    ' preset inserts it at the caret.
                    Answering(Sub() f.Button15.PerformClick(), Typed("p1"))
                    f.RichTextBox1.Select(3, 0)
                    f.Preset1.DropDownItems("p1").PerformClick()
                    Assert.Equal("sigsig", Text(f))
                    ' Adding a second preset named p1 asks a question; answering No keeps a single
                    ' preset.
                    Answering(Sub() f.Button15.PerformClick(), Typed("p1"), Click("No"))
                    Assert.Equal(1, f.Preset1.DropDownItems.Count)
                    Dim file = Made("p.preset")
                    ' Saving first lists the presets in Dialog1, then asks for a file. The file
                    ' starts with the name, ◙, then the RTF.
                    Answering(Sub() f.Button17.PerformClick(), AllTicked(), Picked(file))
                    Assert.StartsWith("p1◙{\rtf", IO.File.ReadAllText(file))
                    ' Deleting with every line ticked empties the preset menu; loading the file
                    ' brings p1 back.
                    Answering(Sub() f.Button16.PerformClick(), AllTicked())
                    Assert.Equal(0, f.Preset1.DropDownItems.Count)
                    Answering(Sub() f.Button18.PerformClick(), Picked(file))
                    Assert.Equal("p1", f.Preset1.DropDownItems(0).Text)
                End Sub)
    End Sub

    ''' <summary>
    ''' The preset store has to be set up before Form1_Load loads the preset.
    ''' </summary>
    <Fact>
    Public Sub E12_PresetAutoLoadsAtStart()
        Dim settings = MultiDoc_web.My.MySettings.Default
        settings.AutoLoadPresetB = True
        ' The store holds one preset: the name sig, ◙, the rich text, and ♂ after it.
        settings.AutoLoadPresetPath = Made("p.preset", "sig◙" & Rich("auto") & "♂")
        ' The settings are saved before Editing starts, so Form1_Load sees them.
        settings.Save()
        Try
            Editing(Sub(f)
                        f.Preset1.DropDownItems("sig").PerformClick()
                        Assert.Equal("auto", Text(f))
                    End Sub)
        Finally
            ' The settings are restored in the Finally so that no later test starts with the
            ' preset auto-loading.
            settings.AutoLoadPresetB = False
            settings.AutoLoadPresetPath = ""
            settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub E13_CalculatorBoxAndInlineCalculator()
        Editing(Sub(f)
                    f.TextBox2.Text = "12*3"
                    ' Enter evaluates the box's expression and writes "=36" plus a line break
                    ' after it.
                    Run(f, "TextBox2_KeyDown", f.TextBox2, New KeyEventArgs(Keys.Enter))
                    Assert.Equal("12*3=36" & vbCrLf, f.TextBox2.Text)
                    f.HtmlToolStripMenuItem.PerformClick()
                    ' The inline calculator is off in HTML mode and back on in normal text mode.
                    Assert.False(f.Calc_catch.Enabled)
                    f.NormalTextToolStripMenuItem.PerformClick()
                    f.RichTextBox1.Text = "total 2+3"
                    ' The caret goes to the end of "total 2+3", so the expression before it is
                    ' what gets evaluated.
                    f.RichTextBox1.Select(9, 0)
                    Assert.True(f.Calc_catch.Enabled)
                    f.Calc_catch.Checked = True
                    ' With Calc_catch checked, typing "=" after "2+3" appends the result, 5.
                    Press(f, Keys.Oemplus)
                    Assert.Equal("total 2+3=5", f.RichTextBox1.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub E14_CodeModeChecksBracketsAndHtmlModeFeedsTheBrowser()
        Editing(Sub(f)
                    Try
                        f.CodeWithToolStripMenuItem.PerformClick()
                        ' The "{" is never closed, so the check reports the brace pair.
                        f.RichTextBox1.Text = "f(a{b)"
                        f.ToolStripButton1.PerformClick()
                        Assert.Equal("Braquet error: {}", f.Status1.Text)
                        f.RichTextBox1.Text = "{" & vbLf & "x" & vbLf & "}"
                        Press(f, Keys.Enter)
                        Assert.Equal("Redy.", f.Status1.Text)
                        ' With the caret just after the opening brace, the pair is highlighted:
                        ' positions 0 and 4 ("{" and "}") are bold, and 2 ("x") is not.
                        f.RichTextBox1.Select(1, 0)
                        ' A separate box is read instead of the editor, so selecting characters to
                        ' test them does not move the editor's caret.
                        Dim shown As New RichTextBox With {.Rtf = f.RichTextBox1.Rtf}
                        Dim bold As Func(Of Integer, Boolean) = Function(i)
                                                                    shown.Select(i, 1)
                                                                    Return shown.SelectionFont.Bold
                                                                End Function
                        Assert.Equal({True, False, True}, {0, 2, 4}.Select(bold))
                        ' Typing on after a highlighted pair makes the pair regular again.
                        f.RichTextBox1.Text = "f(x)"
                        f.RichTextBox1.Select(4, 0)
                        f.RichTextBox1.SelectedText = " "
                        f.RichTextBox1.SelectedText = "z"
                        Assert.Equal("f(x) z", Text(f))
                        shown.Rtf = f.RichTextBox1.Rtf
                        ' None of the six characters of "f(x) z" stays bold.
                        Assert.DoesNotContain(True, Enumerable.Range(0, 6).Select(bold))
                        f.HtmlToolStripMenuItem.PerformClick()
                        f.RichTextBox1.Text = "<b>hi</b>"
                        Press(f, Keys.Enter)
                        ' In HTML mode, Enter sends the text to the current browser.
                        Assert.Contains("<b>hi</b>", CType(Field(f, "W_curent"), WebBrowser).DocumentText)
                    Finally
                        ' The editor goes back to normal text mode even when an assertion fails.
                        f.NormalTextToolStripMenuItem.PerformClick()
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub E15_WordStatistics()
        Editing(Sub(f)
                    f.RichTextBox1.Text = "one two three" & vbLf & "four five"
                    f.WordStatisticToolStripMenuItem.PerformClick()
                    Dim w = Application.OpenForms.OfType(Of Word).Single()
                    Try
                        ' The tick is run directly, so the counts are checked at once rather than
                        ' after the timer fires.
                        Run(w, "Timer1_Tick", w.Timer1, EventArgs.Empty)
                        ' "one two three", a line break and "four five" make 5 words, 2 lines and
                        ' 13+1+9 = 23 characters.
                        Assert.StartsWith("Word Count:  5" & vbCrLf & "Line Count:  2" & vbCrLf & "Char Count:  23", w.Label1.Text)
                        ' Rows are indexed by character code; the row for "e" counts one, three
                        ' and five, so 4.
                        Assert.Equal("4", w.ListView1.Items(AscW("e")).SubItems(1).Text)
                        For Each c In {({"a b c", "Word Count:  3" & vbCrLf & "Line Count:  1"}), ({"", "no text or no line."})}
                            f.RichTextBox1.Text = c(0)
                            Run(w, "Timer1_Tick", w.Timer1, EventArgs.Empty)
                            Assert.StartsWith(c(1), w.Label1.Text)
                        Next
                        ' Under a double-byte code page a character's Asc code is beyond the table.
                        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
                        Try
                            f.RichTextBox1.Text = "日本 語"
                            Run(w, "Timer1_Tick", w.Timer1, EventArgs.Empty)
                            ' The two words still count as 2, and the tick completes.
                            Assert.StartsWith("Word Count:  2", w.Label1.Text)
                        Finally
                            ' The thread's culture is restored, so later tests run under the
                            ' culture they started with.
                            Threading.Thread.CurrentThread.CurrentCulture = culture
                        End Try
                    Finally
                        w.Close()
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub E16_CustomiseSetsMarginAndBulletIndent()
        Editing(Sub(f)
                    f.CustomiseToolStripMenuItem.PerformClick()
                    Dim c = Application.OpenForms.OfType(Of Costum1).Single()
                    c.C_Right_margin.Text = "300"
                    c.C_Bullet.Text = "x"
                    ' A bullet indent of "x" is not a number: a message is answered, nothing is
                    ' applied, and the window stays open.
                    Answering(Sub() c.OK_Button.PerformClick(), Click("OK"))
                    Assert.Equal({0, False}, {f.RichTextBox1.RightMargin, c.IsDisposed})
                    c.C_Bullet.Text = "20"
                    c.OK_Button.PerformClick()
                    ' With a valid number, OK applies both the margin and the bullet indent.
                    Assert.Equal({300, 20}, {f.RichTextBox1.RightMargin, f.RichTextBox1.BulletIndent})
                End Sub)
    End Sub

    <Fact>
    Public Sub E17_RecentFilesListNewestFirstAndReopens()
        Editing(Sub(f)
                    Dim a = Made("a.txt", "a"), b = Made("b.txt", "b")
                    f.open(a)
                    f.open(b)
                    f.open(a)
                    ' Opening a again moves it to the top without a second row, giving a then b.
                    Assert.Equal({a, b}, f.Recent.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                    f.Recent.Items(1).Selected = True
                    Run(f, "Recent_MouseDoubleClick", f.Recent, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                    Assert.Equal("b", Text(f))
                    ' The reopen adds a tab: the first document, three opens and the reopen make
                    ' 5.
                    Assert.Equal(5, f.Bar1.Items.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub E19_WordWrapToggles()
        Editing(Sub(f)
                    Dim was = f.RichTextBox1.WordWrap
                    f.WordWrapToolStripMenuItem.PerformClick()
                    ' The menu item's check follows the editor's WordWrap.
                    Assert.Equal({Not was, Not was}, {f.RichTextBox1.WordWrap, f.WordWrapToolStripMenuItem.Checked})
                    f.WordWrapToolStripMenuItem.PerformClick()
                    Assert.Equal(was, f.RichTextBox1.WordWrap)
                End Sub)
    End Sub

    ''' <summary>
    ''' The locked kind (.2sf) cannot be made on this host: Mono has no volume serial to lock it to.
    ''' </summary>
    <Fact>
    Public Sub E18_SavesWithAPasswordAndOpensWithIt()
        Editing(Sub(f)
                    Dim rtf = Made("notes.rtf", Rich("secret")), locked = Path.ChangeExtension(rtf, "1sf")
                    f.open(rtf)
                    ' The password is typed, then a folder is chosen; the last message heard must
                    ' be "Process is done".
                    Dim heard = Answering(Sub() f.SaveWithPasswordToolStripMenuItem.PerformClick(), Typed("pw"), Folder(Path.GetDirectoryName(rtf)), Click("OK"))
                    Assert.Equal("Process is done", heard.Last())
                    ' The .1sf file does not hold the text in readable form.
                    Assert.DoesNotContain("secret", File.ReadAllText(locked))
                    Answering(Sub() f.open(locked), Typed("pw"))
                    Assert.Equal("secret", Text(f))
                    ' The bold from Rich survives the lock and unlock.
                    Assert.Contains("\b", f.RichTextBox1.Rtf)
                    f.RichTextBox1.Text = "changed"
                    ' Saving a locked document asks for the password again and then shows a
                    ' message.
                    Answering(Sub() Press(f, Keys.Control Or Keys.S), Typed("pw"), Click("OK"))
                    Answering(Sub() f.open(locked), Typed("pw"))
                    Assert.Equal("changed", Text(f))
                    f.RichTextBox1.Text = "closed"
                    ' Save(s) and Exit also goes through the password prompt for a locked
                    ' document.
                    Answering(Sub() f.Close(), Click("Save(s) and Exit"), Typed("pw"), Click("OK"))
                    Assert.DoesNotContain("closed", File.ReadAllText(locked))
                    f.Visible = True
                    Answering(Sub() f.open(locked), Typed("pw"))
                    Assert.Equal("closed", Text(f))
                    ' An empty password is refused with "Password invalid".
                    heard = Answering(Sub() f.open(locked), Typed(""), Click("OK"))
                    Assert.Equal("Password invalid", heard.Last())
                End Sub)
    End Sub
End Class
