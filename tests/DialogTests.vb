''' <summary>
''' Checks the dialogs opened from the main window's menu: frmDoneCommand hands back edits only
''' after OK, and a chosen macro goes in at the caret. frmHelp shows the task-file path it is given,
''' and frmAbout shows the counts from the settings it is given. Each form is shown modeless, so the
''' test can drive its controls directly.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub DoneCommandDialogKeepsEditsOnlyOnOK()
        Using dialog As New frmDoneCommand("/bin/echo", "done", {"TaskName"})
            dialog.Show()
            dialog.txtApplication.Text = "/bin/true"
            dialog.txtArguments.Text = "x"
            ' Cancel comes first, so the properties must still hold the values given to the
            ' constructor.
            dialog.cmdCancel.PerformClick()
            Assert.Equal("/bin/echo", dialog.DoneApplicationName)
            Assert.Equal("done", dialog.DoneArguments)

            dialog.cmdOK.PerformClick()
            Assert.Equal("/bin/true", dialog.DoneApplicationName)
            Assert.Equal("x", dialog.DoneArguments)
        End Using
    End Sub

    <Fact>
    Public Sub MacroFromTheListGoesInAtTheCaret()
        Using dialog As New frmDoneCommand("", "ab", {"TaskName"})
            dialog.Show()
            ' The caret goes between "a" and "b". Choosing the first macro, built from the one
            ' name passed in, inserts it there wrapped in percent signs.
            dialog.txtArguments.SelectionStart = 1
            dialog.cboMacros.SelectedIndex = 0
            Assert.Equal("a%TaskName%b", dialog.txtArguments.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsTheTaskFile()
        Using help As New frmHelp("/home/me/NextAction/nextaction.txt")
            help.Show()
            Assert.Contains("/home/me/NextAction/nextaction.txt", help.RichTextBox1.Text)
            Assert.DoesNotContain("m_Path", help.RichTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheCounts()
        ' Today's count goes to the DoneTodayLabel control, and the lifetime count goes into a
        ' bracketed label.
        Dim settings As New clsSettings With {.TasksDoneToday = 3, .TasksDoneEver = 41}
        Using about As New frmAbout(settings)
            about.Show()
            Assert.Equal(3, about.DoneTodayLabel1.NumberDone)
            Assert.Equal("(41 ever)", about.lblTasksEver.Text)
        End Using
    End Sub
End Class
