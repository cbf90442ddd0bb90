Imports System.Reflection

Public Class frmAbout
    Dim m_Settings As clsSettings

    ''' <summary>
    ''' The settings reference is kept for Load and the reset handlers; the icon set here is also
    ''' what picIcon paints.
    ''' </summary>
    Sub New(ByVal settings As clsSettings)
        InitializeComponent()

        Me.Icon = Common.GetEmbeddedIcon("Customize.ico")
        m_Settings = settings

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub linkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWebsite.LinkClicked
        Common.StartDefaultWebBrowser("http://" & System.Windows.Forms.Application.CompanyName & "/")
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim attributes As Object() = Assembly.GetExecutingAssembly().GetCustomAttributes(GetType(AssemblyCopyrightAttribute), False)
        Dim attribute As AssemblyCopyrightAttribute = DirectCast(attributes(0), AssemblyCopyrightAttribute)
        ' The label and version text are appended to their designer text, so each form instance
        ' should load only once.
        lblCopyright.Text = lblCopyright.Text & attribute.Copyright & ControlChars.NewLine & "for SolbeVia"

        lblVersion.Text = lblVersion.Text & " " & m_Settings.Version
        lblProductName.Text = Application.ProductName
        linkWebsite.Text = Application.CompanyName

        DoneTodayLabel1.NumberDone = m_Settings.TasksDoneToday
        lblTasksEver.Text = String.Format("({0} ever)", m_Settings.TasksDoneEver)
    End Sub

    Private Sub picIcon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picIcon.Paint
        e.Graphics.DrawIcon(Me.Icon, 0, 0)
    End Sub

    Private Sub DoneTodayLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoneTodayLabel1.Click
        ' Only Yes resets; No and Cancel both keep the count.
        If MessageBox.Show("Would you like to reset the number of tasks done today?", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            m_Settings.TasksDoneToday = 0
            DoneTodayLabel1.NumberDone = m_Settings.TasksDoneToday
            DoneTodayLabel1.Invalidate()
        End If
    End Sub

    Private Sub lblTasksEver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTasksEver.Click
        If MessageBox.Show("Would you like to reset the number of tasks done EVER?", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            m_Settings.TasksDoneEver = 0
        End If
        ' Refreshed whether or not the user confirmed, showing the current stored value either
        ' way.
        lblTasksEver.Text = String.Format("({0} ever)", m_Settings.TasksDoneEver)
    End Sub
End Class
