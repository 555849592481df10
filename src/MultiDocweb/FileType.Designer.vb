<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileType
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TF_Txt_2 = New System.Windows.Forms.CheckBox()
        Me.TF_Doc_6 = New System.Windows.Forms.CheckBox()
        Me._WT_Html_7 = New System.Windows.Forms.CheckBox()
        Me._WT_Htm_8 = New System.Windows.Forms.CheckBox()
        Me.TF_Ini_1 = New System.Windows.Forms.CheckBox()
        Me.TF_Log_3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TF_Inf_0 = New System.Windows.Forms.CheckBox()
        Me.TF_Dat_5 = New System.Windows.Forms.CheckBox()
        Me.TF_Rtf_4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._P_Fttp_11 = New System.Windows.Forms.CheckBox()
        Me._P_Https_10 = New System.Windows.Forms.CheckBox()
        Me._P_Http_9 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TF_Txt_2
        '
        Me.TF_Txt_2.AutoSize = True
        Me.TF_Txt_2.Location = New System.Drawing.Point(6, 38)
        Me.TF_Txt_2.Name = "_TF_Txt_2"
        Me.TF_Txt_2.Size = New System.Drawing.Size(44, 17)
        Me.TF_Txt_2.TabIndex = 0
        Me.TF_Txt_2.Text = "*.txt"
        Me.TF_Txt_2.UseVisualStyleBackColor = True
        '
        'TF_Doc_6
        '
        Me.TF_Doc_6.AutoSize = True
        Me.TF_Doc_6.Location = New System.Drawing.Point(6, 84)
        Me.TF_Doc_6.Name = "_TF_Doc_6"
        Me.TF_Doc_6.Size = New System.Drawing.Size(127, 17)
        Me.TF_Doc_6.TabIndex = 1
        Me.TF_Doc_6.Text = "*.doc (WordPad only)"
        Me.TF_Doc_6.UseVisualStyleBackColor = True
        '
        '_WT_Html_7
        '
        Me._WT_Html_7.AutoSize = True
        Me._WT_Html_7.Location = New System.Drawing.Point(6, 19)
        Me._WT_Html_7.Name = "_WT_Html_7"
        Me._WT_Html_7.Size = New System.Drawing.Size(52, 17)
        Me._WT_Html_7.TabIndex = 2
        Me._WT_Html_7.Text = "*.html"
        Me._WT_Html_7.UseVisualStyleBackColor = True
        '
        '_WT_Htm_8
        '
        Me._WT_Htm_8.AutoSize = True
        Me._WT_Htm_8.Location = New System.Drawing.Point(82, 19)
        Me._WT_Htm_8.Name = "_WT_Htm_8"
        Me._WT_Htm_8.Size = New System.Drawing.Size(50, 17)
        Me._WT_Htm_8.TabIndex = 3
        Me._WT_Htm_8.Text = "*.htm"
        Me._WT_Htm_8.UseVisualStyleBackColor = True
        '
        'TF_Ini_1
        '
        Me.TF_Ini_1.AutoSize = True
        Me.TF_Ini_1.Location = New System.Drawing.Point(89, 19)
        Me.TF_Ini_1.Name = "_TF_Ini_1"
        Me.TF_Ini_1.Size = New System.Drawing.Size(43, 17)
        Me.TF_Ini_1.TabIndex = 4
        Me.TF_Ini_1.Text = "*.ini"
        Me.TF_Ini_1.UseVisualStyleBackColor = True
        '
        'TF_Log_3
        '
        Me.TF_Log_3.AutoSize = True
        Me.TF_Log_3.Location = New System.Drawing.Point(89, 42)
        Me.TF_Log_3.Name = "_TF_Log_3"
        Me.TF_Log_3.Size = New System.Drawing.Size(47, 17)
        Me.TF_Log_3.TabIndex = 5
        Me.TF_Log_3.Text = "*.log"
        Me.TF_Log_3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TF_Inf_0)
        Me.GroupBox1.Controls.Add(Me.TF_Dat_5)
        Me.GroupBox1.Controls.Add(Me.TF_Rtf_4)
        Me.GroupBox1.Controls.Add(Me.TF_Txt_2)
        Me.GroupBox1.Controls.Add(Me.TF_Log_3)
        Me.GroupBox1.Controls.Add(Me.TF_Doc_6)
        Me.GroupBox1.Controls.Add(Me.TF_Ini_1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 134)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text File Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 26)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Do not check ""*.doc"" if " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ofice Word is instaled"
        '
        'TF_Inf_0
        '
        Me.TF_Inf_0.AutoSize = True
        Me.TF_Inf_0.Location = New System.Drawing.Point(6, 19)
        Me.TF_Inf_0.Name = "_TF_Inf_0"
        Me.TF_Inf_0.Size = New System.Drawing.Size(44, 17)
        Me.TF_Inf_0.TabIndex = 8
        Me.TF_Inf_0.Text = "*.inf"
        Me.TF_Inf_0.UseVisualStyleBackColor = True
        '
        'TF_Dat_5
        '
        Me.TF_Dat_5.AutoSize = True
        Me.TF_Dat_5.Location = New System.Drawing.Point(89, 64)
        Me.TF_Dat_5.Name = "_TF_Dat_5"
        Me.TF_Dat_5.Size = New System.Drawing.Size(48, 17)
        Me.TF_Dat_5.TabIndex = 7
        Me.TF_Dat_5.Text = "*.dat"
        Me.TF_Dat_5.UseVisualStyleBackColor = True
        '
        'TF_Rtf_4
        '
        Me.TF_Rtf_4.AutoSize = True
        Me.TF_Rtf_4.Location = New System.Drawing.Point(6, 61)
        Me.TF_Rtf_4.Name = "_TF_Rtf_4"
        Me.TF_Rtf_4.Size = New System.Drawing.Size(42, 17)
        Me.TF_Rtf_4.TabIndex = 6
        Me.TF_Rtf_4.Text = "*.rtf"
        Me.TF_Rtf_4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._WT_Html_7)
        Me.GroupBox2.Controls.Add(Me._WT_Htm_8)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 159)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 48)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Web File Type"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._P_Fttp_11)
        Me.GroupBox3.Controls.Add(Me._P_Https_10)
        Me.GroupBox3.Controls.Add(Me._P_Http_9)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 213)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(162, 47)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Protocol"
        '
        '_P_Fttp_11
        '
        Me._P_Fttp_11.AutoSize = True
        Me._P_Fttp_11.Location = New System.Drawing.Point(114, 19)
        Me._P_Fttp_11.Name = "_P_Fttp_11"
        Me._P_Fttp_11.Size = New System.Drawing.Size(41, 17)
        Me._P_Fttp_11.TabIndex = 2
        Me._P_Fttp_11.Text = "Ftp"
        Me._P_Fttp_11.UseVisualStyleBackColor = True
        '
        '_P_Https_10
        '
        Me._P_Https_10.AutoSize = True
        Me._P_Https_10.Location = New System.Drawing.Point(59, 19)
        Me._P_Https_10.Name = "_P_Https_10"
        Me._P_Https_10.Size = New System.Drawing.Size(49, 17)
        Me._P_Https_10.TabIndex = 1
        Me._P_Https_10.Text = "https"
        Me._P_Https_10.UseVisualStyleBackColor = True
        '
        '_P_Http_9
        '
        Me._P_Http_9.AutoSize = True
        Me._P_Http_9.Location = New System.Drawing.Point(6, 19)
        Me._P_Http_9.Name = "_P_Http_9"
        Me._P_Http_9.Size = New System.Drawing.Size(46, 17)
        Me._P_Http_9.TabIndex = 0
        Me._P_Http_9.Text = "Http"
        Me._P_Http_9.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(7, 266)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Check All"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(81, 266)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "UnCheck All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button3.Location = New System.Drawing.Point(11, 365)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(73, 23)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Aply"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button4.Location = New System.Drawing.Point(85, 365)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 23)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.GroupBox2)
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 295)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Associate FileType to MultiDoc"
        '
        'CheckBox13
        '
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(11, 305)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(167, 44)
        Me.CheckBox13.TabIndex = 14
        Me.CheckBox13.Text = "Start Multidoc in tray at startup to save speed when opening file"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'FileType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(190, 392)
        Me.Controls.Add(Me.CheckBox13)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Name = "FileType"
        Me.Text = "First Run"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TF_Txt_2 As System.Windows.Forms.CheckBox
    Friend WithEvents TF_Doc_6 As System.Windows.Forms.CheckBox
    Friend WithEvents _WT_Html_7 As System.Windows.Forms.CheckBox
    Friend WithEvents _WT_Htm_8 As System.Windows.Forms.CheckBox
    Friend WithEvents TF_Ini_1 As System.Windows.Forms.CheckBox
    Friend WithEvents TF_Log_3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TF_Dat_5 As System.Windows.Forms.CheckBox
    Friend WithEvents TF_Rtf_4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _P_Fttp_11 As System.Windows.Forms.CheckBox
    Friend WithEvents _P_Https_10 As System.Windows.Forms.CheckBox
    Friend WithEvents _P_Http_9 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TF_Inf_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
End Class
