' The forms of all tests share one UI thread's windows, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SettingsTests

    ''' <summary>
    ''' A new folder for a test's files, with the log pointed into it.
    ''' </summary>
    Friend Shared Function NewFolder() As String
        ' A random name under the temp folder keeps each test's files and log apart from the
        ' others'.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' Moving the log also moves settings.xml, since frmMain reads it from the log's folder.
        Log.LogFilename = Path.Combine(folder, "NextAction.log")
        Return folder
    End Function

    <Fact>
    Public Sub SettingsFileKeepsEveryValue()
        Dim file As String = Path.Combine(NewFolder(), "settings.xml")
        Dim settings As New clsSettings
        settings.Font = New Font(FontFamily.GenericSerif, 11, FontStyle.Bold)
        settings.BackColor = Color.FromArgb(255, 1, 2, 3)
        settings.TextColor = Color.FromArgb(255, 4, 5, 6)
        settings.Location = New Point(10, 20)
        settings.TasksDoneToday = 2
        settings.TasksDoneEver = 7
        settings.DoneApplicationName = "/bin/echo"
        settings.DoneArguments = "%TaskName%"
        ' Setting ShortCutKey also registers the hotkey. Here only its trip through the file is
        ' checked.
        settings.ShortCutKey = 77

        Common.SaveObjectToXmlFile(file, settings)
        Dim loaded As clsSettings = CType(Common.LoadObjectFromXMLFile(file, GetType(clsSettings)), clsSettings)

        Assert.Equal(settings.Font.Name, loaded.Font.Name)
        Assert.Equal(11.0F, loaded.Font.SizeInPoints)
        Assert.Equal(FontStyle.Bold, loaded.Font.Style)
        ' Colours are compared by ToArgb because Color equality also looks at how a colour was
        ' made, not only its value.
        Assert.Equal(settings.BackColor.ToArgb(), loaded.BackColor.ToArgb())
        Assert.Equal(settings.TextColor.ToArgb(), loaded.TextColor.ToArgb())
        Assert.Equal(New Point(10, 20), loaded.Location)
        Assert.Equal(2, loaded.TasksDoneToday)
        Assert.Equal(7, loaded.TasksDoneEver)
        Assert.Equal("/bin/echo", loaded.DoneApplicationName)
        Assert.Equal("%TaskName%", loaded.DoneArguments)
        Assert.Equal(77, loaded.ShortCutKey)
    End Sub

    <Fact>
    Public Sub UnreadableSettingsFileGivesNothing()
        Dim file As String = Path.Combine(NewFolder(), "settings.xml")
        IO.File.WriteAllText(file, "not a settings file")

        ' Text that is not a settings file makes the loader log the error and return Nothing
        ' instead of throwing. frmMain_Load falls back to defaults in this case.
        Assert.Null(Common.LoadObjectFromXMLFile(file, GetType(clsSettings)))
        Assert.Contains("Error while loading", IO.File.ReadAllText(Log.LogFilename))
    End Sub

    <Fact>
    Public Sub CountsStartAgainEachDayAndNeverGoBelowZero()
        Dim settings As New clsSettings
        ' With Today set to yesterday, the next Done drops the old daily count. Today's 3 becomes
        ' 1, while the lifetime count goes from 3 to 4.
        settings.Today = Date.Today.AddDays(-1)
        settings.TasksDoneToday = 3
        settings.TasksDoneEver = 3

        settings.IncrementTasksDone()
        Assert.Equal(1, settings.TasksDoneToday)
        Assert.Equal(4, settings.TasksDoneEver)

        ' The first Decrement takes both counts down by one. The second changes neither: today
        ' stays at 0, and the lifetime count ends at 3, not 2.
        settings.DecrementTasksDone()
        settings.DecrementTasksDone()
        Assert.Equal(0, settings.TasksDoneToday)
        Assert.Equal(3, settings.TasksDoneEver)
    End Sub

    <Fact>
    Public Sub NextCornerSkipsDisabledCornersAndWraps()
        ' The first call moves to 1 and the next to 2. The third skips the disabled corners 3 and
        ' 0 and wraps back to 1.
        Dim settings As New clsSettings ' lower left and lower right enabled
        settings.FindNextCorner(3)
        Assert.Equal(1, settings.CornerIndex)
        settings.FindNextCorner(3)
        Assert.Equal(2, settings.CornerIndex)
        settings.FindNextCorner(3)
        Assert.Equal(1, settings.CornerIndex)

        ' With no corner enabled the search gives up instead of looping for ever.
        settings.JumpToLowerLeft = False
        settings.JumpToLowerRight = False
        ' With no corner enabled the call only has to return, so CornerIndex is not checked.
        settings.FindNextCorner(3)
    End Sub
End Class
