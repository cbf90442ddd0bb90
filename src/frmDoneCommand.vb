' Lets the user edit an application path and an argument string, and insert macro names from a
' list into the arguments as %name% tokens. The constructor stores the starting values and the
' macro list. Load copies them into the controls. Only the OK click writes the edited text back
' into the fields that the read-only properties return. If OK is never clicked, the properties
' keep returning the constructor's values. Browse opens a file picker seeded from the current
' path.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class frmDoneCommand

    ''' <summary>
    ''' Macro names for the combo, kept from the constructor until Load adds them.
    ''' </summary>
    Private m_macros() As String
    Private m_doneApplicationName As String
    Private m_doneArguments As String

    '-------------------------------------------------------------------------------
    '   Name: New()
    '   Detail: constructor
    '-------------------------------------------------------------------------------

    Public Sub New(ByVal doneApplicationName As String, ByVal doneArguments As String, ByVal macros() As String)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = Common.GetEmbeddedIcon("Customize.ico")

        m_doneApplicationName = doneApplicationName
        m_doneArguments = doneArguments
        m_macros = macros
    End Sub

    '-------------------------------------------------------------------------------
    '   Name: DoneApplicationName/DoneArguments
    '   Detail: Properties
    '-------------------------------------------------------------------------------

    Public ReadOnly Property DoneApplicationName() As String
        Get
            Return m_doneApplicationName
        End Get
    End Property

    Public ReadOnly Property DoneArguments() As String
        Get
            Return m_doneArguments
        End Get
    End Property

    '-------------------------------------------------------------------------------
    '   Name: frmDoneCommand_Load
    '   Detail: Standard event handler
    '-------------------------------------------------------------------------------

    Private Sub frmDoneCommand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text boxes start from the stored values, so reopening with the previous results
        ' restores the earlier edits.
        txtApplication.Text = m_doneApplicationName
        txtArguments.Text = m_doneArguments
        PopulateCombo()
    End Sub

    '-------------------------------------------------------------------------------
    '   Name: PopulateCombo
    '   Detail: Populates the combobox with macro names
    '-------------------------------------------------------------------------------

    Private Sub PopulateCombo()
        ' AddRange appends every name in array order, so duplicates appear twice and a Nothing
        ' array throws here.
        cboMacros.Items.AddRange(m_macros)
    End Sub

    '-------------------------------------------------------------------------------
    '   Name: cmdOK_Click
    '   Detail: Standard event handler
    '-------------------------------------------------------------------------------

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' This is the only place edits are committed, so closing any other way leaves both
        ' properties unchanged.
        m_doneApplicationName = txtApplication.Text
        m_doneArguments = txtArguments.Text
    End Sub

    '-------------------------------------------------------------------------------
    '   Name: cmdBrowse_Click
    '   Detail: Standard event handler
    '-------------------------------------------------------------------------------

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        OpenFileDialog1.FileName = txtApplication.Text
        OpenFileDialog1.DefaultExt = "exe"
        OpenFileDialog1.Filter = "Executable files (*.exe)|*.exe|Cmd files (*.cmd. *.bat)|*.cmd;*.bat|All files (*.*)|*.*"

        ' The directory is worked out only while InitialDirectory is still empty, so a value set
        ' earlier is kept.
        If OpenFileDialog1.InitialDirectory = "" Then
            ' Defaults to the running executable's folder. The typed path is tried first, then the
            ' constructor's path, and each fallback happens only on an ArgumentException. For
            ' example, "C:\Tools\run.exe" gives "C:\Tools".
            Dim initialDirectory As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
            Try
                initialDirectory = System.IO.Path.GetDirectoryName(txtApplication.Text)
            Catch ex As ArgumentException
                Try
                    initialDirectory = System.IO.Path.GetDirectoryName(m_doneApplicationName)
                Catch ex2 As ArgumentException
                End Try
            End Try
            OpenFileDialog1.InitialDirectory = initialDirectory
        End If

        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtApplication.Text = OpenFileDialog1.FileName
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '   Name: cboMacros_SelectedIndexChanged
    '   Detail: Standard event handler
    '-------------------------------------------------------------------------------

    Private Sub cboMacros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMacros.SelectedIndexChanged
        ' Wraps the chosen name in percent signs, so selecting DATE produces "%DATE%".
        Dim textToInsert As String = "%" & cboMacros.SelectedItem.ToString & "%"

        ' Highlighted text is replaced by the token. Otherwise the token is inserted at the caret.
        If String.IsNullOrEmpty(txtArguments.SelectedText) = False Then
            txtArguments.SelectedText = textToInsert
        Else
            Dim pos As Integer = txtArguments.SelectionStart
            ' Splits the text at the caret and joins the token between the halves. For example, "a
            ' b" with the caret at 2 becomes "a %X%b".
            txtArguments.Text = txtArguments.Text.Substring(0, pos) & textToInsert & txtArguments.Text.Substring(pos)
        End If
    End Sub
End Class
