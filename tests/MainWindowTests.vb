''' <summary>
''' Drives frmMain end to end. Each test writes a settings file and a task list into a fresh folder,
''' then shows the window, which loads them from beside the log. It clicks the menu items, then
''' closes the window so the settings are saved, and reads them back to check the counts. Done, Undo
''' and Redo are judged by the text, the Done program by the file it writes, and the out-of-the-way
''' timer by the window's position.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Starts the main window as the program does, with the given settings file and task list in a
    ''' new folder of its own.
    ''' </summary>
    Private Shared Function Start(folder As String, list As String, settings As clsSettings) As frmMain
        ' The list file is placed by Folder, so Folder is set before the list is written. The
        ' settings go beside the log that NewFolder pointed here, which is where frmMain_Load
        ' reads them.
        settings.Folder = folder
        Common.SaveObjectToXmlFile(Path.Combine(folder, "settings.xml"), settings)
        File.WriteAllText(settings.FileName, list)
        Dim main As New frmMain
        main.Show()
        Return main
    End Function

    Private Shared Function Saved(folder As String) As clsSettings
        Return CType(Common.LoadObjectFromXMLFile(Path.Combine(folder, "settings.xml"), GetType(clsSettings)), clsSettings)
    End Function

    ''' <summary>
    ''' Pumps the message loop every 20 ms so timers can tick, for at most 10 seconds. On timeout it
    ''' returns without failing, and the next assertion reports the problem.
    ''' </summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(10)
        While Not condition() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub DoneTakesTheTaskOffCountsItAndRunsTheDoneProgram()
        Dim folder As String = SettingsTests.NewFolder()
        Dim output As String = Path.Combine(folder, "done.txt")
        Dim main As frmMain = Start(folder, "a" & vbCrLf & "b" & vbCrLf & "c", New clsSettings With {
            .OutOfTheWay = False, .DoneApplicationName = "/bin/sh", .DoneArguments = "-c ""echo %TaskName% > " & output & """"})

        ' Offset 3 is inside "b" (a=0, CR=1, LF=2, b=3), so Done takes the middle task. The
        ' expected "a", CrLf, "c" shows that one line break stays between the neighbours.
        main.txtMain.Select(3, 0)
        main.mnuDone.PerformClick()
        Assert.Equal("a" & vbCrLf & "c", main.txtMain.Text)
        ' The shell runs apart from the test, so the output file is polled until it has text.
        WaitFor(Function() File.Exists(output) AndAlso File.ReadAllText(output) <> "")
        Assert.Equal("b", File.ReadAllText(output).Trim())

        ' The first and the last task go with no line break left behind.
        main.txtMain.Select(0, 0)
        main.mnuDone.PerformClick()
        Assert.Equal("c", main.txtMain.Text)
        main.mnuDone.PerformClick()
        Assert.Equal("", main.txtMain.Text)

        ' Done on an empty list counts nothing.
        main.mnuDone.PerformClick()
        main.Close()
        ' Three tasks were counted: b, a and c. The fourth Done found nothing to take and counted
        ' nothing.
        Assert.Equal(3, Saved(folder).TasksDoneToday)
        Assert.Equal(3, Saved(folder).TasksDoneEver)
    End Sub

    <Fact>
    Public Sub UndoStepsBackThroughTypingAndDone()
        Dim folder As String = SettingsTests.NewFolder()
        Dim main As frmMain = Start(folder, "a" & vbCrLf & "b", New clsSettings With {.OutOfTheWay = False})

        ' Load leaves the caret at the start, so this Done removes "a" with its line break and
        ' leaves "b".
        main.mnuDone.PerformClick()
        main.txtMain.AppendText("x")
        main.txtMain.AppendText("y")
        main.mnuUndo.PerformClick()
        Assert.Equal("bx", main.txtMain.Text)
        main.mnuRedo.PerformClick()
        Assert.Equal("bxy", main.txtMain.Text)
        main.mnuUndo.PerformClick()
        ' The second Undo leaves exactly the text this Done left, "b". That match is what lets the
        ' next Undo take the task off the counts.
        main.mnuUndo.PerformClick()
        Assert.Equal("b", main.txtMain.Text)

        ' Undoing the Done brings the task back and takes it off the counts.
        main.mnuUndo.PerformClick()
        Assert.Equal("a" & vbCrLf & "b", main.txtMain.Text)
        main.Close()
        Assert.Equal(0, Saved(folder).TasksDoneToday)
        Assert.Equal(0, Saved(folder).TasksDoneEver)
    End Sub

    <Fact>
    Public Sub ListAndSettingsAreKeptFromOneStartToTheNext()
        Dim folder As String = SettingsTests.NewFolder()
        Dim main As frmMain = Start(folder, "", New clsSettings With {.OutOfTheWay = False})
        ' An empty list file loads as the placeholder, and Done on it exits at once.
        Assert.Equal(Common.defaultText, main.txtMain.Text)
        main.mnuDone.PerformClick()
        main.Close()
        ' The placeholder is neither a task to count nor written to the list.
        Assert.Equal(0, Saved(folder).TasksDoneEver)
        Assert.Equal("", File.ReadAllText(Path.Combine(folder, "nextaction.txt")))

        ' The second and third windows get no settings from the test. They read what the previous
        ' Close saved.
        main = New frmMain
        main.Show()
        main.txtMain.Text = "first" & vbCrLf & "second"
        main.Location = New Point(50, 60)
        main.Close()

        main = New frmMain
        main.Show()
        Assert.Equal("first" & vbCrLf & "second", main.txtMain.Text)
        Assert.Equal(New Point(50, 60), main.Location)
        main.Close()
    End Sub

    <Fact>
    Public Sub WindowMovesOutOfThePointersWayToTheNextCorner()
        Dim folder As String = SettingsTests.NewFolder()
        ' OutOfTheWay keeps its default here, which must be on for the timer to run. The timer
        ' ticks every 50 ms.
        Dim main As frmMain = Start(folder, "a", New clsSettings With {.OutOfTheWaySpeed = 50})
        main.Location = New Point(300, 300)
        ' Focus goes to another form because the tick does nothing while the main window holds
        ' focus. The pointer is then placed inside the main window's bounds.
        Using other As New Form
            other.Controls.Add(New TextBox)
            other.Show()
            other.Controls(0).Focus()
            Cursor.Position = New Point(310, 310)

            WaitFor(Function() main.Location <> New Point(300, 300))
            Dim area As Rectangle = Screen.FromControl(main).WorkingArea
            ' From the default settings, FindNextCorner(3) picks corner 1, lower left, as
            ' NextCornerSkipsDisabledCornersAndWraps shows. The window is placed at the work
            ' area's left edge and at its bottom minus the window's height.
            Assert.Equal(New Point(area.Left, area.Bottom - main.Height), main.Location)
        End Using
        main.Close()
    End Sub
End Class
