' Holds the program's persisted options and the Win32, XML, resource and browser helpers they rely
' on. clsSettings keeps each option in a private field behind a property. Types the XmlSerializer
' cannot round-trip (Font, Color, Point?) are marked XmlIgnore and mirrored by plain-value twins
' (FontInformation, BackColorValue, TextColorValue, LocationX/LocationY), and those twins are what
' reach the file. The Common module's LoadObjectFromXMLFile and SaveObjectToXmlFile do that round
' trip. Some setters have side effects: assigning ShortCutKey registers a system-wide hotkey, and
' assigning Today can reset the daily task counter.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Xml

''' <summary>
''' Plain public fields give the serializer primitive values for the font. The defaults match the
''' fallback font that clsSettings builds when construction fails.
''' </summary>
Public Class FontInformation
    Public FontFamily As String = "Microsoft Sans Serif"
    Public FontSize As Single = 14.25F
    Public Style As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
    Public GraphicsUnit As GraphicsUnit = GraphicsUnit.Point
    Public gdiCharSet As Byte = 0

End Class

<System.Serializable()> Public Class clsSettings

    ''' <summary>
    ''' Get builds a new snapshot of m_Font on every read, so editing the returned object changes
    ''' nothing until it is assigned back. Set rebuilds m_Font from the five values.
    ''' </summary>
    Public Property FontInformation() As FontInformation
        Get
            Dim fi As New FontInformation
            fi.FontFamily = m_Font.FontFamily.Name
            fi.FontSize = m_Font.SizeInPoints
            fi.Style = m_Font.Style
            ' The unit is forced to Point because FontSize was read through SizeInPoints, so size
            ' and unit agree when the setter rebuilds the font.
            fi.GraphicsUnit = GraphicsUnit.Point
            fi.gdiCharSet = m_Font.GdiCharSet
            Return fi
        End Get
        Set(value As FontInformation)
            Try
                ' The Font constructor throws on values it rejects, such as a size of zero or
                ' less. In that case the catch below installs the default font instead of failing
                ' the whole load.
                m_Font = New Font(value.FontFamily, value.FontSize, value.Style, value.GraphicsUnit, value.gdiCharSet)
            Catch e As Exception
                m_Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            End Try
        End Set
    End Property

    ' These values we desire file lookup capability for -----------------
    Private m_FontInformation As New FontInformation
    ''' <summary>
    ''' Field initializers are the defaults for a fresh install. They also apply to any element
    ''' missing from a loaded file, because the serializer starts from a newly constructed instance.
    ''' </summary>
    Private m_AlwaysOnTop As Boolean = True
    Private m_OutOfTheWay As Boolean = True
    Private m_OutOfTheWaySpeed As Integer = 600
    Private m_ConfirmOnExit As Boolean = True
    Private m_AppearsInTray As Boolean = True
    Private m_ShowInAltTabMenu As Boolean = True
    Private m_ShowInTaskBar As Boolean = True
    Private m_HardToClose As Boolean = True
    ''' <summary>
    ''' The four corner flags are read by IsCornerValid in index order: 0 top-left, 1 lower-left, 2
    ''' lower-right, 3 top-right.
    ''' </summary>
    Private m_JumpToTopLeft As Boolean = False
    Private m_JumpToLowerLeft As Boolean = True
    Private m_JumpToLowerRight As Boolean = True
    Private m_JumpToTopRight As Boolean = False

    Public Property AlwaysOnTop() As Boolean
        Get
            Return m_AlwaysOnTop
        End Get
        Set(value As Boolean)
            m_AlwaysOnTop = value
        End Set
    End Property
    Public Property OutOfTheWay() As Boolean
        Get
            Return m_OutOfTheWay
        End Get
        Set(value As Boolean)
            m_OutOfTheWay = value
        End Set
    End Property
    Public Property OutOfTheWaySpeed() As Integer
        Get
            Return m_OutOfTheWaySpeed
        End Get
        Set(value As Integer)
            m_OutOfTheWaySpeed = value
        End Set
    End Property
    Public Property ConfirmOnExit() As Boolean
        Get
            Return m_ConfirmOnExit
        End Get
        Set(value As Boolean)
            m_ConfirmOnExit = value
        End Set
    End Property
    Public Property AppearsInTray() As Boolean
        Get
            Return m_AppearsInTray
        End Get
        Set(value As Boolean)
            m_AppearsInTray = value
        End Set
    End Property

    Public Property ShowInTaskBar() As Boolean
        Get
            Return m_ShowInTaskBar
        End Get
        Set(value As Boolean)
            m_ShowInTaskBar = value
        End Set
    End Property
    Public Property ShowInAltTabMenu() As Boolean
        Get
            Return m_ShowInAltTabMenu
        End Get
        Set(value As Boolean)
            m_ShowInAltTabMenu = value
        End Set
    End Property

    Public Property HardToClose() As Boolean
        Get
            Return m_HardToClose
        End Get
        Set(value As Boolean)
            m_HardToClose = value
        End Set
    End Property
    ''' <summary>
    ''' This is a virtual-key code that is registered together with the Windows modifier. A value of
    ''' 0 means no hotkey is registered.
    ''' </summary>
    Private m_ShortCutKey As Integer = 90
    Public Property ShortCutKey() As Integer
        Get
            Return m_ShortCutKey
        End Get
        Set(value As Integer)
            ' The old hotkey (id 1) is unregistered only when one existed and the key actually
            ' changes. Going from 90 to 78 unregisters and then registers 78. Going from 90 to 0
            ' only unregisters. Setting 90 again skips the unregister but calls register again.
            ' The Boolean results of both calls are not checked.
            If m_ShortCutKey <> 0 AndAlso value <> m_ShortCutKey Then Common.UnregisterHotkey(0, 1)
            ' With a zero window handle, Windows posts WM_HOTKEY to the message queue of the
            ' thread that registered, so this setter has to run on the UI thread. The same hwnd
            ' (0) and id (1) must be passed when unregistering.
            If value <> 0 Then Common.RegisterHotkey(IntPtr.Zero, 1, Common.HotkeyModifierFlags.MOD_WIN, value)
            m_ShortCutKey = value
        End Set
    End Property

    Private m_TextAlignment As HorizontalAlignment = HorizontalAlignment.Left
    Public Property TextAlignment() As HorizontalAlignment
        Get
            Return m_TextAlignment
        End Get
        Set(value As HorizontalAlignment)
            m_TextAlignment = value
        End Set
    End Property

    Private m_Font As Drawing.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
    <XmlIgnore()> Public Property Font() As System.Drawing.Font
        Get
            Return m_Font
        End Get
        Set(value As Drawing.Font)
            m_Font = value
        End Set
    End Property
    ''' <summary>
    ''' This is the serialized form of BackColor. ToArgb and FromArgb keep alpha, so the round trip
    ''' is exact.
    ''' </summary>
    Public Property BackColorValue() As Int32 ' Usually we don't save colors as XMl
        Get
            Return m_BackColor.ToArgb()
        End Get
        Set(value As Int32)
            m_BackColor = Color.FromArgb(value)
        End Set
    End Property
    ''' <summary>
    ''' -65 is 0xFFFFFFBF as ARGB: fully opaque with R=255, G=255, B=191.
    ''' </summary>
    Private m_BackColor As Color = Color.FromArgb(-65)
    <XmlIgnore()> Public Property BackColor() As Color
        Get
            Return m_BackColor
        End Get
        Set(value As Color)
            m_BackColor = value
        End Set
    End Property
    Public Property TextColorValue() As Int32
        Get
            Return m_TextColor.ToArgb()
        End Get
        Set(value As Int32)
            ' A system color such as the default ControlText comes back as a plain ARGB color
            ' after saving and loading. It then no longer follows later theme changes.
            m_TextColor = Color.FromArgb(value)
        End Set
    End Property
    Private m_TextColor As Color = SystemColors.ControlText
    <XmlIgnore()> Public Property TextColor() As Color
        Get
            Return m_TextColor
        End Get
        Set(value As Color)
            m_TextColor = value
        End Set
    End Property
    ''' <summary>
    ''' Stored exactly as given, with no range check.
    ''' </summary>
    Private m_TransparencyPercent As Double = 0.7
    Public Property TransparencyPercent() As Double
        Get
            Return m_TransparencyPercent
        End Get
        Set(value As Double)
            m_TransparencyPercent = value
        End Set
    End Property
    Private m_FormWidth As Integer = 340
    Public Property FormWidth() As Integer
        Get
            Return m_FormWidth
        End Get
        Set(value As Integer)
            m_FormWidth = value
        End Set
    End Property
    Private m_FormHeight As Integer = 111
    Public Property FormHeight() As Integer
        Get
            Return m_FormHeight
        End Get
        Set(value As Integer)
            m_FormHeight = value
        End Set
    End Property
    ''' <summary>
    ''' This is a separate size pair from FormWidth/FormHeight. It has the same defaults but is
    ''' stored independently.
    ''' </summary>
    Private m_BorderLessFormWidth As Integer = 340
    Public Property BorderLessFormWidth() As Integer
        Get
            Return m_BorderLessFormWidth
        End Get
        Set(value As Integer)
            m_BorderLessFormWidth = value
        End Set
    End Property
    Private m_ScrollHiding As Boolean = True
    Public Property ScrollHiding() As Boolean
        Get
            Return m_ScrollHiding
        End Get
        Set(value As Boolean)
            m_ScrollHiding = value
        End Set
    End Property
    Private m_BorderLessFormHeight As Integer = 111
    Public Property BorderLessFormHeight() As Integer
        Get
            Return m_BorderLessFormHeight
        End Get
        Set(value As Integer)
            m_BorderLessFormHeight = value
        End Set
    End Property

    ' Entangled items ----------------
    Private m_TasksDoneToday As Integer = 0
    Private m_TasksDoneEver As Integer = 0
    Private m_DoneCommand As String = String.Empty 'Program to execute upon conclusion of things to do.
    Private m_DoneArguments As String = String.Empty
    Private m_DoneApplicationName As String = String.Empty
    ''' <summary>
    ''' Starts as Date.MinValue, which CheckDate treats as no date recorded yet.
    ''' </summary>
    Private m_Today As Date

    Private m_PrefixWithDate As Boolean = True
    Private m_ScrollToTop As Boolean = True
    Private m_WordWrap As Boolean = False

    Public Property TasksDoneToday() As Integer
        Get
            Return m_TasksDoneToday
        End Get
        Set(value As Integer)
            m_TasksDoneToday = value
        End Set
    End Property
    Public Property TasksDoneEver() As Integer
        Get
            Return m_TasksDoneEver
        End Get
        Set(value As Integer)
            m_TasksDoneEver = value
        End Set
    End Property
    ''' <summary>
    ''' Still a read/write property backed by m_DoneCommand. The attribute only produces compiler
    ''' warnings for callers.
    ''' </summary>
    <Obsolete("Use 'Done Application Name' and 'Done Arguments' instead.")>
    Public Property DoneCommand() As String
        Get
            Return m_DoneCommand
        End Get
        Set(value As String)
            m_DoneCommand = value
        End Set
    End Property
    Public Property DoneArguments() As String
        Get
            Return m_DoneArguments
        End Get
        Set(value As String)
            m_DoneArguments = value
        End Set
    End Property

    Public Property DoneApplicationName() As String
        Get
            Return m_DoneApplicationName
        End Get
        Set(value As String)
            m_DoneApplicationName = value
        End Set
    End Property
    Public Property Today() As Date
        Get
            Return m_Today
        End Get
        Set(value As Date)
            ' The setter goes through CheckDate rather than a plain assignment. When a file is
            ' loaded, m_Today is still unset, so the stored date is taken as-is and the loaded
            ' daily count survives. The reset happens on the next IncrementTasksDone or
            ' DecrementTasksDone call.
            CheckDate(value)
        End Set
    End Property
    ''' <summary>
    ''' Combines the two nullable halves and returns Nothing unless both are set. Only LocationX and
    ''' LocationY are written to the file.
    ''' </summary>
    <XmlIgnore()> Public Property Location() As Point?
        Get
            If Not m_LocationX.HasValue OrElse Not m_LocationY.HasValue Then Return Nothing
            Return New Point(m_LocationX.Value, m_LocationY.Value)
        End Get
        Set(value As Point?)
            If Not value.HasValue Then
                m_LocationX = Nothing
                m_LocationY = Nothing
            Else
                m_LocationX = value.Value.X
                m_LocationY = value.Value.Y
            End If
        End Set
    End Property
    Private m_LocationX As Integer?
    Public Property LocationX() As Integer?
        Get
            Return m_LocationX
        End Get
        Set(value As Integer?)
            m_LocationX = value
        End Set
    End Property
    Private m_LocationY As Integer?
    Public Property LocationY() As Integer?
        Get
            Return m_LocationY
        End Get
        Set(value As Integer?)
            m_LocationY = value
        End Set
    End Property

    '-----------------------------
    Public Property PrefixWithDate() As Boolean
        Get
            Return m_PrefixWithDate
        End Get
        Set(value As Boolean)
            m_PrefixWithDate = value
        End Set
    End Property
    Public Property ScrollToTop() As Boolean
        Get
            Return m_ScrollToTop
        End Get
        Set(value As Boolean)
            m_ScrollToTop = value
        End Set
    End Property
    Public Property WordWrap() As Boolean
        Get
            Return m_WordWrap
        End Get
        Set(value As Boolean)
            m_WordWrap = value
        End Set
    End Property
    Private m_Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "NextAction")

    ' All three values point to the right file
    Public Property Folder() As String
        Get
            Return m_Folder
        End Get
        Set(value As String)
            m_Folder = value
        End Set
    End Property
    Public ReadOnly Property FileName() As String
        Get
            Return Path.Combine(m_Folder, "nextaction.txt")
        End Get
    End Property

    Private Sub CheckDate(value As Date)
        ' Comparing with Nothing compares with Date.MinValue. The counter is reset only when a
        ' real earlier date exists and the new value falls on a different day. For example, if
        ' m_Today holds yesterday and value is today, TasksDoneToday drops to 0 before m_Today is
        ' updated. TasksDoneEver is never touched here.
        If m_Today <> Nothing AndAlso m_Today <> value.Date Then m_TasksDoneToday = 0
        m_Today = value
    End Sub

    Friend Sub IncrementTasksDone()
        ' The day check runs first, so the first task of a new day counts from zero. A stale count
        ' of 5 from yesterday becomes 0, then 1.
        CheckDate(Date.Today)
        m_TasksDoneEver += 1
        m_TasksDoneToday += 1
    End Sub

    Friend Sub DecrementTasksDone()
        CheckDate(Date.Today)

        ' Both counters drop together and only while today's count is at least 1. After a day
        ' rollover today's count is 0, so undoing a task from an earlier day changes neither
        ' counter.
        If m_TasksDoneToday >= 1 Then
            m_TasksDoneEver -= 1
            m_TasksDoneToday -= 1
        End If
    End Sub

    <XmlIgnore()> Public ReadOnly Property Version() As String
        Get
            ' The value is computed on the first read and cached. "(unknown)" is used when
            ' Application.ProductVersion throws.
            If m_version = "" Then
                Try
                    m_version = Application.ProductVersion
                Catch ex As Exception
                    m_version = "(unknown)"
                End Try
            End If

            Return m_version
        End Get
    End Property

    Private m_version As String = ""
    ' 4 corners -------------------------------------------------------
    Public Sub FindNextCorner(MaxCornerIndex As Integer)
        Dim Found As Boolean = False
        Dim failsafe As Integer = 0
        While Not Found
            CornerIndex += 1
            If CornerIndex > MaxCornerIndex Then CornerIndex = 0
            Found = IsCornerValid(CornerIndex)
            failsafe += 1

            ' prevent infinite loops if something is broken in code
            '  we'd go crazy looking through a whole screen.
            If failsafe > 12 Then Exit While
        End While
    End Sub

    Private Function IsCornerValid(cornerIndex As Integer) As Boolean
        Select Case cornerIndex
            Case 0
                Return m_JumpToTopLeft
            Case 1
                Return m_JumpToLowerLeft
            Case 2
                Return m_JumpToLowerRight
            Case 3
                Return m_JumpToTopRight
        End Select
        Return False
    End Function

    Private m_CornerIndex As Integer = 0

    Public Property CornerIndex() As Integer
        Get
            Return m_CornerIndex
        End Get
        Set(value As Integer)
            ' Values below -1 are clamped to -1. Setting -1 makes the next FindNextCorner test
            ' top-left (index 0) first.
            m_CornerIndex = Math.Max(value, -1)
        End Set
    End Property
    Public Property JumpToTopLeft() As Boolean
        Get
            Return m_JumpToTopLeft
        End Get
        Set(value As Boolean)
            m_JumpToTopLeft = value
        End Set
    End Property
    Public Property JumpToLowerLeft() As Boolean
        Get
            Return m_JumpToLowerLeft
        End Get
        Set(value As Boolean)
            m_JumpToLowerLeft = value
        End Set
    End Property
    Public Property JumpToLowerRight() As Boolean
        Get
            Return m_JumpToLowerRight
        End Get
        Set(value As Boolean)
            m_JumpToLowerRight = value
        End Set
    End Property
    Public Property JumpToTopRight() As Boolean
        Get
            Return m_JumpToTopRight
        End Get
        Set(value As Boolean)
            m_JumpToTopRight = value
        End Set
    End Property
End Class

Module Common
    Public defaultText As String = "Enter Next Action. Tip: right click for help and options."
#Region "Window Positioning API"

    Public Const SWP_NOMOVE As Int32 = &H2
    Public Const SWP_NOSIZE As Int32 = &H1
    Public Const SWP_SHOWWINDOW As Int32 = &H40
    ''' <summary>
    ''' These are passed as IntPtr in hWndInsertAfter. Combined with SWP_NOMOVE and SWP_NOSIZE,
    ''' SetWindowPos changes only the z-order.
    ''' </summary>
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2

    <DllImport("user32.dll", SetLastError:=True)>
    Function SetWindowPos(ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Int32, ByVal y As _
                                Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal wFlags As Int32) As Boolean
    End Function

    ''' <summary>
    ''' SetLastError lets a caller read the failure code through Marshal.GetLastWin32Error after a
    ''' False return.
    ''' </summary>
    <DllImport("user32", EntryPoint:="RegisterHotKey", ExactSpelling:=True, SetLastError:=True)>
    Function RegisterHotkey(ByVal hwnd As IntPtr, ByVal Id As Int32, <MarshalAs(UnmanagedType.U4)> ByVal _
                      fsModifiers As Int32, <MarshalAs(UnmanagedType.U4)> ByVal vkey As Int32) As Boolean
    End Function

    <DllImport("user32", EntryPoint:="UnregisterHotKey", ExactSpelling:=True, SetLastError:=True)>
    Function UnregisterHotkey(ByVal hwnd As Integer, ByVal Id As Integer) As Boolean
    End Function

    Public Enum HotkeyModifierFlags
        MOD_ALT = &H1
        MOD_CONTROL = &H2
        MOD_SHIFT = &H4
        MOD_WIN = &H8
    End Enum

    ' Activate a window by sending message or keystrokes may go to wrong window.
    <DllImport("user32.dll", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Friend Function SetForegroundWindow(ByVal hWnd As System.IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Windows sends WM_HOTKEY when a registered combination is pressed.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = &H312
    Public Const VK_N As Integer = &H4E
#End Region

#Region "Serialization"
    Friend Function LoadObjectFromXMLFile(xmlFileName As String, type As Type) As Object
        Dim serializer As XmlSerializer
        Dim txtr As FileStream
        Dim xmlText As XmlTextReader

        serializer = New XmlSerializer(type)

        ' This open is outside the Try, so a missing or locked file throws to the caller instead
        ' of returning Nothing.
        txtr = New System.IO.FileStream(xmlFileName, System.IO.FileMode.Open)
        xmlText = New XmlTextReader(txtr)
        ' With no resolver, the reader does not fetch external DTDs or entities referenced by the
        ' file.
        xmlText.XmlResolver = Nothing

        Try
            Return serializer.Deserialize(xmlText)
        Catch ex As Exception
            ' Malformed content is logged and returns Nothing, so callers must handle Nothing as a
            ' failed load.
            Log.WriteLine("Error while loading:" & ex.ToString)
            Return Nothing
        Finally
            ' Closing an XmlTextReader built on a stream also closes that stream. The later stream
            ' close is wrapped so that a failure there is only logged.
            If xmlText IsNot Nothing AndAlso xmlText.ReadState <> ReadState.Closed Then
                xmlText.Close()
            End If
            If txtr IsNot Nothing Then
                Try
                    txtr.Close()
                Catch ex As Exception
                    Log.WriteLine("Error closing loaded stream:" & ex.ToString)
                End Try
            End If
        End Try
    End Function
    Friend Sub SaveObjectToXmlFile(fileName As String, obj As Object)
        Dim writer As TextWriter = Nothing
        Try
            Dim serializer As XmlSerializer = New XmlSerializer(obj.GetType())
            ' StreamWriter creates the file or overwrites an existing one.
            writer = New StreamWriter(fileName)
            serializer.Serialize(writer, obj)
        Catch ex As Exception
            Log.WriteLine("Error while saving:" & ex.ToString)
            ' Unlike loading, a save error is logged and rethrown. A failure partway through
            ' leaves whatever had already been written.
            Throw
        Finally
            Try
                If writer IsNot Nothing Then writer.Close()
            Catch ex As Exception
                Log.WriteLine("Error closing written stream:" & ex.ToString)
            End Try
        End Try
    End Sub
#End Region

#Region "Load/Get Embedded Resources"
    ' Load a resource from our executable program. (Never from the folder files live in.)
    Friend Function GetEmbeddedIcon(filename As String) As Icon
        ' The resource name is the given file name prefixed with "NextAction.".
        ' GetManifestResourceStream returns Nothing for an unknown name, and the Icon constructor
        ' then throws.
        Dim strm As System.IO.Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream("NextAction." & filename)
        Return New Icon(strm)
    End Function


    Friend Function GetEmbeddedRTFStream(fileName As String) As Stream
        ' Returns Nothing when the name is not embedded. The caller owns the returned stream and
        ' must close it.
        Return Assembly.GetExecutingAssembly.GetManifestResourceStream("NextAction." & fileName)
    End Function
#End Region

#Region "Launch Browser"
    Public Sub StartDefaultWebBrowser(url As String)
        Try
            Dim myProcessInfo As ProcessStartInfo = New ProcessStartInfo()
            ' With shell execute, a URL given as FileName opens in whatever handler is registered
            ' for it. A Win32Exception (for example, when no handler exists) starts the fallback
            ' chain. Any other exception type from this first attempt propagates.
            myProcessInfo.UseShellExecute = True
            myProcessInfo.FileName = url
            Process.Start(myProcessInfo)
        Catch w As System.ComponentModel.Win32Exception
            Try
                Process.Start("iexplore.exe", url)
            Catch ex As Exception
                Try
                    Process.Start("firefox.exe", url)
                Catch
                    ' Reached only when the shell handler and both named executables have all
                    ' failed, so the user still gets the address to open by hand.
                    MessageBox.Show("NextAction was unable to start any web browser on your computer.  You must manually navigate to: " + vbCrLf + url, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End Try
        End Try
    End Sub
#End Region

End Module
