Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class frmHelp

    ''' <summary>
    ''' Holds the path already escaped for RTF, so it is not usable as a file path.
    ''' </summary>
    Private m_Path As String

    '-------------------------------------------------------------------------------
    '	Name: Constructor
    '	Detail: Creates and initializes new instance of frmHelp
    '-------------------------------------------------------------------------------

    Public Sub New(ByVal path As String)
        MyBase.new()
        InitializeComponent()
        Icon = Common.GetEmbeddedIcon("Customize.ico")
        ' quote all backslashes and braces so they survive as literal text inside the RTF
        m_Path = path.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Sub

    '-------------------------------------------------------------------------------
    '	Name: Button1_Click
    '	Detail: Click-event handler for Button1;  closes the form
    '-------------------------------------------------------------------------------

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '	Name: frmHelp_Load
    '	Detail: Load_event handler to form
    '-------------------------------------------------------------------------------

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load the embedded resource stream into the rich text box
        Using rtf As Stream = Common.GetEmbeddedRTFStream("NextAction.rtf")
            RichTextBox1.LoadFile(rtf, RichTextBoxStreamType.RichText)
        End Using
        ' This must follow LoadFile. The Rtf text escapes braces, so a {m_Path} placeholder in the
        ' help document reads \{m_Path\} here; C:\Data goes in as C:\\Data and shows as C:\Data.
        RichTextBox1.Rtf = RichTextBox1.Rtf.Replace("\{m_Path\}", m_Path)
    End Sub

End Class
