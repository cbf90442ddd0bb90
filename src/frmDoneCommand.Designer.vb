<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoneCommand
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
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtApplication = New System.Windows.Forms.TextBox()
        Me.txtArguments = New System.Windows.Forms.TextBox()
        Me.lblRunThis = New System.Windows.Forms.Label()
        Me.lblArguments = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblMacros = New System.Windows.Forms.Label()
        Me.cboMacros = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(357, 204)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(438, 204)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'txtApplication
        '
        Me.txtApplication.Location = New System.Drawing.Point(24, 52)
        Me.txtApplication.Name = "txtApplication"
        Me.txtApplication.Size = New System.Drawing.Size(226, 20)
        Me.txtApplication.TabIndex = 2
        '
        'txtArguments
        '
        Me.txtArguments.Location = New System.Drawing.Point(24, 107)
        Me.txtArguments.Multiline = True
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(489, 59)
        Me.txtArguments.TabIndex = 5
        '
        'lblRunThis
        '
        Me.lblRunThis.AutoSize = True
        Me.lblRunThis.Location = New System.Drawing.Point(21, 36)
        Me.lblRunThis.Name = "lblRunThis"
        Me.lblRunThis.Size = New System.Drawing.Size(100, 13)
        Me.lblRunThis.TabIndex = 1
        Me.lblRunThis.Text = "Run this application"
        '
        'lblArguments
        '
        Me.lblArguments.AutoSize = True
        Me.lblArguments.Location = New System.Drawing.Point(21, 91)
        Me.lblArguments.Name = "lblArguments"
        Me.lblArguments.Size = New System.Drawing.Size(178, 13)
        Me.lblArguments.TabIndex = 4
        Me.lblArguments.Text = "With these command line arguments"
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(21, 9)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(186, 13)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "When a task is marked as done"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(256, 49)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 3
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblMacros
        '
        Me.lblMacros.AutoSize = True
        Me.lblMacros.Location = New System.Drawing.Point(21, 209)
        Me.lblMacros.Name = "lblMacros"
        Me.lblMacros.Size = New System.Drawing.Size(82, 13)
        Me.lblMacros.TabIndex = 6
        Me.lblMacros.Text = "Special macros:"
        '
        'cboMacros
        '
        Me.cboMacros.FormattingEnabled = True
        Me.cboMacros.Location = New System.Drawing.Point(109, 206)
        Me.cboMacros.Name = "cboMacros"
        Me.cboMacros.Size = New System.Drawing.Size(159, 21)
        Me.cboMacros.TabIndex = 7
        '
        'frmDoneCommand
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(525, 230)
        Me.Controls.Add(Me.cboMacros)
        Me.Controls.Add(Me.txtArguments)
        Me.Controls.Add(Me.txtApplication)
        Me.Controls.Add(Me.lblMacros)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.lblArguments)
        Me.Controls.Add(Me.lblRunThis)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Name = "frmDoneCommand"
        Me.Text = "NextAction: Callout on Task Complete"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtApplication As System.Windows.Forms.TextBox
    Friend WithEvents txtArguments As System.Windows.Forms.TextBox
    Friend WithEvents lblRunThis As System.Windows.Forms.Label
    Friend WithEvents lblArguments As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblMacros As System.Windows.Forms.Label
    Friend WithEvents cboMacros As System.Windows.Forms.ComboBox
End Class
