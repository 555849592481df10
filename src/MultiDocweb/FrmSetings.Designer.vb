<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Web Browser")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Text Editor", 1, 1)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Seting", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetings))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me._WebBrowser = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.W_Nav_TimeOut = New System.Windows.Forms.TextBox
        Me.W_Nav_DontAsk = New System.Windows.Forms.RadioButton
        Me.W_Nav_Ask = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.W_PoPup_TimeOut = New System.Windows.Forms.TextBox
        Me.W_PoPup_dontAsk = New System.Windows.Forms.RadioButton
        Me.W_PoPup_ask = New System.Windows.Forms.RadioButton
        Me.W_NewTabOnStart = New System.Windows.Forms.CheckBox
        Me.W_NewTab = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._TextEditor = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.T_AutoLoadPreset_Bool = New System.Windows.Forms.CheckBox
        Me.T_AutoLoadPreset_Path = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.T_DefaultDocument = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._General = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.G_START_SHOW = New System.Windows.Forms.RadioButton
        Me.G_START_HIDE = New System.Windows.Forms.RadioButton
        Me.g_STARTUP = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.G_REM_SPLIT = New System.Windows.Forms.CheckBox
        Me.G_REM_TOOLBOX = New System.Windows.Forms.CheckBox
        Me.G_REM_LOC = New System.Windows.Forms.CheckBox
        Me.G_REM_SIZE = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me._WebBrowser.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._TextEditor.SuspendLayout()
        Me._General.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(82, 220)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(1, 2)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Checked = True
        TreeNode1.Name = "Node1"
        TreeNode1.Text = "Web Browser"
        TreeNode2.ImageIndex = 1
        TreeNode2.Name = "Node2"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "Text Editor"
        TreeNode3.Checked = True
        TreeNode3.ImageIndex = 2
        TreeNode3.Name = "Node0"
        TreeNode3.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode3.SelectedImageIndex = 2
        TreeNode3.Text = "General Seting"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(169, 212)
        Me.TreeView1.TabIndex = 3
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "0.ico")
        Me.ImageList1.Images.SetKeyName(1, "console.ico")
        Me.ImageList1.Images.SetKeyName(2, "ToolBox.ico")
        '
        '_WebBrowser
        '
        Me._WebBrowser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._WebBrowser.Controls.Add(Me.GroupBox2)
        Me._WebBrowser.Controls.Add(Me.GroupBox1)
        Me._WebBrowser.Controls.Add(Me.W_NewTabOnStart)
        Me._WebBrowser.Controls.Add(Me.W_NewTab)
        Me._WebBrowser.Controls.Add(Me.Label2)
        Me._WebBrowser.Controls.Add(Me.TextBox1)
        Me._WebBrowser.Controls.Add(Me.Label1)
        Me._WebBrowser.Location = New System.Drawing.Point(176, 266)
        Me._WebBrowser.Name = "_WebBrowser"
        Me._WebBrowser.Size = New System.Drawing.Size(309, 212)
        Me._WebBrowser.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.W_Nav_TimeOut)
        Me.GroupBox2.Controls.Add(Me.W_Nav_DontAsk)
        Me.GroupBox2.Controls.Add(Me.W_Nav_Ask)
        Me.GroupBox2.Location = New System.Drawing.Point(26, 147)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 60)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "When  Navigation Blocked"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(158, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Sec."
        '
        'W_Nav_TimeOut
        '
        Me.W_Nav_TimeOut.Location = New System.Drawing.Point(119, 16)
        Me.W_Nav_TimeOut.Name = "W_Nav_TimeOut"
        Me.W_Nav_TimeOut.Size = New System.Drawing.Size(33, 20)
        Me.W_Nav_TimeOut.TabIndex = 2
        Me.W_Nav_TimeOut.Text = "5"
        '
        'W_Nav_DontAsk
        '
        Me.W_Nav_DontAsk.AutoSize = True
        Me.W_Nav_DontAsk.Location = New System.Drawing.Point(7, 37)
        Me.W_Nav_DontAsk.Name = "W_Nav_DontAsk"
        Me.W_Nav_DontAsk.Size = New System.Drawing.Size(70, 17)
        Me.W_Nav_DontAsk.TabIndex = 1
        Me.W_Nav_DontAsk.Text = "Don't ask"
        Me.W_Nav_DontAsk.UseVisualStyleBackColor = True
        '
        'W_Nav_Ask
        '
        Me.W_Nav_Ask.AutoSize = True
        Me.W_Nav_Ask.Checked = True
        Me.W_Nav_Ask.Location = New System.Drawing.Point(7, 19)
        Me.W_Nav_Ask.Name = "W_Nav_Ask"
        Me.W_Nav_Ask.Size = New System.Drawing.Size(105, 17)
        Me.W_Nav_Ask.TabIndex = 0
        Me.W_Nav_Ask.TabStop = True
        Me.W_Nav_Ask.Text = "Ask with time-out"
        Me.W_Nav_Ask.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.W_PoPup_TimeOut)
        Me.GroupBox1.Controls.Add(Me.W_PoPup_dontAsk)
        Me.GroupBox1.Controls.Add(Me.W_PoPup_ask)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 60)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "When  Popup Blocked"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(158, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Sec."
        '
        'W_PoPup_TimeOut
        '
        Me.W_PoPup_TimeOut.Location = New System.Drawing.Point(119, 16)
        Me.W_PoPup_TimeOut.Name = "W_PoPup_TimeOut"
        Me.W_PoPup_TimeOut.Size = New System.Drawing.Size(33, 20)
        Me.W_PoPup_TimeOut.TabIndex = 2
        Me.W_PoPup_TimeOut.Text = "10"
        '
        'W_PoPup_dontAsk
        '
        Me.W_PoPup_dontAsk.AutoSize = True
        Me.W_PoPup_dontAsk.Location = New System.Drawing.Point(7, 41)
        Me.W_PoPup_dontAsk.Name = "W_PoPup_dontAsk"
        Me.W_PoPup_dontAsk.Size = New System.Drawing.Size(70, 17)
        Me.W_PoPup_dontAsk.TabIndex = 1
        Me.W_PoPup_dontAsk.Text = "Don't ask"
        Me.W_PoPup_dontAsk.UseVisualStyleBackColor = True
        '
        'W_PoPup_ask
        '
        Me.W_PoPup_ask.AutoSize = True
        Me.W_PoPup_ask.Checked = True
        Me.W_PoPup_ask.Location = New System.Drawing.Point(7, 19)
        Me.W_PoPup_ask.Name = "W_PoPup_ask"
        Me.W_PoPup_ask.Size = New System.Drawing.Size(105, 17)
        Me.W_PoPup_ask.TabIndex = 0
        Me.W_PoPup_ask.TabStop = True
        Me.W_PoPup_ask.Text = "Ask with time-out"
        Me.W_PoPup_ask.UseVisualStyleBackColor = True
        '
        'W_NewTabOnStart
        '
        Me.W_NewTabOnStart.AutoSize = True
        Me.W_NewTabOnStart.Location = New System.Drawing.Point(26, 60)
        Me.W_NewTabOnStart.Name = "W_NewTabOnStart"
        Me.W_NewTabOnStart.Size = New System.Drawing.Size(167, 17)
        Me.W_NewTabOnStart.TabIndex = 4
        Me.W_NewTabOnStart.Text = "New Tab when MultiDoc start"
        Me.W_NewTabOnStart.UseVisualStyleBackColor = True
        '
        'W_NewTab
        '
        Me.W_NewTab.Location = New System.Drawing.Point(99, 34)
        Me.W_NewTab.Name = "W_NewTab"
        Me.W_NewTab.Size = New System.Drawing.Size(135, 20)
        Me.W_NewTab.TabIndex = 3
        Me.W_NewTab.Text = "about:black"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "New Tab :"
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(99, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(135, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "http://www.docsuite.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Home Page :"
        '
        '_TextEditor
        '
        Me._TextEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TextEditor.Controls.Add(Me.Button3)
        Me._TextEditor.Controls.Add(Me.T_AutoLoadPreset_Bool)
        Me._TextEditor.Controls.Add(Me.T_AutoLoadPreset_Path)
        Me._TextEditor.Controls.Add(Me.Label4)
        Me._TextEditor.Controls.Add(Me.T_DefaultDocument)
        Me._TextEditor.Controls.Add(Me.Label3)
        Me._TextEditor.Location = New System.Drawing.Point(176, 503)
        Me._TextEditor.Name = "_TextEditor"
        Me._TextEditor.Size = New System.Drawing.Size(309, 212)
        Me._TextEditor.TabIndex = 6
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(251, 41)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'T_AutoLoadPreset_Bool
        '
        Me.T_AutoLoadPreset_Bool.AutoSize = True
        Me.T_AutoLoadPreset_Bool.Location = New System.Drawing.Point(289, 46)
        Me.T_AutoLoadPreset_Bool.Name = "T_AutoLoadPreset_Bool"
        Me.T_AutoLoadPreset_Bool.Size = New System.Drawing.Size(15, 14)
        Me.T_AutoLoadPreset_Bool.TabIndex = 6
        Me.T_AutoLoadPreset_Bool.UseVisualStyleBackColor = True
        '
        'T_AutoLoadPreset_Path
        '
        Me.T_AutoLoadPreset_Path.Enabled = False
        Me.T_AutoLoadPreset_Path.Location = New System.Drawing.Point(128, 44)
        Me.T_AutoLoadPreset_Path.Name = "T_AutoLoadPreset_Path"
        Me.T_AutoLoadPreset_Path.Size = New System.Drawing.Size(117, 20)
        Me.T_AutoLoadPreset_Path.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "AutoLoad Preset"
        '
        'T_DefaultDocument
        '
        Me.T_DefaultDocument.Location = New System.Drawing.Point(128, 10)
        Me.T_DefaultDocument.Name = "T_DefaultDocument"
        Me.T_DefaultDocument.Size = New System.Drawing.Size(117, 20)
        Me.T_DefaultDocument.TabIndex = 3
        Me.T_DefaultDocument.Text = "Untitle"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Default Document :"
        '
        '_General
        '
        Me._General.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._General.Controls.Add(Me.GroupBox4)
        Me._General.Controls.Add(Me.GroupBox3)
        Me._General.Controls.Add(Me.Button5)
        Me._General.Controls.Add(Me.Button4)
        Me._General.Controls.Add(Me.Label8)
        Me._General.Controls.Add(Me.Label7)
        Me._General.Location = New System.Drawing.Point(176, 2)
        Me._General.Name = "_General"
        Me._General.Size = New System.Drawing.Size(309, 212)
        Me._General.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.G_START_SHOW)
        Me.GroupBox4.Controls.Add(Me.G_START_HIDE)
        Me.GroupBox4.Controls.Add(Me.g_STARTUP)
        Me.GroupBox4.Location = New System.Drawing.Point(27, 143)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(244, 51)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Windows Startup"
        '
        'G_START_SHOW
        '
        Me.G_START_SHOW.AutoSize = True
        Me.G_START_SHOW.Location = New System.Drawing.Point(161, 30)
        Me.G_START_SHOW.Name = "G_START_SHOW"
        Me.G_START_SHOW.Size = New System.Drawing.Size(52, 17)
        Me.G_START_SHOW.TabIndex = 10
        Me.G_START_SHOW.TabStop = True
        Me.G_START_SHOW.Text = "Show"
        Me.G_START_SHOW.UseVisualStyleBackColor = True
        '
        'G_START_HIDE
        '
        Me.G_START_HIDE.AutoSize = True
        Me.G_START_HIDE.Location = New System.Drawing.Point(77, 30)
        Me.G_START_HIDE.Name = "G_START_HIDE"
        Me.G_START_HIDE.Size = New System.Drawing.Size(78, 17)
        Me.G_START_HIDE.TabIndex = 9
        Me.G_START_HIDE.TabStop = True
        Me.G_START_HIDE.Text = "Hide in tray"
        Me.G_START_HIDE.UseVisualStyleBackColor = True
        '
        'g_STARTUP
        '
        Me.g_STARTUP.AutoSize = True
        Me.g_STARTUP.Location = New System.Drawing.Point(38, 16)
        Me.g_STARTUP.Name = "g_STARTUP"
        Me.g_STARTUP.Size = New System.Drawing.Size(190, 17)
        Me.g_STARTUP.TabIndex = 8
        Me.g_STARTUP.Text = "Start Multidoc when computer start"
        Me.g_STARTUP.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.G_REM_SPLIT)
        Me.GroupBox3.Controls.Add(Me.G_REM_TOOLBOX)
        Me.GroupBox3.Controls.Add(Me.G_REM_LOC)
        Me.GroupBox3.Controls.Add(Me.G_REM_SIZE)
        Me.GroupBox3.Location = New System.Drawing.Point(27, 77)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(244, 60)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Remember MultiDoc State"
        '
        'G_REM_SPLIT
        '
        Me.G_REM_SPLIT.AutoSize = True
        Me.G_REM_SPLIT.Location = New System.Drawing.Point(20, 34)
        Me.G_REM_SPLIT.Name = "G_REM_SPLIT"
        Me.G_REM_SPLIT.Size = New System.Drawing.Size(76, 17)
        Me.G_REM_SPLIT.TabIndex = 3
        Me.G_REM_SPLIT.Text = "Split Mode"
        Me.G_REM_SPLIT.UseVisualStyleBackColor = True
        '
        'G_REM_TOOLBOX
        '
        Me.G_REM_TOOLBOX.AutoSize = True
        Me.G_REM_TOOLBOX.Location = New System.Drawing.Point(100, 34)
        Me.G_REM_TOOLBOX.Name = "G_REM_TOOLBOX"
        Me.G_REM_TOOLBOX.Size = New System.Drawing.Size(64, 17)
        Me.G_REM_TOOLBOX.TabIndex = 2
        Me.G_REM_TOOLBOX.Text = "Toolbox"
        Me.G_REM_TOOLBOX.UseVisualStyleBackColor = True
        '
        'G_REM_LOC
        '
        Me.G_REM_LOC.AutoSize = True
        Me.G_REM_LOC.Location = New System.Drawing.Point(100, 20)
        Me.G_REM_LOC.Name = "G_REM_LOC"
        Me.G_REM_LOC.Size = New System.Drawing.Size(67, 17)
        Me.G_REM_LOC.TabIndex = 1
        Me.G_REM_LOC.Text = "Location"
        Me.G_REM_LOC.UseVisualStyleBackColor = True
        '
        'G_REM_SIZE
        '
        Me.G_REM_SIZE.AutoSize = True
        Me.G_REM_SIZE.Location = New System.Drawing.Point(20, 20)
        Me.G_REM_SIZE.Name = "G_REM_SIZE"
        Me.G_REM_SIZE.Size = New System.Drawing.Size(46, 17)
        Me.G_REM_SIZE.TabIndex = 0
        Me.G_REM_SIZE.Text = "Size"
        Me.G_REM_SIZE.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ImageKey = "console.ico"
        Me.Button5.ImageList = Me.ImageList1
        Me.Button5.Location = New System.Drawing.Point(168, 41)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 30)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "&Text Editor"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ImageKey = "0.ico"
        Me.Button4.ImageList = Me.ImageList1
        Me.Button4.Location = New System.Drawing.Point(26, 41)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(103, 30)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "&Web Browser"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Chose the side to modify"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(55, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 25)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "MultiDoc Setings"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmSetings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 744)
        Me.Controls.Add(Me._TextEditor)
        Me.Controls.Add(Me._WebBrowser)
        Me.Controls.Add(Me._General)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSetings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setings"
        Me._WebBrowser.ResumeLayout(False)
        Me._WebBrowser.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._TextEditor.ResumeLayout(False)
        Me._TextEditor.PerformLayout()
        Me._General.ResumeLayout(False)
        Me._General.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents _WebBrowser As System.Windows.Forms.Panel
    Friend WithEvents _TextEditor As System.Windows.Forms.Panel
    Friend WithEvents W_NewTabOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents W_NewTab As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _General As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents W_PoPup_dontAsk As System.Windows.Forms.RadioButton
    Friend WithEvents W_PoPup_ask As System.Windows.Forms.RadioButton
    Friend WithEvents W_PoPup_TimeOut As System.Windows.Forms.TextBox
    Friend WithEvents T_DefaultDocument As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents T_AutoLoadPreset_Bool As System.Windows.Forms.CheckBox
    Friend WithEvents T_AutoLoadPreset_Path As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents W_Nav_TimeOut As System.Windows.Forms.TextBox
    Friend WithEvents W_Nav_DontAsk As System.Windows.Forms.RadioButton
    Friend WithEvents W_Nav_Ask As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents G_REM_TOOLBOX As System.Windows.Forms.CheckBox
    Friend WithEvents G_REM_LOC As System.Windows.Forms.CheckBox
    Friend WithEvents G_REM_SIZE As System.Windows.Forms.CheckBox
    Friend WithEvents G_REM_SPLIT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents G_START_SHOW As System.Windows.Forms.RadioButton
    Friend WithEvents G_START_HIDE As System.Windows.Forms.RadioButton
    Friend WithEvents g_STARTUP As System.Windows.Forms.CheckBox
End Class
