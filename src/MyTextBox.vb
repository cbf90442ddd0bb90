''' <summary>
''' Adds its own undo and redo history and a paragraph-selection command to a text box. Each
''' recorded change pushes the full text onto an undo stack. Undo and Redo move entries between two
''' stacks and set Text, with flags that stop the change event from recording a restore twice or
''' clearing the redo history.
''' </summary>
Public Class MyTextBox : Inherits TextBox

    Public Sub New()
        MyBase.New()
    End Sub

#Region " Undo system written by me"
    Dim undoStack As New Stack(Of String)()
    Dim redoStack As New Stack(Of String)()
    Dim UndoInProgress As Boolean = False
    Dim RedoInProgress As Boolean = False

    Public Sub Redo()
        If redoStack.Count > 0 Then
            RedoInProgress = True
            ' Setting Text raises OnTextChanged, which pushes this text back onto the undo stack,
            ' while the flag keeps the redo stack intact.
            Text = redoStack.Pop()
            System.Windows.Forms.Application.DoEvents()
            RedoInProgress = False
        End If
    End Sub

    Public Sub Undo()
        If undoStack.Count > 0 Then
            UndoInProgress = True
            ' The top of the undo stack is the text shown now, so the text below it comes back.
            redoStack.Push(undoStack.Pop())
            ' With history "a" then "ab", undo shows "a" and keeps "ab" for redo; emptying the
            ' stack shows an empty box.
            Text = If(undoStack.Count > 0, undoStack.Peek(), "")
            System.Windows.Forms.Application.DoEvents()
            UndoInProgress = False
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(e As System.EventArgs)
        MyBase.OnTextChanged(e)
        ' Changes made by Undo, and text equal to Common.defaultText, are not recorded.
        If UndoInProgress OrElse Text = Common.defaultText Then
            Exit Sub
        Else
            undoStack.Push(Text)
            If RedoInProgress = False Then redoStack.Clear()
            Exit Sub
        End If
    End Sub

    Public ReadOnly Property CanUndo() As Boolean
        Get
            Return undoStack.Count > 0
        End Get
    End Property

    Public ReadOnly Property CanRedo() As Boolean
        Get
            Return redoStack.Count > 0
        End Get
    End Property

#End Region

    Public Sub SelectCurrentParagraph()
        Dim SelStart As Integer = SelectionStart
        Dim SelLength As Integer = SelectionLength

        Dim TextLength As Integer = Text.Length

        'This part finds the end of the current paragraph
        Dim EndIndex As Integer
        ' The paragraph ends just past the next line feed at or after the selection end, then runs
        ' on over the whitespace and blank lines that follow.
        EndIndex = Text.IndexOf(vbLf, SelStart + SelLength)
        If EndIndex = -1 Then
            EndIndex = TextLength
        Else
            EndIndex = EndIndex + 1
        End If
        Dim FoundNonSpace As Boolean = True
        While FoundNonSpace = True
            If EndIndex >= TextLength Then
                FoundNonSpace = False
                Exit While
            End If
            Dim tmp As String
            tmp = Text.Substring(EndIndex, 1)

            If tmp = vbCr Or tmp = vbLf Or tmp = " " Or tmp = vbTab Then
                EndIndex = EndIndex + 1
            Else
                FoundNonSpace = False
            End If
        End While

        'This part finds the beginning of the current paragraph
        SelStart = StrReverse(Text).IndexOf(vbCr, TextLength - SelStart)
        If SelStart = -1 Then
            SelStart = 0
        ElseIf SelStart <> 0 Then
            SelStart = TextLength - SelStart
        End If
        ' With no carriage return before the cursor there is nothing to walk back over.
        FoundNonSpace = SelStart > 0
        While FoundNonSpace = True
            If SelStart < 0 Then
                SelStart = 0
                FoundNonSpace = False
                Exit While
            End If
            Dim tmp As String
            tmp = Text.Substring(SelStart, 1)

            ' Walking back over line breaks and then stepping onto the carriage return starts the
            ' selection at the break before the paragraph: in "A\r\nB\r\nC" with the cursor on B,
            ' this gives Select(1, 5).
            If (tmp = vbCr) Or (tmp = vbLf) Then
                SelStart = SelStart - 1
            Else
                If Text.Substring(SelStart + 1, 1) = vbCr Then
                    SelStart = SelStart + 1
                End If
                FoundNonSpace = False
            End If
        End While
        SelLength = EndIndex - SelStart
        Me.Select(SelStart, SelLength)
    End Sub
End Class
