Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer. It builds the main window: ToolStrip5 (views,
    'options and help) above SplitContainer3, whose Panel1 is the web side and Panel2 the editor
    'side, and StatusStrip1 below.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.state = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolboxImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.nTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Color1 = New System.Windows.Forms.ColorDialog
        Me.Save1 = New System.Windows.Forms.SaveFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Open1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.SetingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Save12 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.Close1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Smenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.C_Html = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.OneAtTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.OnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlowPopupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowScriptErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SniferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ModifyThisPageInRealTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeWithToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NormalTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewMultiDocSourceCodeAndVoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewAllMyOthersFreeProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SourceCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForNewVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.GotoDorvaRixFreeDownloadListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendSugjestionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendBugReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.DorvaRixProductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MultidocWeb211ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeBySyvoLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton6 = New System.Windows.Forms.ToolStripDropDownButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Status1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip
        Me.PREVIEWMASK = New System.Windows.Forms.ToolStripMenuItem
        Me.W_B_Back = New System.Windows.Forms.ToolStripSplitButton
        Me.W_B_Next = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.W_AdressBar = New System.Windows.Forms.RichTextBox
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip
        Me.W_Url_limit = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.TabControl1 = New MdiTabControl.TabControl
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.SavenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SavenameAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveWithPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.TextColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeAllTextColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextColorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BackColorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RapidToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.CustomiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WordStatisticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.C_PoliceBox = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.C_SizeBox = New System.Windows.Forms.ToolStripComboBox
        Me.C_Blod = New System.Windows.Forms.ToolStripButton
        Me.C_Italic = New System.Windows.Forms.ToolStripButton
        Me.C_Underline = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.C_Par_Gauche = New System.Windows.Forms.ToolStripButton
        Me.C_Par_Center = New System.Windows.Forms.ToolStripButton
        Me.C_Par_Droite = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.C_Bulet = New System.Windows.Forms.ToolStripButton
        Me.C_Color = New System.Windows.Forms.ToolStripButton
        Me.C_BackColor = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.C_Font = New System.Windows.Forms.ToolStripButton
        Me.C_Lock = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.C_Undo = New System.Windows.Forms.ToolStripButton
        Me.C_ReDo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.Toolshow = New System.Windows.Forms.ToolStripButton
        Me.Bar1 = New System.Windows.Forms.ToolStrip
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.TBar = New System.Windows.Forms.Panel
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.M_TabSpc = New System.Windows.Forms.GroupBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.M_BuletSpc = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Keep1 = New System.Windows.Forms.RichTextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Col_Text = New System.Windows.Forms.PictureBox
        Me.Col_Back = New System.Windows.Forms.PictureBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Zom1 = New CollapsibleGroupBox.CollapsibleGroupBox
        Me.Sel = New System.Windows.Forms.RichTextBox
        Me.Preset1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Calc_catch = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button20 = New System.Windows.Forms.Button
        Me.M_New_tab = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Sel1 = New CollapsibleGroupBox.CollapsibleGroupBox
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.w_list = New System.Windows.Forms.ListView
        Me.W_g = New CollapsibleGroupBox.CollapsibleGroupBox
        Me.DetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.Recent = New System.Windows.Forms.ListView
        Me.Recent1 = New CollapsibleGroupBox.CollapsibleGroupBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.No1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Bar1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TBar.SuspendLayout()
        Me.M_TabSpc.SuspendLayout()
        Me.M_BuletSpc.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Zom1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Sel1.SuspendLayout()
        Me.W_g.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Recent1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'state
        '
        Me.state.ImageStream = CType(resources.GetObject("state.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.state.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolboxImageList
        '
        Me.ToolboxImageList.ImageStream = CType(resources.GetObject("ToolboxImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolboxImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'nTimer
        '
        Me.nTimer.Interval = 100
        '
        'Color1
        '
        Me.Color1.AnyColor = True
        Me.Color1.FullOpen = True
        '
        'Save1
        '
        Me.Save1.Filter = "Rich Text Format (*.rtf)|*.rtf|Text Document (*.txt)|*.txt|Rich Text without objects (*.rtf)|*.rtf|Text with objects (*.txt)|*.txt|Unicode Text Document (*.txt)|*.txt"
        Me.Save1.Title = "Save"
        '
        'SaveFileDialog1
        '
        '
        'Open1
        '
        Me.Open1.Filter = "Documents (*.rtf;*.txt;*.doc;*.1sf;*.2sf)|*.rtf;*.txt;*.doc;*.1sf;*.2sf|All Files (*.*)|*.*"
        Me.Open1.Title = "Open"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "Show / Hide"
        Me.ToolStripMenuItem14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        '
        'SetingsToolStripMenuItem
        '
        Me.SetingsToolStripMenuItem.Name = "SetingsToolStripMenuItem"
        Me.SetingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "Exit"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem16, Me.SetingsToolStripMenuItem, Me.ToolStripMenuItem17, Me.ToolStripMenuItem15})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(140, 82)
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "MultiDoc web"
        '
        'Save12
        '
        Me.Save12.Text = "save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "save as ..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'Close1
        '
        Me.Close1.Name = "Close1"
        Me.Close1.Text = "close"
        '
        'Smenu
        '
        Me.Smenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Save12, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem7, Me.Close1})
        Me.Smenu.Name = "Smenu"
        Me.Smenu.Size = New System.Drawing.Size(140, 76)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.Text = "Cut"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Select All"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.CutToolStripMenuItem1, Me.ToolStripMenuItem6, Me.ToolStripMenuItem5})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 98)
        '
        'CutToolStripMenuItem2
        '
        Me.CutToolStripMenuItem2.Name = "CutToolStripMenuItem2"
        Me.CutToolStripMenuItem2.Text = "Cut"
        '
        'CopyToolStripMenuItem2
        '
        Me.CopyToolStripMenuItem2.Name = "CopyToolStripMenuItem2"
        Me.CopyToolStripMenuItem2.Text = "Copy"
        '
        'PasteToolStripMenuItem2
        '
        Me.PasteToolStripMenuItem2.Name = "PasteToolStripMenuItem2"
        Me.PasteToolStripMenuItem2.Text = "Paste"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'SelectAllToolStripMenuItem1
        '
        Me.SelectAllToolStripMenuItem1.Name = "SelectAllToolStripMenuItem1"
        Me.SelectAllToolStripMenuItem1.Text = "Select All"
        '
        'C_Html
        '
        Me.C_Html.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem2, Me.CopyToolStripMenuItem2, Me.PasteToolStripMenuItem2, Me.ToolStripMenuItem10, Me.SelectAllToolStripMenuItem1})
        Me.C_Html.Name = "C_Html"
        Me.C_Html.Size = New System.Drawing.Size(140, 98)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Text = "View:"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Text"
        Me.ToolStripButton4.ToolTipText = "Text editor"
        Me.ToolStripButton4.Checked = True
        Me.ToolStripButton4.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Web"
        Me.ToolStripButton5.ToolTipText = "Web browser"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'OneAtTimeToolStripMenuItem
        '
        Me.OneAtTimeToolStripMenuItem.Name = "OneAtTimeToolStripMenuItem"
        Me.OneAtTimeToolStripMenuItem.Text = "One at a time"
        Me.OneAtTimeToolStripMenuItem.Checked = True
        Me.OneAtTimeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'SplitScreenToolStripMenuItem
        '
        Me.SplitScreenToolStripMenuItem.Name = "SplitScreenToolStripMenuItem"
        Me.SplitScreenToolStripMenuItem.Text = "Split screen"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Text = "Display"
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OneAtTimeToolStripMenuItem, Me.SplitScreenToolStripMenuItem})
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'OnTopToolStripMenuItem
        '
        Me.OnTopToolStripMenuItem.Name = "OnTopToolStripMenuItem"
        Me.OnTopToolStripMenuItem.Text = "On top"
        Me.OnTopToolStripMenuItem.CheckOnClick = True
        '
        'AlowPopupToolStripMenuItem
        '
        Me.AlowPopupToolStripMenuItem.Name = "AlowPopupToolStripMenuItem"
        Me.AlowPopupToolStripMenuItem.Text = "Allow popups"
        '
        'ShowScriptErrorToolStripMenuItem
        '
        Me.ShowScriptErrorToolStripMenuItem.Name = "ShowScriptErrorToolStripMenuItem"
        Me.ShowScriptErrorToolStripMenuItem.Text = "Show script errors"
        '
        'SniferToolStripMenuItem
        '
        Me.SniferToolStripMenuItem.Name = "SniferToolStripMenuItem"
        Me.SniferToolStripMenuItem.Text = "Sniffer"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'ModifyThisPageInRealTimeToolStripMenuItem
        '
        Me.ModifyThisPageInRealTimeToolStripMenuItem.Name = "ModifyThisPageInRealTimeToolStripMenuItem"
        Me.ModifyThisPageInRealTimeToolStripMenuItem.Text = "Modify this page in real time"
        '
        'WebToolStripMenuItem
        '
        Me.WebToolStripMenuItem.Name = "WebToolStripMenuItem"
        Me.WebToolStripMenuItem.Text = "Web"
        Me.WebToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlowPopupToolStripMenuItem, Me.ShowScriptErrorToolStripMenuItem, Me.SniferToolStripMenuItem, Me.ToolStripMenuItem9, Me.ModifyThisPageInRealTimeToolStripMenuItem})
        '
        'CodeWithToolStripMenuItem
        '
        Me.CodeWithToolStripMenuItem.Name = "CodeWithToolStripMenuItem"
        Me.CodeWithToolStripMenuItem.Text = "Code"
        '
        'NormalTextToolStripMenuItem
        '
        Me.NormalTextToolStripMenuItem.Name = "NormalTextToolStripMenuItem"
        Me.NormalTextToolStripMenuItem.Text = "Normal text"
        Me.NormalTextToolStripMenuItem.Checked = True
        Me.NormalTextToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'HtmlToolStripMenuItem
        '
        Me.HtmlToolStripMenuItem.Name = "HtmlToolStripMenuItem"
        Me.HtmlToolStripMenuItem.Text = "Html"
        '
        'TextModeToolStripMenuItem
        '
        Me.TextModeToolStripMenuItem.Name = "TextModeToolStripMenuItem"
        Me.TextModeToolStripMenuItem.Text = "Text mode"
        Me.TextModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CodeWithToolStripMenuItem, Me.NormalTextToolStripMenuItem, Me.HtmlToolStripMenuItem})
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Text = "Options"
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnTopToolStripMenuItem, Me.WebToolStripMenuItem, Me.TextModeToolStripMenuItem})
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ViewMultiDocSourceCodeAndVoteToolStripMenuItem
        '
        Me.ViewMultiDocSourceCodeAndVoteToolStripMenuItem.Name = "ViewMultiDocSourceCodeAndVoteToolStripMenuItem"
        Me.ViewMultiDocSourceCodeAndVoteToolStripMenuItem.Text = "View the source code page"
        '
        'ViewAllMyOthersFreeProjectToolStripMenuItem
        '
        Me.ViewAllMyOthersFreeProjectToolStripMenuItem.Name = "ViewAllMyOthersFreeProjectToolStripMenuItem"
        Me.ViewAllMyOthersFreeProjectToolStripMenuItem.Text = "View the other free projects"
        '
        'SourceCodeToolStripMenuItem
        '
        Me.SourceCodeToolStripMenuItem.Name = "SourceCodeToolStripMenuItem"
        Me.SourceCodeToolStripMenuItem.Text = "Source code"
        Me.SourceCodeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMultiDocSourceCodeAndVoteToolStripMenuItem, Me.ViewAllMyOthersFreeProjectToolStripMenuItem})
        '
        'CheckForNewVersionToolStripMenuItem
        '
        Me.CheckForNewVersionToolStripMenuItem.Name = "CheckForNewVersionToolStripMenuItem"
        Me.CheckForNewVersionToolStripMenuItem.Text = "Check for a new version"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'GotoDorvaRixFreeDownloadListToolStripMenuItem
        '
        Me.GotoDorvaRixFreeDownloadListToolStripMenuItem.Name = "GotoDorvaRixFreeDownloadListToolStripMenuItem"
        Me.GotoDorvaRixFreeDownloadListToolStripMenuItem.Text = "Free download list"
        '
        'ApplicationToolStripMenuItem
        '
        Me.ApplicationToolStripMenuItem.Name = "ApplicationToolStripMenuItem"
        Me.ApplicationToolStripMenuItem.Text = "Application"
        Me.ApplicationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForNewVersionToolStripMenuItem, Me.ToolStripMenuItem11, Me.GotoDorvaRixFreeDownloadListToolStripMenuItem})
        '
        'SendSugjestionToolStripMenuItem
        '
        Me.SendSugjestionToolStripMenuItem.Name = "SendSugjestionToolStripMenuItem"
        Me.SendSugjestionToolStripMenuItem.Text = "Send a suggestion"
        '
        'SendBugReportToolStripMenuItem
        '
        Me.SendBugReportToolStripMenuItem.Name = "SendBugReportToolStripMenuItem"
        Me.SendBugReportToolStripMenuItem.Text = "Send a bug report"
        '
        'ContactUsToolStripMenuItem
        '
        Me.ContactUsToolStripMenuItem.Name = "ContactUsToolStripMenuItem"
        Me.ContactUsToolStripMenuItem.Text = "Contact us"
        Me.ContactUsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendSugjestionToolStripMenuItem, Me.SendBugReportToolStripMenuItem})
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'DorvaRixProductionToolStripMenuItem
        '
        Me.DorvaRixProductionToolStripMenuItem.Name = "DorvaRixProductionToolStripMenuItem"
        Me.DorvaRixProductionToolStripMenuItem.Text = "Production"
        Me.DorvaRixProductionToolStripMenuItem.Enabled = False
        '
        'MultidocWeb211ToolStripMenuItem
        '
        Me.MultidocWeb211ToolStripMenuItem.Name = "MultidocWeb211ToolStripMenuItem"
        Me.MultidocWeb211ToolStripMenuItem.Text = "About MultiDoc web"
        '
        'MakeBySyvoLioToolStripMenuItem
        '
        Me.MakeBySyvoLioToolStripMenuItem.Name = "MakeBySyvoLioToolStripMenuItem"
        Me.MakeBySyvoLioToolStripMenuItem.Text = "Author"
        Me.MakeBySyvoLioToolStripMenuItem.Enabled = False
        '
        'ToolStripDropDownButton6
        '
        Me.ToolStripDropDownButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton6.Name = "ToolStripDropDownButton6"
        Me.ToolStripDropDownButton6.Text = "Help"
        Me.ToolStripDropDownButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SourceCodeToolStripMenuItem, Me.ApplicationToolStripMenuItem, Me.ContactUsToolStripMenuItem, Me.ToolStripMenuItem12, Me.DorvaRixProductionToolStripMenuItem, Me.MultidocWeb211ToolStripMenuItem, Me.MakeBySyvoLioToolStripMenuItem})
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator12, Me.ToolStripDropDownButton4, Me.ToolStripSeparator14, Me.ToolStripDropDownButton5, Me.ToolStripSeparator13, Me.ToolStripDropDownButton6})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'Status1
        '
        Me.Status1.Spring = True
        Me.Status1.Text = "Redy."
        Me.Status1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Status1.Name = "Status1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(120, 16)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status1, Me.ProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 590)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        '
        'PREVIEWMASK
        '
        Me.PREVIEWMASK.Name = "PREVIEWMASK"
        Me.PREVIEWMASK.Text = "History"
        '
        'W_B_Back
        '
        Me.W_B_Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.W_B_Back.Name = "W_B_Back"
        Me.W_B_Back.Text = "Back"
        Me.W_B_Back.ToolTipText = "Back (the arrow lists the history)"
        Me.W_B_Back.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PREVIEWMASK})
        '
        'W_B_Next
        '
        Me.W_B_Next.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.W_B_Next.Name = "W_B_Next"
        Me.W_B_Next.Text = "Next"
        Me.W_B_Next.ToolTipText = "Forward"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Stop"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Refresh"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Home"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Fav"
        Me.ToolStripButton10.ToolTipText = "Favorites"
        Me.ToolStripButton10.CheckOnClick = True
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.AutoSize = False
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.W_B_Back, Me.W_B_Next, Me.ToolStripSeparator2, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator11, Me.ToolStripButton10, Me.ToolStripSeparator1})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(300, 25)
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'W_AdressBar
        '
        Me.W_AdressBar.DetectUrls = False
        Me.W_AdressBar.Multiline = False
        Me.W_AdressBar.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.W_AdressBar.TabIndex = 1
        Me.W_AdressBar.Text = ""
        Me.W_AdressBar.Location = New System.Drawing.Point(302, 2)
        Me.W_AdressBar.Name = "W_AdressBar"
        Me.W_AdressBar.Size = New System.Drawing.Size(44, 21)
        '
        'W_Url_limit
        '
        Me.W_Url_limit.Name = "W_Url_limit"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Text = "Search"
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "New tab"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStrip8
        '
        Me.ToolStrip8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip8.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip8.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.W_Url_limit, Me.ToolStripLabel3, Me.ToolStripTextBox1, Me.ToolStripSeparator16, Me.ToolStripButton3, Me.ToolStripSeparator15})
        Me.ToolStrip8.Location = New System.Drawing.Point(350, 0)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(260, 25)
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.W_AdressBar)
        Me.Panel1.Controls.Add(Me.ToolStrip8)
        Me.Panel1.Controls.Add(Me.ToolStrip6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 26)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Text = "Favorites"
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Text = "Add"
        Me.ToolStripButton13.ToolTipText = "Add the current page"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Del"
        Me.ToolStripButton12.ToolTipText = "Delete the selected favorite"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "X"
        Me.ToolStripButton11.ToolTipText = "Close the favorites"
        Me.ToolStripButton11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'ToolStrip7
        '
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.ToolStripButton13, Me.ToolStripButton12, Me.ToolStripButton11})
        Me.ToolStrip7.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Size = New System.Drawing.Size(160, 25)
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'ListView2
        '
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.MultiSelect = False
        Me.ListView2.SmallImageList = Me.ImgList
        Me.ListView2.LargeImageList = Me.ImgList
        Me.ListView2.View = System.Windows.Forms.View.List
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.Location = New System.Drawing.Point(0, 25)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(160, 513)
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(446, 538)
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 26)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Panel1.Controls.Add(Me.ListView2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ToolStrip7)
        Me.SplitContainer4.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer4.Size = New System.Drawing.Size(610, 538)
        Me.SplitContainer4.SplitterDistance = 160
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "New"
        Me.NewToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+N"
        '
        'OpenNewToolStripMenuItem
        '
        Me.OpenNewToolStripMenuItem.Name = "OpenNewToolStripMenuItem"
        Me.OpenNewToolStripMenuItem.Text = "Open ..."
        Me.OpenNewToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+O"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'SavenameToolStripMenuItem
        '
        Me.SavenameToolStripMenuItem.Name = "SavenameToolStripMenuItem"
        Me.SavenameToolStripMenuItem.Text = "Save"
        Me.SavenameToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+S"
        '
        'SavenameAsToolStripMenuItem
        '
        Me.SavenameAsToolStripMenuItem.Name = "SavenameAsToolStripMenuItem"
        Me.SavenameAsToolStripMenuItem.Text = "Save as ..."
        '
        'SaveWithPasswordToolStripMenuItem
        '
        Me.SaveWithPasswordToolStripMenuItem.Name = "SaveWithPasswordToolStripMenuItem"
        Me.SaveWithPasswordToolStripMenuItem.Text = "Save with password ..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "File"
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenNewToolStripMenuItem, Me.ToolStripMenuItem1, Me.SavenameToolStripMenuItem, Me.SavenameAsToolStripMenuItem, Me.SaveWithPasswordToolStripMenuItem, Me.ToolStripMenuItem13, Me.ExitToolStripMenuItem})
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Text = "Find"
        Me.FindToolStripMenuItem.CheckOnClick = True
        Me.FindToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+F"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'TextColorToolStripMenuItem
        '
        Me.TextColorToolStripMenuItem.Name = "TextColorToolStripMenuItem"
        Me.TextColorToolStripMenuItem.Text = "Text color"
        '
        'BackColorToolStripMenuItem
        '
        Me.BackColorToolStripMenuItem.Name = "BackColorToolStripMenuItem"
        Me.BackColorToolStripMenuItem.Text = "Back color"
        '
        'ChangeAllTextColorToolStripMenuItem
        '
        Me.ChangeAllTextColorToolStripMenuItem.Name = "ChangeAllTextColorToolStripMenuItem"
        Me.ChangeAllTextColorToolStripMenuItem.Text = "All the text"
        Me.ChangeAllTextColorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextColorToolStripMenuItem, Me.BackColorToolStripMenuItem})
        '
        'TextColorToolStripMenuItem1
        '
        Me.TextColorToolStripMenuItem1.Name = "TextColorToolStripMenuItem1"
        Me.TextColorToolStripMenuItem1.Text = "Text color"
        '
        'BackColorToolStripMenuItem1
        '
        Me.BackColorToolStripMenuItem1.Name = "BackColorToolStripMenuItem1"
        Me.BackColorToolStripMenuItem1.Text = "Back color"
        '
        'SelectedToolStripMenuItem
        '
        Me.SelectedToolStripMenuItem.Name = "SelectedToolStripMenuItem"
        Me.SelectedToolStripMenuItem.Text = "Selected text"
        Me.SelectedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextColorToolStripMenuItem1, Me.BackColorToolStripMenuItem1})
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Text = "Color"
        Me.ColorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeAllTextColorToolStripMenuItem, Me.SelectedToolStripMenuItem})
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Text = "Word wrap"
        '
        'RapidToolsToolStripMenuItem
        '
        Me.RapidToolsToolStripMenuItem.Name = "RapidToolsToolStripMenuItem"
        Me.RapidToolsToolStripMenuItem.Text = "Rapid tools"
        Me.RapidToolsToolStripMenuItem.CheckOnClick = True
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'CustomiseToolStripMenuItem
        '
        Me.CustomiseToolStripMenuItem.Name = "CustomiseToolStripMenuItem"
        Me.CustomiseToolStripMenuItem.Text = "Customise ..."
        '
        'WordStatisticToolStripMenuItem
        '
        Me.WordStatisticToolStripMenuItem.Name = "WordStatisticToolStripMenuItem"
        Me.WordStatisticToolStripMenuItem.Text = "Word statistic"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "Edit"
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripMenuItem2, Me.SelectAllToolStripMenuItem, Me.FindToolStripMenuItem, Me.ToolStripMenuItem3, Me.ColorToolStripMenuItem, Me.ToolStripMenuItem4, Me.WordWrapToolStripMenuItem, Me.RapidToolsToolStripMenuItem, Me.ToolStripMenuItem8, Me.CustomiseToolStripMenuItem, Me.WordStatisticToolStripMenuItem})
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'C_PoliceBox
        '
        Me.C_PoliceBox.Items.AddRange(New Object() {"Arial", "Courier New", "Microsoft Sans Serif", "Tahoma", "Times New Roman", "Verdana", "DejaVu Sans", "DejaVu Serif", "DejaVu Sans Mono"})
        Me.C_PoliceBox.ToolTipText = "Font"
        Me.C_PoliceBox.Name = "C_PoliceBox"
        Me.C_PoliceBox.Size = New System.Drawing.Size(120, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'C_SizeBox
        '
        Me.C_SizeBox.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.C_SizeBox.ToolTipText = "Size"
        Me.C_SizeBox.Name = "C_SizeBox"
        Me.C_SizeBox.Size = New System.Drawing.Size(45, 25)
        '
        'C_Blod
        '
        Me.C_Blod.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Blod.Name = "C_Blod"
        Me.C_Blod.Text = "B"
        Me.C_Blod.ToolTipText = "Bold"
        Me.C_Blod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'C_Italic
        '
        Me.C_Italic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Italic.Name = "C_Italic"
        Me.C_Italic.Text = "I"
        Me.C_Italic.ToolTipText = "Italic"
        Me.C_Italic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'C_Underline
        '
        Me.C_Underline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Underline.Name = "C_Underline"
        Me.C_Underline.Text = "U"
        Me.C_Underline.ToolTipText = "Underline"
        Me.C_Underline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'C_Par_Gauche
        '
        Me.C_Par_Gauche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Par_Gauche.Name = "C_Par_Gauche"
        Me.C_Par_Gauche.Text = "Left"
        Me.C_Par_Gauche.ToolTipText = "Align left"
        '
        'C_Par_Center
        '
        Me.C_Par_Center.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Par_Center.Name = "C_Par_Center"
        Me.C_Par_Center.Text = "Center"
        Me.C_Par_Center.ToolTipText = "Center"
        '
        'C_Par_Droite
        '
        Me.C_Par_Droite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Par_Droite.Name = "C_Par_Droite"
        Me.C_Par_Droite.Text = "Right"
        Me.C_Par_Droite.ToolTipText = "Align right"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'C_Bulet
        '
        Me.C_Bulet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Bulet.Name = "C_Bulet"
        Me.C_Bulet.Text = "Bullet"
        Me.C_Bulet.ToolTipText = "Bullets"
        '
        'C_Color
        '
        Me.C_Color.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Color.Name = "C_Color"
        Me.C_Color.Text = "Color"
        Me.C_Color.ToolTipText = "Text color"
        '
        'C_BackColor
        '
        Me.C_BackColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_BackColor.Name = "C_BackColor"
        Me.C_BackColor.Text = "Back"
        Me.C_BackColor.ToolTipText = "Back color"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'C_Font
        '
        Me.C_Font.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Font.Name = "C_Font"
        Me.C_Font.Text = "Font"
        Me.C_Font.ToolTipText = "Font ..."
        '
        'C_Lock
        '
        Me.C_Lock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Lock.Name = "C_Lock"
        Me.C_Lock.Text = "Protect"
        Me.C_Lock.ToolTipText = "Protect the selection"
        Me.C_Lock.CheckOnClick = True
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'C_Undo
        '
        Me.C_Undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_Undo.Name = "C_Undo"
        Me.C_Undo.Text = "Undo"
        '
        'C_ReDo
        '
        Me.C_ReDo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.C_ReDo.Name = "C_ReDo"
        Me.C_ReDo.Text = "Redo"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "{ }"
        Me.ToolStripButton1.ToolTipText = "Check the brackets"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Find"
        Me.ToolStripButton2.ToolTipText = "Find"
        Me.ToolStripButton2.CheckOnClick = True
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'Toolshow
        '
        Me.Toolshow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.Toolshow.Name = "Toolshow"
        Me.Toolshow.Text = "Tools"
        Me.Toolshow.ToolTipText = "Show the rapid tools"
        Me.Toolshow.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripSeparator3, Me.C_PoliceBox, Me.ToolStripSeparator4, Me.C_SizeBox, Me.C_Blod, Me.C_Italic, Me.C_Underline, Me.ToolStripSeparator5, Me.C_Par_Gauche, Me.C_Par_Center, Me.C_Par_Droite, Me.ToolStripSeparator6, Me.C_Bulet, Me.C_Color, Me.C_BackColor, Me.ToolStripSeparator7, Me.C_Font, Me.C_Lock, Me.ToolStripSeparator8, Me.C_Undo, Me.C_ReDo, Me.ToolStripSeparator9, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator10, Me.Toolshow})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Bar1
        '
        Me.Bar1.ContextMenuStrip = Me.Smenu
        Me.Bar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Bar1.Location = New System.Drawing.Point(0, 25)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(884, 25)
        Me.Bar1.Text = "Bar1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Text = "Rapid tools"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Text = "Hide the rapid tools"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButton14})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(231, 25)
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'Button19
        '
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button19.UseVisualStyleBackColor = True
        Me.Button19.Location = New System.Drawing.Point(104, 2)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(20, 20)
        '
        'Button5
        '
        Me.Button5.Text = "+"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Location = New System.Drawing.Point(6, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(32, 22)
        '
        'Button3
        '
        Me.Button3.Text = "-"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Location = New System.Drawing.Point(42, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 22)
        '
        'Button4
        '
        Me.Button4.Text = "0"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Location = New System.Drawing.Point(78, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 22)
        '
        'M_TabSpc
        '
        Me.M_TabSpc.Controls.Add(Me.Button5)
        Me.M_TabSpc.Controls.Add(Me.Button3)
        Me.M_TabSpc.Controls.Add(Me.Button4)
        Me.M_TabSpc.Location = New System.Drawing.Point(8, 20)
        Me.M_TabSpc.Name = "M_TabSpc"
        Me.M_TabSpc.Size = New System.Drawing.Size(116, 44)
        Me.M_TabSpc.TabStop = False
        Me.M_TabSpc.Text = "Tab Spacing(0)"
        '
        'Button12
        '
        Me.Button12.Text = "+"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Location = New System.Drawing.Point(6, 16)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(32, 22)
        '
        'Button13
        '
        Me.Button13.Text = "-"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Location = New System.Drawing.Point(42, 16)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(32, 22)
        '
        'Button11
        '
        Me.Button11.Text = "0"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Location = New System.Drawing.Point(78, 16)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(32, 22)
        '
        'M_BuletSpc
        '
        Me.M_BuletSpc.Controls.Add(Me.Button12)
        Me.M_BuletSpc.Controls.Add(Me.Button13)
        Me.M_BuletSpc.Controls.Add(Me.Button11)
        Me.M_BuletSpc.Location = New System.Drawing.Point(8, 66)
        Me.M_BuletSpc.Name = "M_BuletSpc"
        Me.M_BuletSpc.Size = New System.Drawing.Size(116, 44)
        Me.M_BuletSpc.TabStop = False
        Me.M_BuletSpc.Text = "Bullet Spc(1)"
        '
        'Button6
        '
        Me.Button6.Text = "+"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Location = New System.Drawing.Point(6, 16)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(32, 22)
        '
        'Button7
        '
        Me.Button7.Text = "-"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Location = New System.Drawing.Point(42, 16)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(32, 22)
        '
        'Button8
        '
        Me.Button8.Text = "1"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Location = New System.Drawing.Point(78, 16)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(32, 22)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.Button7)
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(116, 44)
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Zoom"
        '
        'Keep1
        '
        Me.Keep1.ReadOnly = True
        Me.Keep1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Keep1.Text = "FONT"
        Me.Keep1.Location = New System.Drawing.Point(6, 16)
        Me.Keep1.Name = "Keep1"
        Me.Keep1.Size = New System.Drawing.Size(104, 20)
        '
        'Button9
        '
        Me.Button9.Text = "Keep"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Location = New System.Drawing.Point(6, 40)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(50, 22)
        '
        'Button10
        '
        Me.Button10.Text = "Apply"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Location = New System.Drawing.Point(60, 40)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(50, 22)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Keep1)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.Button10)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 158)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(116, 68)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Keep format"
        '
        'Col_Text
        '
        Me.Col_Text.BackColor = System.Drawing.Color.Black
        Me.Col_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Col_Text.TabStop = False
        Me.Col_Text.Location = New System.Drawing.Point(6, 16)
        Me.Col_Text.Name = "Col_Text"
        Me.Col_Text.Size = New System.Drawing.Size(24, 22)
        '
        'Col_Back
        '
        Me.Col_Back.BackColor = System.Drawing.Color.White
        Me.Col_Back.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Col_Back.TabStop = False
        Me.Col_Back.Location = New System.Drawing.Point(36, 16)
        Me.Col_Back.Name = "Col_Back"
        Me.Col_Back.Size = New System.Drawing.Size(24, 22)
        '
        'CheckBox1
        '
        Me.CheckBox1.Text = "Mrg"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Location = New System.Drawing.Point(66, 18)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 17)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Col_Text)
        Me.GroupBox6.Controls.Add(Me.Col_Back)
        Me.GroupBox6.Controls.Add(Me.CheckBox1)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 228)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(116, 44)
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Colors"
        '
        'Button14
        '
        Me.Button14.Text = "Hide tools"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Location = New System.Drawing.Point(8, 276)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(116, 22)
        '
        'Zom1
        '
        Me.Zom1.Caption = "Format"
        Me.Zom1.Collapse = False
        Me.Zom1.CollapsedHeight = 20
        Me.Zom1.Controls.Add(Me.M_TabSpc)
        Me.Zom1.Controls.Add(Me.M_BuletSpc)
        Me.Zom1.Controls.Add(Me.GroupBox5)
        Me.Zom1.Controls.Add(Me.GroupBox3)
        Me.Zom1.Controls.Add(Me.GroupBox6)
        Me.Zom1.Controls.Add(Me.Button14)
        Me.Zom1.Location = New System.Drawing.Point(0, 24)
        Me.Zom1.Name = "Zom1"
        Me.Zom1.Size = New System.Drawing.Size(128, 304)
        '
        'Sel
        '
        Me.Sel.ReadOnly = True
        Me.Sel.TabStop = False
        Me.Sel.Text = ""
        Me.Sel.Location = New System.Drawing.Point(8, 20)
        Me.Sel.Name = "Sel"
        Me.Sel.Size = New System.Drawing.Size(116, 40)
        '
        'Preset1
        '
        Me.Preset1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Preset1.Text = "Presets"
        Me.Preset1.ToolTipText = "Insert a preset"
        Me.Preset1.Name = "Preset1"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Preset1})
        Me.ToolStrip2.Location = New System.Drawing.Point(4, 14)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(108, 25)
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'Button15
        '
        Me.Button15.Text = "Add"
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button15.Location = New System.Drawing.Point(6, 40)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(50, 22)
        '
        'Button16
        '
        Me.Button16.Text = "Del"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Location = New System.Drawing.Point(60, 40)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(50, 22)
        '
        'Button17
        '
        Me.Button17.Text = "Save"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Location = New System.Drawing.Point(6, 64)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(50, 22)
        '
        'Button18
        '
        Me.Button18.Text = "Load"
        Me.Button18.UseVisualStyleBackColor = True
        Me.Button18.Location = New System.Drawing.Point(60, 64)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(50, 22)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ToolStrip2)
        Me.GroupBox2.Controls.Add(Me.Button15)
        Me.GroupBox2.Controls.Add(Me.Button16)
        Me.GroupBox2.Controls.Add(Me.Button17)
        Me.GroupBox2.Controls.Add(Me.Button18)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(116, 92)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Presets"
        '
        'Label2
        '
        Me.Label2.AutoSize = False
        Me.Label2.Text = "Type, then Enter"
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        '
        'TextBox2
        '
        Me.TextBox2.Multiline = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Location = New System.Drawing.Point(6, 30)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(104, 60)
        '
        'Calc_catch
        '
        Me.Calc_catch.Text = "Inline with ="
        Me.Calc_catch.UseVisualStyleBackColor = True
        Me.Calc_catch.Location = New System.Drawing.Point(6, 94)
        Me.Calc_catch.Name = "Calc_catch"
        Me.Calc_catch.Size = New System.Drawing.Size(104, 17)
        '
        'Label3
        '
        Me.Label3.AutoSize = False
        Me.Label3.Text = "(text mode)"
        Me.Label3.Location = New System.Drawing.Point(6, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        '
        'Button21
        '
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        Me.Button21.Location = New System.Drawing.Point(6, 128)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(50, 22)
        '
        'Button22
        '
        Me.Button22.UseVisualStyleBackColor = True
        Me.Button22.Visible = False
        Me.Button22.Location = New System.Drawing.Point(60, 128)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(50, 22)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.Calc_catch)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Button21)
        Me.GroupBox4.Controls.Add(Me.Button22)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 156)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(116, 130)
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Calculator"
        '
        'Button20
        '
        Me.Button20.Text = "Send to web"
        Me.Button20.UseVisualStyleBackColor = True
        Me.Button20.Location = New System.Drawing.Point(6, 16)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(104, 22)
        '
        'M_New_tab
        '
        Me.M_New_tab.Text = "In a new tab"
        Me.M_New_tab.UseVisualStyleBackColor = True
        Me.M_New_tab.Location = New System.Drawing.Point(6, 40)
        Me.M_New_tab.Name = "M_New_tab"
        Me.M_New_tab.Size = New System.Drawing.Size(104, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button20)
        Me.GroupBox1.Controls.Add(Me.M_New_tab)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(116, 62)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Html"
        '
        'Sel1
        '
        Me.Sel1.Caption = "Selection"
        Me.Sel1.Collapse = False
        Me.Sel1.CollapsedHeight = 20
        Me.Sel1.Controls.Add(Me.Sel)
        Me.Sel1.Controls.Add(Me.GroupBox2)
        Me.Sel1.Controls.Add(Me.GroupBox4)
        Me.Sel1.Controls.Add(Me.GroupBox1)
        Me.Sel1.Location = New System.Drawing.Point(0, 328)
        Me.Sel1.Name = "Sel1"
        Me.Sel1.Size = New System.Drawing.Size(128, 354)
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Document"
        Me.ColumnHeader5.Width = 110
        '
        'w_list
        '
        Me.w_list.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.w_list.FullRowSelect = True
        Me.w_list.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.w_list.HideSelection = False
        Me.w_list.Location = New System.Drawing.Point(8, 20)
        Me.w_list.MultiSelect = False
        Me.w_list.Name = "w_list"
        Me.w_list.Size = New System.Drawing.Size(116, 96)
        Me.w_list.UseCompatibleStateImageBehavior = False
        Me.w_list.View = System.Windows.Forms.View.Details
        '
        'W_g
        '
        Me.W_g.Caption = "Documents"
        Me.W_g.Collapse = False
        Me.W_g.CollapsedHeight = 20
        Me.W_g.Controls.Add(Me.w_list)
        Me.W_g.Location = New System.Drawing.Point(0, 682)
        Me.W_g.Name = "W_g"
        Me.W_g.Size = New System.Drawing.Size(128, 120)
        '
        'DetailToolStripMenuItem
        '
        Me.DetailToolStripMenuItem.Checked = True
        Me.DetailToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DetailToolStripMenuItem.Text = "Detail"
        Me.DetailToolStripMenuItem.Name = "DetailToolStripMenuItem"
        '
        'ListToolStripMenuItem
        '
        Me.ListToolStripMenuItem.Text = "List"
        Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Text = "View"
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailToolStripMenuItem, Me.ListToolStripMenuItem})
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton3})
        Me.ToolStrip3.Location = New System.Drawing.Point(8, 16)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(60, 25)
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Path"
        Me.ColumnHeader4.Width = 200
        '
        'Recent
        '
        Me.Recent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4})
        Me.Recent.FullRowSelect = True
        Me.Recent.HideSelection = False
        Me.Recent.Location = New System.Drawing.Point(8, 44)
        Me.Recent.MultiSelect = False
        Me.Recent.Name = "Recent"
        Me.Recent.Size = New System.Drawing.Size(195, 250)
        Me.Recent.UseCompatibleStateImageBehavior = False
        Me.Recent.View = System.Windows.Forms.View.Details
        '
        'Recent1
        '
        Me.Recent1.Caption = "Recent files"
        Me.Recent1.Collapse = False
        Me.Recent1.CollapsedHeight = 20
        Me.Recent1.Controls.Add(Me.ToolStrip3)
        Me.Recent1.Controls.Add(Me.Recent)
        Me.Recent1.Location = New System.Drawing.Point(0, 802)
        Me.Recent1.Name = "Recent1"
        Me.Recent1.Size = New System.Drawing.Size(207, 303)
        '
        'TBar
        '
        Me.TBar.AutoScroll = True
        Me.TBar.Controls.Add(Me.Button19)
        Me.TBar.Controls.Add(Me.Zom1)
        Me.TBar.Controls.Add(Me.Sel1)
        Me.TBar.Controls.Add(Me.W_g)
        Me.TBar.Controls.Add(Me.Recent1)
        Me.TBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBar.Location = New System.Drawing.Point(0, 25)
        Me.TBar.Name = "TBar"
        Me.TBar.Size = New System.Drawing.Size(231, 468)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.AllowDrop = True
        Me.RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.HideSelection = True
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(400, 493)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Find:"
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(4, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        '
        'Button1
        '
        Me.Button1.Text = "Find"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Location = New System.Drawing.Point(4, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 22)
        '
        'Button2
        '
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Location = New System.Drawing.Point(70, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 22)
        '
        'No1
        '
        Me.No1.Text = "No."
        Me.No1.Width = 90
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Start"
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Length"
        Me.ColumnHeader3.Width = 40
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(4, 72)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(170, 415)
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Size = New System.Drawing.Size(584, 493)
        Me.SplitContainer1.SplitterDistance = 400
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Panel1.Controls.Add(Me.TBar)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Size = New System.Drawing.Size(884, 493)
        Me.SplitContainer2.SplitterDistance = 231
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Bar1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer3.Size = New System.Drawing.Size(884, 565)
        Me.SplitContainer3.SplitterDistance = 440
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 612)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "MultiDoc web"
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.Recent1.ResumeLayout(False)
        Me.Recent1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.W_g.ResumeLayout(False)
        Me.W_g.PerformLayout()
        Me.Sel1.ResumeLayout(False)
        Me.Sel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Zom1.ResumeLayout(False)
        Me.Zom1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.M_BuletSpc.ResumeLayout(False)
        Me.M_BuletSpc.PerformLayout()
        Me.M_TabSpc.ResumeLayout(False)
        Me.M_TabSpc.PerformLayout()
        Me.TBar.ResumeLayout(False)
        Me.TBar.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.Bar1.ResumeLayout(False)
        Me.Bar1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Bar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_PoliceBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_SizeBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents C_Blod As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_Italic As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_Underline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_Par_Gauche As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_Par_Center As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_Par_Droite As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_Bulet As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_Color As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_Font As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_Undo As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_ReDo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeAllTextColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_BackColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextColorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackColorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
