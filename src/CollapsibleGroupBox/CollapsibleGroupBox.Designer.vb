Partial Class CollapsibleGroupBox
    Inherits System.Windows.Forms.ContainerControl

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents Box As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        lblState = New System.Windows.Forms.Label()
        lblText = New System.Windows.Forms.Label()
        Box = New System.Windows.Forms.GroupBox()
        SuspendLayout()
        ' 
        ' lblState
        '
        lblState.BackColor = System.Drawing.SystemColors.Window
        lblState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblState.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblState.Location = New System.Drawing.Point(0, 1)
        lblState.Name = "lblState"
        lblState.Size = New System.Drawing.Size(12, 12)
        lblState.TabIndex = 1
        lblState.Text = "-"
        lblState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        ' 
        ' lblText
        '
        lblText.AutoSize = True
        lblText.BackColor = System.Drawing.Color.Transparent
        lblText.Location = New System.Drawing.Point(12, 0)
        lblText.Name = "lblText"
        lblText.Size = New System.Drawing.Size(63, 16)
        lblText.TabIndex = 2
        lblText.Text = "CGroupBox"
        lblText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        ' 
        ' Box
        '
        Box.Location = New System.Drawing.Point(5, 0)
        Box.Name = "Box"
        Box.Size = New System.Drawing.Size(120, 100)
        Box.TabIndex = 3
        Box.TabStop = False

        ' 
        ' CollapsibleGroupBox
        '
        AllowDrop = True
        Controls.Add(lblText)
        Controls.Add(lblState)
        Controls.Add(Box)
        Name = "CollapsibleGroupBox"
        Size = New System.Drawing.Size(128, 104)
        ResumeLayout(False)

    End Sub
End Class
