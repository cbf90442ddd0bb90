Imports System.IO

''' <summary>
''' The main window: the list of next actions in a MyTextBox, with its right-click menu. Settings
''' are read at start and written on close, beside the log in the per-user NextAction folder.
''' </summary>
Public Class frmMain
    Implements IMessageFilter

    Dim m_Settings As clsSettings
    ''' <summary>
    ''' The text left by each Done, so that an Undo which brings the task back also uncounts it.
    ''' </summary>
    Dim m_TextsAfterDone As New List(Of String)

    Private ReadOnly Property SettingsFileName() As String
        Get
            Return Path.Combine(Path.GetDirectoryName(Log.LogFilename), "settings.xml")
        End Get
    End Property

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing file throws and a file that cannot be read gives Nothing; both leave the defaults.
        Try
            m_Settings = CType(Common.LoadObjectFromXMLFile(SettingsFileName, GetType(clsSettings)), clsSettings)
        Catch ex As Exception
        End Try
        If m_Settings Is Nothing Then
            m_Settings = New clsSettings
            ' Only setting ShortCutKey registers the hotkey, which loading does and defaults do not.
            m_Settings.ShortCutKey = m_Settings.ShortCutKey
        End If

        txtMain.Font = m_Settings.Font
        txtMain.BackColor = m_Settings.BackColor
        txtMain.ForeColor = m_Settings.TextColor
        txtMain.TextAlign = m_Settings.TextAlignment
        txtMain.WordWrap = m_Settings.WordWrap
        Size = New Size(m_Settings.FormWidth, m_Settings.FormHeight)
        If m_Settings.Location.HasValue Then Location = m_Settings.Location.Value
        ShowInTaskbar = m_Settings.ShowInTaskBar
        Opacity = m_Settings.TransparencyPercent
        Common.SetWindowPos(Handle, If(m_Settings.AlwaysOnTop, Common.HWND_TOPMOST, Common.HWND_NOTOPMOST), 0, 0, 0, 0, Common.SWP_NOMOVE Or Common.SWP_NOSIZE)

        If File.Exists(m_Settings.FileName) Then txtMain.Text = File.ReadAllText(m_Settings.FileName)
        If txtMain.Text = "" Then txtMain.Text = Common.defaultText
        ' The caret starts at the first task, not with the whole list selected for Done to take.
        txtMain.Select(0, 0)

        Application.AddMessageFilter(Me)
        tmrOutOfTheWay.Interval = m_Settings.OutOfTheWaySpeed
        tmrOutOfTheWay.Enabled = m_Settings.OutOfTheWay
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Application.RemoveMessageFilter(Me)
        Directory.CreateDirectory(m_Settings.Folder)
        File.WriteAllText(m_Settings.FileName, If(txtMain.Text = Common.defaultText, "", txtMain.Text))

        m_Settings.Location = Location
        m_Settings.FormWidth = Width
        m_Settings.FormHeight = Height
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFileName))
        Common.SaveObjectToXmlFile(SettingsFileName, m_Settings)
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' The hotkey is registered for the thread, not a window, so WM_HOTKEY comes only here.
        If m.Msg <> Common.WM_HOTKEY Then Return False
        Common.SetForegroundWindow(Handle)
        Return True
    End Function

    Private Sub txtMain_ClearDefaultText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMain.KeyDown, txtMain.MouseDown
        ' The placeholder goes away once the user clicks or types in the box.
        If txtMain.Text = Common.defaultText Then txtMain.Text = ""
    End Sub

    Private Sub txtMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMain.KeyDown
        ' Ctrl+Z and Ctrl+Y go to MyTextBox's own undo system; the key is not passed on, so the
        ' base TextBox's undo does not run.
        If e.KeyData = (Keys.Control Or Keys.Z) Then
            mnuUndo_Click(sender, e)
        ElseIf e.KeyData = (Keys.Control Or Keys.Y) Then
            mnuRedo_Click(sender, e)
        Else
            Exit Sub
        End If
        e.SuppressKeyPress = True
    End Sub

    Private Sub mnuContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContext.Popup
        mnuUndo.Enabled = txtMain.CanUndo
        mnuRedo.Enabled = txtMain.CanRedo
    End Sub

    Private Sub mnuDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDone.Click
        If txtMain.Text = Common.defaultText Then Exit Sub
        txtMain.SelectCurrentParagraph()
        Dim taskName As String = txtMain.SelectedText.Trim()
        If taskName = "" Then Exit Sub

        ' The selection can begin with the line break before the task. When it also ends with one,
        ' one line break stays, so the tasks around it keep lines of their own.
        If txtMain.SelectedText.StartsWith(vbCr) AndAlso txtMain.SelectedText.EndsWith(vbLf) Then
            txtMain.SelectedText = vbCrLf
        Else
            txtMain.SelectedText = ""
        End If
        m_TextsAfterDone.Add(txtMain.Text)
        m_Settings.IncrementTasksDone()
        If m_Settings.DoneApplicationName <> "" Then
            Process.Start(m_Settings.DoneApplicationName, m_Settings.DoneArguments.Replace("%TaskName%", taskName))
        End If
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        ' Undoing a task also takes it off the counts.
        If m_TextsAfterDone.Remove(txtMain.Text) Then m_Settings.DecrementTasksDone()
        txtMain.Undo()
    End Sub

    Private Sub mnuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        txtMain.Redo()
    End Sub

    Private Sub mnuDoneCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDoneCommand.Click
        Using dialog As New frmDoneCommand(m_Settings.DoneApplicationName, m_Settings.DoneArguments, New String() {"TaskName"})
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                m_Settings.DoneApplicationName = dialog.DoneApplicationName
                m_Settings.DoneArguments = dialog.DoneArguments
            End If
        End Using
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Using help As New frmHelp(m_Settings.FileName)
            help.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Using about As New frmAbout(m_Settings)
            about.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub tmrOutOfTheWay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOutOfTheWay.Tick
        ' Moves to the next enabled corner when the pointer is over the window and the user is not
        ' working in it.
        If ContainsFocus OrElse Not Bounds.Contains(Cursor.Position) Then Exit Sub
        m_Settings.FindNextCorner(3)
        Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
        Select Case m_Settings.CornerIndex
            Case 0
                Location = area.Location
            Case 1
                Location = New Point(area.Left, area.Bottom - Height)
            Case 2
                Location = New Point(area.Right - Width, area.Bottom - Height)
            Case 3
                Location = New Point(area.Right - Width, area.Top)
        End Select
    End Sub
End Class
