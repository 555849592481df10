''' <summary>
''' Lets the user edit the application's settings. Load reloads My.Settings and copies each value
''' into its control, and Save copies the controls back and persists them. Three panels share the
''' General panel's position, and Sel shows one at a time, driven by the tree or two buttons. Each
''' time-out setting stores -1 for "don't ask" and a number of seconds otherwise. Button1 rejects
''' non-numeric time-outs before calling Save, which assigns the box text straight to the settings.
''' </summary>
Public Class FrmSetings
    Private Sub FrmSetings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reload throws away unsaved in-memory changes, so the controls always start from the
        ' persisted values.
        My.Settings.Reload()
        TreeView1.Nodes(0).Expand()
        ' The other panels are stacked on the General panel and hidden, so Sel can switch pages by
        ' visibility alone.
        _TextEditor.Location = _General.Location
        _TextEditor.Visible = False
        _WebBrowser.Location = _General.Location
        _WebBrowser.Visible = False
        ' Only the height is forced, to 282; the designer width is kept.
        Size = New Size(Size.Width, 282)

        With My.Settings


            G_REM_LOC.Checked = .G_Rem_Loc
            G_REM_SIZE.Checked = .G_Rem_Size
            G_REM_SPLIT.Checked = .G_Rem_Split
            G_REM_TOOLBOX.Checked = .G_Rem_ToolBox
        'General
            g_STARTUP.Checked = .Startup
            ' A stored 0 selects show; any other value selects hide.
            If .StartUp_ShowHide = 0 Then G_START_SHOW.Checked = True Else G_START_HIDE.Checked = True


            'WEB-BROWSER 
            W_NewTabOnStart.Checked = .NewTabAtStart
            W_NewTab.Text = .NewTabUrl
            ' With -1, the box shows "0". Unchecking ask disables the box through
            ' W_PoPup_ask_CheckedChanged, but only when the checked state actually changes.
            If .Popup_BlockT = -1 Then
                W_PoPup_ask.Checked = False
                W_PoPup_dontAsk.Checked = True
                W_PoPup_TimeOut.Text = "0"
            Else
                W_PoPup_ask.Checked = True
                W_PoPup_dontAsk.Checked = False
                ' For example, a stored 5 shows "5" with ask checked and the box enabled.
                W_PoPup_TimeOut.Text = .Popup_BlockT
            End If

            If .Nav_BlockT = -1 Then
                W_Nav_Ask.Checked = False
                W_Nav_DontAsk.Checked = True
                W_Nav_TimeOut.Text = "0"
            Else
                W_Nav_Ask.Checked = True
                W_Nav_DontAsk.Checked = False
                W_Nav_TimeOut.Text = .Nav_BlockT

            End If

            T_AutoLoadPreset_Bool.Checked = .AutoLoadPresetB
            T_AutoLoadPreset_Path.Text = .AutoLoadPresetPath
            T_DefaultDocument.Text = .DefaultDocument


        End With

    End Sub


    Public Sub Save()
        With My.Settings
            ' This compares against the stored value, so it must run before Startup is
            ' overwritten; turning startup on writes the Run value, turning it off deletes it.
            If g_STARTUP.Checked <> .Startup Then frm1.strtup(Not g_STARTUP.Checked)
            .G_Rem_Loc = G_REM_LOC.Checked
            .G_Rem_Size = G_REM_SIZE.Checked
            .G_Rem_Split = G_REM_SPLIT.Checked
            .G_Rem_ToolBox = G_REM_TOOLBOX.Checked
            'General 
            .Startup = g_STARTUP.Checked
            ' Hide stores 1, matching the 0-or-other test in Load.
            If G_START_SHOW.Checked = True Then .StartUp_ShowHide = 0 Else .StartUp_ShowHide = 1

            'WEB-BROWSER 
            .NewTabAtStart = W_NewTabOnStart.Checked
            .NewTabUrl = W_NewTab.Text
            If W_PoPup_dontAsk.Checked = True Then .Popup_BlockT = -1
            ' The text is converted implicitly. If neither pop-up option is checked, Popup_BlockT
            ' keeps its old value.
            If W_PoPup_ask.Checked = True Then .Popup_BlockT = W_PoPup_TimeOut.Text
            ' Unlike the pop-up lines, any state other than don't-ask stores the box text. This
            ' matches Button1's test on Not W_Nav_DontAsk.
            If W_Nav_DontAsk.Checked = True Then .Nav_BlockT = -1 Else .Nav_BlockT = W_Nav_TimeOut.Text

            .AutoLoadPresetB = T_AutoLoadPreset_Bool.Checked
            .AutoLoadPresetPath = T_AutoLoadPreset_Path.Text
            .DefaultDocument = T_DefaultDocument.Text
            ' Until this call, the assignments above exist only in memory.
            .Save()
        End With

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Only nodes named Node0, Node1 and Node2 switch panels; selecting any other node leaves
        ' the current panel showing.
        If e.Node.Name = "Node1" Then
            Sel(ttype.web)
        End If

        If e.Node.Name = "Node2" Then
            Sel(ttype.text)
        End If

        If e.Node.Name = "Node0" Then
            Sel(ttype.general)
        End If

    End Sub

    Private Enum ttype
        general
        web
        text
    End Enum


    ''' <summary>
    ''' Exactly one of the three panels is visible after each case.
    ''' </summary>
    Private Sub Sel(ByVal I As ttype)
        Select Case I
            Case ttype.general
                _General.Visible = True
                _TextEditor.Visible = False
                _WebBrowser.Visible = False
            Case ttype.web
                _General.Visible = False
                _TextEditor.Visible = False
                _WebBrowser.Visible = True
            Case ttype.text
                _General.Visible = False
                _TextEditor.Visible = True
                _WebBrowser.Visible = False
        End Select
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Sel(ttype.web)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Sel(ttype.text)

    End Sub

    Private Sub T_AutoLoadPreset_Bool_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_AutoLoadPreset_Bool.CheckedChanged
        ' The path box can be edited only while auto-load is on.
        T_AutoLoadPreset_Path.Enabled = T_AutoLoadPreset_Bool.Checked
    End Sub

    Private Sub W_PoPup_ask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles W_PoPup_ask.CheckedChanged
        W_PoPup_TimeOut.Enabled = W_PoPup_ask.Checked
    End Sub

    Private Sub W_Nav_Ask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles W_Nav_Ask.CheckedChanged
        W_Nav_TimeOut.Enabled = W_Nav_Ask.Checked
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cancelling the dialog unchecks auto-load, and that also disables the path box through
        ' its CheckedChanged handler.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then T_AutoLoadPreset_Path.Text = OpenFileDialog1.FileName Else T_AutoLoadPreset_Bool.Checked = False
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A time-out that Save reads must be a number; otherwise the dialog stays open unsaved.
        If (W_PoPup_ask.Checked And Not IsNumeric(W_PoPup_TimeOut.Text)) Or (Not W_Nav_DontAsk.Checked And Not IsNumeric(W_Nav_TimeOut.Text)) Then
            MsgBox("The time-out must be a number of seconds")
            Exit Sub
        End If
        Save()
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without saving; the next Load reloads the stored values, so edits made here are
        ' dropped.
        Close()
    End Sub
End Class
