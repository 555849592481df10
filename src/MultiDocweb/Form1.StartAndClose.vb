' Handles the rich-text editor's formatting buttons and the main window's lifetime: loading,
' opening from the command line or by drag-and-drop, and closing. Form1_Load restores window
' geometry and options from My.Settings, initialises docs, sav and preset, and builds one browser
' tab. It then assigns frm1 and passes the command line to cmd, which relies on frm1 being set.
' cmd picks a text or web view from a path's last three characters, and dropped files go through
' the same route. Closing lists modified documents in a SaveChange dialog and, unless _exit is
' True, hides the window and cancels the close instead of ending the program.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Editor"

    ''' <summary>
    ''' Toggles bold on the selection while keeping its italic and underline. Each of the four
    ''' combinations of the other two flags is rebuilt explicitly, so a bold, underlined selection
    ''' becomes plain underlined and a plain one becomes bold. Strikeout is not part of any rebuilt
    ''' style.
    ''' </summary>
    Private Sub C_Blod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Blod.Click
        Dim newFont As System.Drawing.Font
        newFont = RichTextBox1.SelectionFont
        ' A selection over several fonts has no SelectionFont and is left as it is.
        If newFont Is Nothing Then Exit Sub
        If newFont.Bold Then
            If newFont.Underline And Not newFont.Italic Then
                newFont = New Font(newFont, FontStyle.Underline)
            ElseIf newFont.Italic And Not newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Italic)
            ElseIf newFont.Italic And newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Italic Or FontStyle.Underline)
            Else
                newFont = New Font(newFont, FontStyle.Regular)
            End If
        Else
            If newFont.Underline And Not newFont.Italic Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Underline)
            ElseIf newFont.Italic And Not newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic)
            ElseIf newFont.Italic And newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
            Else
                newFont = New Font(newFont, FontStyle.Bold)
            End If
        End If
        ' The button state is read back from the new font, so it mirrors the selection after the
        ' toggle.
        C_Blod.Checked = newFont.Bold
        RichTextBox1.SelectionFont = newFont
    End Sub

    ''' <summary>
    ''' Same scheme as the bold toggle, with italic as the flipped flag: for example, an italic,
    ''' bold selection becomes bold only.
    ''' </summary>
    Private Sub C_Italic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Italic.Click
        Dim newFont As System.Drawing.Font
        newFont = RichTextBox1.SelectionFont
        If newFont Is Nothing Then Exit Sub
        If newFont.Italic Then
            If newFont.Underline And Not newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Underline)
            ElseIf newFont.Bold And Not newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold)
            ElseIf newFont.Bold And newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Underline)
            Else
                newFont = New Font(newFont, FontStyle.Regular)
            End If
        Else
            If newFont.Underline And Not newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Italic Or FontStyle.Underline)
            ElseIf newFont.Bold And Not newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic)
            ElseIf newFont.Bold And newFont.Underline Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
            Else
                newFont = New Font(newFont, FontStyle.Italic)
            End If
        End If
        C_Italic.Checked = newFont.Italic
        RichTextBox1.SelectionFont = newFont
    End Sub

    ''' <summary>
    ''' Underline counterpart of the bold toggle: a bold, italic, underlined selection becomes bold
    ''' and italic.
    ''' </summary>
    Private Sub C_Underline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Underline.Click
        Dim newFont As System.Drawing.Font
        newFont = RichTextBox1.SelectionFont
        If newFont Is Nothing Then Exit Sub
        If newFont.Underline Then
            If newFont.Bold And Not newFont.Italic Then
                newFont = New Font(newFont, FontStyle.Bold)
            ElseIf newFont.Italic And Not newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Italic)
            ElseIf newFont.Italic And newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic)
            Else
                newFont = New Font(newFont, FontStyle.Regular)
            End If
        Else
            If newFont.Bold And Not newFont.Italic Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Underline)
            ElseIf newFont.Italic And Not newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Italic Or FontStyle.Underline)
            ElseIf newFont.Italic And newFont.Bold Then
                newFont = New Font(newFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
            Else
                newFont = New Font(newFont, FontStyle.Underline)
            End If
        End If
        C_Underline.Checked = newFont.Underline
        RichTextBox1.SelectionFont = newFont
    End Sub

    Private Sub C_Par_Gauche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Par_Gauche.Click
        ' s_par is handed the same alignment value before the selection is realigned; the centre
        ' and right buttons follow the same order.
        s_par(HorizontalAlignment.Left)
        RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
    End Sub

    Private Sub C_Par_Center_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Par_Center.Click
        s_par(HorizontalAlignment.Center)
        RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Center
    End Sub

    Private Sub C_Par_Droite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Par_Droite.Click
        s_par(HorizontalAlignment.Right)
        RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Right
    End Sub
#End Region
#Region "Form"
    ''' <summary>
    ''' Each dropped path goes through cmd on its own, so a mixed drop opens text files and web
    ''' pages by the same extension rules as the command line. The handler is attached to both the
    ''' form and the editor, so a drop on either is accepted.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, RichTextBox1.DragDrop
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)
        For Each path As String In s
            cmd(path)
        Next
    End Sub
    ''' <summary>
    ''' Accepts only file drops; anything else shows the no-drop cursor. Only the form's DragEnter
    ''' is handled here.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close request, including the one made by the "/exit" switch in cmd.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Geometry is saved only while the window is shown; once it is hidden to the tray, the
        ' last stored position and size are kept.
        If Me.Visible Then
            My.Settings.Location = Me.Location
            My.Settings.Size = Me.Size
            My.Settings.Save()
        End If
        Dim unsaved_file As Integer = 0
        Dim SaveChange As New SaveChange
        ' The menu item is unchecked and its handler is replayed in that state, so the on-top
        ' option is off before the SaveChange dialog opens.
        If OnTopToolStripMenuItem.Checked Then
            OnTopToolStripMenuItem.Checked = False
            OnTopToolStripMenuItem_Click(Nothing, Nothing)
        End If
        With SaveChange
            ' One row is added for each tab button whose name s_ismod reports as modified. The
            ' button name keys both sav and the row.
            For Each No_save As Windows.Forms.ToolStripButton In Bar1.Items
                If s_ismod(No_save.Name) Then
                    Dim save As String = ""
                    ' A document with a stored path in sav is pre-checked for saving. One without
                    ' a path gets the placeholder text and stays unchecked.
                    If sav.var_exists(No_save.Name) Then
                        save = sav.var_get(No_save.Name)
                    Else
                        save = "Need to Specify"
                    End If
                    Dim p2 As New Windows.Forms.ListViewItem.ListViewSubItem
                    Dim p1 As New Windows.Forms.ListViewItem.ListViewSubItem
                    p2.Font = New System.Drawing.Font(p2.Font, FontStyle.Bold)
                    p2.Text = No_save.Text
                    p1.Text = save
                    Dim item As New Windows.Forms.ListViewItem
                    ' A new ListViewItem already holds subitem 0, so the tab caption lands at
                    ' index 1 and the path or placeholder at index 2.
                    item.SubItems.Add(p2)
                    item.SubItems.Add(p1)
                    item.Name = No_save.Name
                    If save <> "Need to Specify" Then
                        item.Checked = True
                    End If
                    .ListView1.Items.Add(item)
                End If
            Next
            unsaved_file = .ListView1.Items.Count
            .Label1.Text = unsaved_file & " File(s) is not saved. Closing will result by losing data."
            ' With nothing modified, the dialog is skipped and the close goes straight to the
            ' hide-or-exit step below.
            If unsaved_file > 0 Then
                ProgressBar1.Style = ProgressBarStyle.Marquee
                ' Action 1 saves the checked rows, Action 2 aborts the close, and any other action
                ' carries on without saving. Dismissing the dialog with anything other than OK
                ' also aborts the close.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ProgressBar1.Style = ProgressBarStyle.Continuous
                    If .Action = 1 Then
                        ' The progress bar advances one step per checked row, then resets to zero
                        ' when done.
                        Dim i As Integer = .ListView1.CheckedItems.Count
                        ProgressBar1.Maximum = i
                        For Each p As Windows.Forms.ListViewItem In .ListView1.CheckedItems
                            If p.Checked Then
                                ' save receives the row name, which is the tab button name, and
                                ' the text at subitem index 1.
                                save(p.Name, p.SubItems(1).Text)
                                ProgressBar1.Value += 1
                            End If
                        Next
                        ProgressBar1.Value = 0
                    End If
                    If .Action = 2 Then e.Cancel = True : Exit Sub
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End With
        ' Unless _exit is True, the close turns into a hide: the window vanishes, _Reset runs and
        ' the close is cancelled. During a Windows shutdown the close is allowed to proceed.
        If _exit = False Then
            ProgressBar1.Style = ProgressBarStyle.Continuous
            Me.Visible = False
            _Reset()
            If e.CloseReason <> CloseReason.WindowsShutDown Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Routes one argument to a text tab, a web tab or a window action. The argument is either the
    ''' whole command line or a single dropped path.
    ''' </summary>
    Sub cmd(ByVal command As String)
        ' Any argument containing "/", other than an address with "://", is taken as a switch and
        ' must match one of the cases exactly. An unknown switch only creates the first text
        ' document.
        If Not command.Contains("/") Or command.Contains("://") Then
            ' Quotes are stripped first, so a quoted "C:\a b.txt" is tested as C:\a b.txt, and ex
            ' takes its last three characters, here txt.
            Dim arg As String = Replace(command, """", "")
            Dim ex As String = Mid(arg, Len(arg) - 2, 3)
            Dim Web_handle As Boolean = False
            If arg.ToLower.Contains("http://") Or Mid(arg.ToLower, 1, 3) = "www" Then
                W_New_Create(arg, "New Tab")
                frm1.T_Switch(Form1.D_Action.html)
                Web_handle = True
                Exit Sub
            Else
                ' Every matched case sets Web_handle, which here only marks the argument as
                ' handled, whether it opened as text or as web.
                Select Case ex.ToLower
                    Case Is = "doc"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "rtf"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "txt"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "dat"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "jsc"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "vbs"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "inf"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "ini"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "log"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "mrc"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "d"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "e"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    Case Is = "s"
                        open(arg)
                        frm1.T_Switch(Form1.D_Action.text)
                        Web_handle = True
                    ' A .url file goes to open_url rather than open and is shown in the web view.
                    Case Is = "url"
                        open_url(arg)
                        frm1.T_Switch(Form1.D_Action.html)
                        Web_handle = True
                    Case Is = "html", Is = "tml" ' "page.html" gives "tml"
                        W_New_Create(arg, "New Tab")
                        frm1.T_Switch(Form1.D_Action.html)
                        Web_handle = True
                    Case Is = "htm"
                        W_New_Create(arg, "New Tab")
                        frm1.T_Switch(Form1.D_Action.html)
                        Web_handle = True
                    Case Is = "shtm"
                        W_New_Create(arg, "New Tab")
                        frm1.T_Switch(Form1.D_Action.html)
                        Web_handle = True
                End Select
            End If
            ' Unmatched extensions fall back: an existing file opens as text whatever its
            ' extension. Anything else is passed to W_New_Create as a web tab, after the one-time
            ' blank document is made.
            If Not Web_handle Then
                If IO.File.Exists(arg) Then
                    open(arg)
                    frm1.T_Switch(Form1.D_Action.text)
                Else
                    ' ssn makes s_new run at most once across calls, so repeated drops or switches
                    ' do not add extra blank documents.
                    If Not ssn Then
                        s_new("", "")
                        ssn = True
                    End If
                    W_New_Create(arg, "New Tab")
                    frm1.T_Switch(Form1.D_Action.html)
                End If
            End If
        Else
            If Not ssn Then
                s_new("", "")
                ssn = True
            End If
            Select Case command
                ' Switches are compared whole and case-sensitively, so "/Show" or "/show now"
                ' matches no case.
                Case Is = "/show"
                    Me.Visible = True
                Case Is = "/exit"
                    Me.Close()
                Case Is = "/type"
                    Dim tp As New FileType
                    tp.ShowDialog()
                Case Is = "/web"
                    frm1.T_Switch(Form1.D_Action.html)
                Case Is = "/text"
                    frm1.T_Switch(Form1.D_Action.text)
                Case Is = "/startup"
                    ' "/startup" is the switch strtup writes into the Run entry; here it only
                    ' enables Timer3.
                    Timer3.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Registers or removes this executable under the machine-wide Run key through the
    ''' WScript.Shell COM object. The old value is deleted first in both cases. With On Error Resume
    ''' Next, any registry call that fails, for example without rights to HKEY_LOCAL_MACHINE, is
    ''' skipped silently.
    ''' </summary>
    Sub strtup(Optional ByVal Remove As Boolean = False)
        On Error Resume Next
        Dim wshShell As Object = CreateObject("wscript.shell")
        wshShell.regdelete("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\MultiDoc")
        If Remove = False Then
            wshShell.regwrite("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "MultiDoc")
            ' The path is quoted so an install folder with spaces still parses, giving "<exe
            ' path>" /startup.
            wshShell.regwrite("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\MultiDoc", """" & Application.ExecutablePath & """" & " /startup")
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Settings.Reload()
        NotifyIcon1.Visible = True
        ' Indexes 0 to 7 must exist in ImageList1. Each bitmap becomes an icon in Module1.Icons
        ' and is disposed right after its handle is taken.
        For i As Integer = 0 To 7
            Dim bmp As Bitmap = ImageList1.Images.Item(i)
            Module1.Icons(i) = Icon.FromHandle(bmp.GetHicon)
            bmp.Dispose()
            bmp = Nothing
        Next
        ' Startupp marks that first-run setup has happened: on the first run, launching at startup
        ' is switched on and registered. Afterwards the Run entry is rewritten on each load while
        ' Startup is True and left alone while it is False.
        If My.Settings.Startupp = False Then
            My.Settings.Startupp = True
            My.Settings.Startup = True
            strtup(False)
            My.Settings.Save()
        Else
            If My.Settings.Startup = True Then
                strtup(False)
                My.Settings.Startupp = True
                My.Settings.Save()
            End If
        End If
        ' A Point compared with Nothing equals (0, 0), so a stored location at the origin also
        ' triggers the reset. Example: a stored size of 40 by 300 fails the width test, and the
        ' defaults (50, 50) and 500 by 500 are saved.
        If My.Settings.Location = Nothing Or My.Settings.Size = New Size(0, 0) Or My.Settings.Location.Y < 0 Or My.Settings.Location.X < 0 Or My.Settings.Size.Width < 50 Or My.Settings.Size.Height < 50 Then
            My.Settings.Location = New Point(50, 50)
            My.Settings.Size = New Size(500, 500)
            My.Settings.Save()
        End If
        ' Stored geometry is applied only for the parts the user chose to remember.
        If My.Settings.G_Rem_Loc = True Then
            Me.Location = My.Settings.Location
        End If
        If My.Settings.G_Rem_Size = True Then
            Me.Size = My.Settings.Size
        End If
        ' docs, sav and preset are initialised before any tab or document is created below, and
        ' before FormClosing can query sav.
        docs.int()
        sav.int()
        preset.int()
        With My.Settings
            ' The split view and toolbox states are restored by replaying their click handlers, so
            ' the layout is set up by the same code path as a user click.
            If .G_Rem_Split = True Then
                If My.Settings.DisplaySplited = True Then
                    SplitScreenToolStripMenuItem_Click(Nothing, Nothing)
                End If
                ToolStripButton5.Checked = .Splited_Web
                ToolStripButton4.Checked = .Splited_text
                Me.T_Switch(Form1.D_Action.refresh)
            End If
            If .G_Rem_ToolBox = True Then
                If My.Settings.TextTool = False Then ToolStripButton14_Click(Nothing, Nothing)
            End If
            If .NewTabAtStart = True Then
                Whistory.addBrowser(W_New_Create(My.Settings.NewTabUrl, "New Tab"))
            End If
            ' The preset file is read whole and handed to preset_load with its path. A missing
            ' file turns AutoLoad off and clears the path, so the warning is not repeated on the
            ' next start.
            If .AutoLoadPresetB = True Then
                Dim pr As String = My.Settings.AutoLoadPresetPath
                If System.IO.File.Exists(pr) Then
                    Dim reader As New System.IO.StreamReader(pr)
                    Dim v As String = reader.ReadToEnd
                    reader.Close()
                    preset_load(v, pr)
                Else
                    MsgBox("The preset set for AutoLoad is not found." & vbNewLine & "The preset will be set to default.", , "Multidoc - Seting - Preset NotFound")
                    My.Settings.AutoLoadPresetB = False
                    My.Settings.AutoLoadPresetPath = ""
                    My.Settings.Save()
                End If
            End If
        End With
        Toolshow.Image = ToolboxImageList.Images(0)
        SetingsToolStripMenuItem.Image = ToolboxImageList.Images(0)
        ' Images(0) is assigned to the two menu items before ToolStripButton14's image is
        ' appended, so the appended image lands at the end of ToolboxImageList.
        ToolboxImageList.Images.Add(ToolStripButton14.Image)
        Script.Language = "VBScript"
        Button19_Click(Nothing, Nothing)
        Button19_Click(Nothing, Nothing)
        SplitContainer3.Panel1Collapsed = True
        SplitContainer4.Panel1Collapsed = True
        r_ref()
        FAV_New()
        RichTextBox1.PerformLayout()
        ' frm1 must point at this form before cmd runs below, since cmd calls frm1.T_Switch.
        frm1 = Me
        RichTextBox1_SelectionChanged(Nothing, Nothing)
        SplitContainer1.Panel2Collapsed = True
        FindToolStripMenuItem.Checked = False
        Timer1.Enabled = True
        ' The first browser tab is built by hand. The FrmBrowser's page is added to the tab
        ' control and linked back through TP, and its browser gets the form's handlers for
        ' navigation, titles, status, progress and new windows.
        Dim tempBrowser As New FrmBrowser
        Dim tempTabPage As MdiTabControl.TabPage
        tempTabPage = TabControl1.TabPages.Add(tempBrowser)
        tempBrowser.TP = tempTabPage
        AddHandler tempTabPage.Click, AddressOf Me.w_Tab_Change
        AddHandler tempBrowser.FormClosed, AddressOf Me.W_Frm_Close
        With tempBrowser.ExBrowser1
            ' tab_i is bumped after use, so the next browser gets a different WEB_New_ name;
            ' W_First keeps this first browser.
            .Name = "WEB_New_" & tab_i
            .Dock = DockStyle.Fill
            tab_i += 1
            ' Script errors are suppressed exactly when the menu item is unchecked.
            .ScriptErrorsSuppressed = invert(ShowScriptErrorToolStripMenuItem.Checked)
            W_curent = tempBrowser.ExBrowser1
            AddHandler .DocumentTitleChanged, AddressOf Me.web_TitleChange
            AddHandler .Navigated, AddressOf Me.web_Navigated
            AddHandler .Navigating, AddressOf Me.web_navigating
            AddHandler .NewWindowExtended, AddressOf Me.web_NewWindow
            AddHandler .NavigatingExtended, AddressOf Me.Web_NavExt
            AddHandler .StatusTextChanged, AddressOf Me.web_StatusChange
            AddHandler .ProgressChanged, AddressOf Me.web_progress
            AddHandler .DocumentCompleted, AddressOf Me.web_DCompleted
            Whistory.addBrowser(tempBrowser.ExBrowser1)
            W_First = tempBrowser.ExBrowser1
            TabControl1.TabPages(TabControl1.TabPages.Count - 1).Select()
            .Navigate(Module1.HOMEPAGE)
        End With
        ' Command() returns everything after the executable name as one string, so several
        ' arguments reach cmd together. With no arguments, a blank text document is created
        ' instead.
        If Microsoft.VisualBasic.Command() = "" Then
            s_new("", "")
        Else
            cmd(Microsoft.VisualBasic.Command())
        End If
        ' Saved options are applied by replaying their menu handlers; the on-top item is checked
        ' first so its handler sees the wanted state.
        If My.Settings.Option_OnTop = True Then
            OnTopToolStripMenuItem.Checked = True
            OnTopToolStripMenuItem_Click(Nothing, Nothing)
        End If
        If My.Settings.option_TextMode = Text_type_enum.code Then CodeWithToolStripMenuItem_Click(Nothing, Nothing)
        If My.Settings.option_TextMode = Text_type_enum.html Then HtmlToolStripMenuItem_Click(Nothing, Nothing)
        If My.Settings.option_web_allowpopup = True Then
            AlowPopupToolStripMenuItem_Click(Nothing, Nothing)
        End If
        If My.Settings.option_web_ShowScriptError = True Then
            ShowScriptErrorToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Tests whether a family name is installed: for an unknown name the Font constructor
    ''' substitutes another family instead of failing, so the name read back differs. For example, a
    ''' misspelled family gives False, while "arial" gives True for an installed Arial because the
    ''' comparison ignores case.
    ''' </summary>
    Private Function is_font(ByVal obj As String) As Boolean
        Try
            Dim testFont As New Drawing.Font(obj, 8, FontStyle.Regular, GraphicsUnit.Document, 0)
            Return testFont.Name.ToLower = obj.ToLower
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The new family is applied only when it is installed and the selection has a single font.
    ''' Size, style, unit and character set are copied from the current selection font.
    ''' </summary>
    Private Sub C_PoliceBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_PoliceBox.SelectedIndexChanged
        Dim t As String = C_PoliceBox.Text
        If is_font(t) And RichTextBox1.SelectionFont IsNot Nothing Then
            RichTextBox1.SelectionFont = New Font(t, RichTextBox1.SelectionFont.Size, RichTextBox1.SelectionFont.Style, RichTextBox1.SelectionFont.Unit, RichTextBox1.SelectionFont.GdiCharSet)
        End If
    End Sub

    Private Sub C_Bulet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Bulet.Click
        If RichTextBox1.SelectionBullet = False Then
            RichTextBox1.SelectionBullet = True
        Else
            RichTextBox1.SelectionBullet = False
        End If
        ' The button mirrors the selection's bullet state after the toggle.
        C_Bulet.Checked = RichTextBox1.SelectionBullet
    End Sub
    Private Sub C_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Font.Click
        ' The dialog starts from the selection's font and colour, and both are written back only
        ' on OK.
        Dim t As New FontDialog()
        t.FontMustExist = True
        t.AllowScriptChange = True
        t.AllowSimulations = True
        t.AllowVectorFonts = True
        t.AllowVerticalFonts = True
        t.Color = RichTextBox1.SelectionColor
        t.ShowApply = True
        t.ShowColor = True
        t.ShowEffects = True
        t.Font = RichTextBox1.SelectionFont
        If t.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionFont = t.Font
            RichTextBox1.SelectionColor = t.Color
        End If
    End Sub

    Private Sub C_SizeBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C_SizeBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The size is applied only when Enter is pressed, only for a positive number, and only
            ' to a selection in one font.
            If C_SizeBox.Text <> "" And isinteger(C_SizeBox.Text) And Val(C_SizeBox.Text) > 0 And RichTextBox1.SelectionFont IsNot Nothing Then
                ' The text is converted implicitly to the Single size, so "14" sets size 14 in the
                ' selection's current unit.
                RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont.Name, C_SizeBox.Text, RichTextBox1.SelectionFont.Style, RichTextBox1.SelectionFont.Unit, RichTextBox1.SelectionFont.GdiCharSet)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Relies on implicit string-to-Integer conversion: "abc" throws and gives False, while "12.5"
    ''' converts without error and gives True.
    ''' </summary>
    Private Function isinteger(ByVal obj As String) As Boolean
        Try
            Dim i As Integer = obj
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
