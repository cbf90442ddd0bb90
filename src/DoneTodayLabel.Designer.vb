<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoneTodayLabel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblTix As System.Windows.Forms.Label
    Friend WithEvents lblToday As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlStripe_other = New NextAction.BlendPanel()
        Me.lblNumber = New NextAction.SmoothLabel()
        Me.lblTix = New System.Windows.Forms.Label()
        Me.lblToday = New System.Windows.Forms.Label()
        Me.pnlMain = New NextAction.BlendPanel()
        Me.pnlToday = New NextAction.BlendPanel()
        Me.pnlTix = New NextAction.BlendPanel()
        Me.pnlStripe_real = New NextAction.BlendPanel()
        Me.pnlNumber = New NextAction.BlendPanel()
        Me.pnlMain.SuspendLayout()
        Me.pnlToday.SuspendLayout()
        Me.pnlTix.SuspendLayout()
        Me.pnlStripe_real.SuspendLayout()
        Me.pnlNumber.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStripe_other
        '
        Me.pnlStripe_other.BackColor = System.Drawing.Color.DarkRed
        Me.pnlStripe_other.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStripe_other.Location = New System.Drawing.Point(0, 0)
        Me.pnlStripe_other.Name = "pnlStripe_other"
        Me.pnlStripe_other.SecondColor = System.Drawing.Color.Red
        Me.pnlStripe_other.Size = New System.Drawing.Size(54, 4)
        Me.pnlStripe_other.TabIndex = 0
        '
        'lblNumber
        '
        Me.lblNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumber.Font = New System.Drawing.Font("Arial", 14.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.ForeColor = System.Drawing.Color.Red
        Me.lblNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(54, 22)
        Me.lblNumber.TabIndex = 1
        Me.lblNumber.Text = "12"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTix
        '
        Me.lblTix.BackColor = System.Drawing.Color.Transparent
        Me.lblTix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTix.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTix.ForeColor = System.Drawing.Color.White
        Me.lblTix.Location = New System.Drawing.Point(0, 0)
        Me.lblTix.Name = "lblTix"
        Me.lblTix.Size = New System.Drawing.Size(16, 12)
        Me.lblTix.TabIndex = 2
        Me.lblTix.Text = "þ"
        Me.lblTix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToday
        '
        Me.lblToday.BackColor = System.Drawing.Color.Transparent
        Me.lblToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblToday.ForeColor = System.Drawing.Color.White
        Me.lblToday.Location = New System.Drawing.Point(0, 0)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(38, 12)
        Me.lblToday.TabIndex = 3
        Me.lblToday.Text = "today"
        Me.lblToday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.pnlToday)
        Me.pnlMain.Controls.Add(Me.pnlTix)
        Me.pnlMain.Controls.Add(Me.pnlStripe_real)
        Me.pnlMain.Controls.Add(Me.pnlNumber)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.SecondColor = System.Drawing.SystemColors.Control
        Me.pnlMain.Size = New System.Drawing.Size(56, 40)
        Me.pnlMain.TabIndex = 4
        '
        'pnlToday
        '
        Me.pnlToday.BackColor = System.Drawing.Color.Black
        Me.pnlToday.Controls.Add(Me.lblToday)
        Me.pnlToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToday.Location = New System.Drawing.Point(16, 26)
        Me.pnlToday.Name = "pnlToday"
        Me.pnlToday.SecondColor = System.Drawing.Color.DimGray
        Me.pnlToday.Size = New System.Drawing.Size(38, 12)
        Me.pnlToday.TabIndex = 3
        '
        'pnlTix
        '
        Me.pnlTix.BackColor = System.Drawing.Color.Black
        Me.pnlTix.Controls.Add(Me.lblTix)
        Me.pnlTix.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTix.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTix.Location = New System.Drawing.Point(0, 26)
        Me.pnlTix.Name = "pnlTix"
        Me.pnlTix.SecondColor = System.Drawing.Color.DimGray
        Me.pnlTix.Size = New System.Drawing.Size(16, 12)
        Me.pnlTix.TabIndex = 2
        '
        'pnlStripe_real
        '
        Me.pnlStripe_real.BackColor = System.Drawing.Color.DarkRed
        Me.pnlStripe_real.Controls.Add(Me.pnlStripe_other)
        Me.pnlStripe_real.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlStripe_real.Location = New System.Drawing.Point(0, 22)
        Me.pnlStripe_real.Name = "pnlStripe_real"
        Me.pnlStripe_real.SecondColor = System.Drawing.Color.Red
        Me.pnlStripe_real.Size = New System.Drawing.Size(54, 4)
        Me.pnlStripe_real.TabIndex = 1
        '
        'pnlNumber
        '
        Me.pnlNumber.BackColor = System.Drawing.Color.White
        Me.pnlNumber.Controls.Add(Me.lblNumber)
        Me.pnlNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNumber.ForeColor = System.Drawing.Color.DarkRed
        Me.pnlNumber.Location = New System.Drawing.Point(0, 0)
        Me.pnlNumber.Name = "pnlNumber"
        Me.pnlNumber.SecondColor = System.Drawing.Color.LightGray
        Me.pnlNumber.Size = New System.Drawing.Size(54, 22)
        Me.pnlNumber.TabIndex = 0
        '
        'DoneTodayLabel
        '
        Me.Controls.Add(Me.pnlMain)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "DoneTodayLabel"
        Me.Size = New System.Drawing.Size(56, 40)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlToday.ResumeLayout(False)
        Me.pnlTix.ResumeLayout(False)
        Me.pnlStripe_real.ResumeLayout(False)
        Me.pnlNumber.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As NextAction.BlendPanel
    Friend WithEvents pnlStripe_other As NextAction.BlendPanel
    Friend WithEvents pnlNumber As NextAction.BlendPanel
    Friend WithEvents pnlStripe_real As NextAction.BlendPanel
    Friend WithEvents pnlTix As NextAction.BlendPanel
    Friend WithEvents pnlToday As NextAction.BlendPanel
    Friend WithEvents lblNumber As NextAction.SmoothLabel

End Class
