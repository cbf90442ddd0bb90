<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents linkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblProductName As NextAction.SmoothLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DoneTodayLabel1 As NextAction.DoneTodayLabel
    Friend WithEvents lblTasksEver As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.linkWebsite = New System.Windows.Forms.LinkLabel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblProductName = New NextAction.SmoothLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DoneTodayLabel1 = New NextAction.DoneTodayLabel()
        Me.lblTasksEver = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(320, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Close"
        '
        'lblCopyright
        '
        Me.lblCopyright.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCopyright.Location = New System.Drawing.Point(10, 136)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(380, 40)
        Me.lblCopyright.TabIndex = 9
        Me.lblCopyright.Text = "Copyright "
        '
        'linkWebsite
        '
        Me.linkWebsite.AutoSize = True
        Me.linkWebsite.Location = New System.Drawing.Point(10, 96)
        Me.linkWebsite.Name = "linkWebsite"
        Me.linkWebsite.Size = New System.Drawing.Size(124, 13)
        Me.linkWebsite.TabIndex = 8
        Me.linkWebsite.TabStop = True
        Me.linkWebsite.Text = "http://SolbeVia.example"
        Me.ToolTip1.SetToolTip(Me.linkWebsite, "more information about NextAction is available online")
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(10, 112)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(45, 13)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "Version:"
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(10, 16)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.TabIndex = 12
        Me.picIcon.TabStop = False
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Lucida Handwriting", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.Color.DimGray
        Me.lblProductName.Location = New System.Drawing.Point(48, 9)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(275, 41)
        Me.lblProductName.TabIndex = 13
        Me.lblProductName.Text = "ProductName"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "managing the top of your mind"
        Me.ToolTip1.SetToolTip(Me.Label1, "managing the top of your mind")
        '
        'DoneTodayLabel1
        '
        Me.DoneTodayLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoneTodayLabel1.Location = New System.Drawing.Point(336, 8)
        Me.DoneTodayLabel1.Name = "DoneTodayLabel1"
        Me.DoneTodayLabel1.NumberDone = 12
        Me.DoneTodayLabel1.Size = New System.Drawing.Size(56, 40)
        Me.DoneTodayLabel1.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.DoneTodayLabel1, "click to reset the number of tasks completed today")
        '
        'lblTasksEver
        '
        Me.lblTasksEver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTasksEver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTasksEver.ForeColor = System.Drawing.Color.Gray
        Me.lblTasksEver.Location = New System.Drawing.Point(296, 48)
        Me.lblTasksEver.Name = "lblTasksEver"
        Me.lblTasksEver.Size = New System.Drawing.Size(96, 16)
        Me.lblTasksEver.TabIndex = 16
        Me.lblTasksEver.Text = "(0 ever)"
        Me.lblTasksEver.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblTasksEver, "click to reset the number of tasks completed EVER")
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(400, 216)
        Me.Controls.Add(Me.lblTasksEver)
        Me.Controls.Add(Me.DoneTodayLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.linkWebsite)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.Text = "NextAction - About"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
