' Appends timestamped lines to a log file in the user's application data folder, creating the
' folder when needed. Each call opens, writes and closes the file by itself. When a write fails,
' the user is asked whether to hear about such problems; any answer but Yes turns logging off for
' the rest of the process.
Imports System.IO

''' <summary>
''' Provides logging, so I can tell what happened when I get reports from users
''' </summary>
Public Class Log
    Friend Shared LogFilename As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "NextAction"), _
        "NextAction.log")
    ''' <summary>
    ''' Shared switch checked on every call; nothing here sets it back to True, so once cleared all
    ''' later calls write nothing.
    ''' </summary>
    Private Shared s_writeToLog As Boolean = True
    Public Shared Sub WriteLine(ByVal text As String)
        Dim sw As System.IO.StreamWriter = Nothing
        If s_writeToLog Then
            Try
                If Not Directory.Exists(Path.GetDirectoryName(LogFilename)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(LogFilename))
                End If
                sw = File.AppendText(LogFilename)
                ' Each line is a bracketed local 24-hour timestamp, a space, then the text.
                sw.WriteLine("[" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "] " & text)
            Catch ex As FileNotFoundException
                If s_writeToLog Then
                    If System.Windows.Forms.MessageBox.Show("Want to be told about these problems?" & vbNewLine & _
                    "While trying to log this message: " & text & vbNewLine & _
                    "We suffered this problem:" & ex.ToString, "NextAction logging failure", MessageBoxButtons.YesNoCancel) _
                     <> DialogResult.Yes Then
                        s_writeToLog = False
                    End If
                Else
                    s_writeToLog = False
                End If
            Catch ex As Exception
                If s_writeToLog Then
                    If System.Windows.Forms.MessageBox.Show("Want to be told about these problems?" & vbNewLine & _
                                        "While trying to log this message: " & text & vbNewLine & _
                                        "We suffered this problem:" & ex.ToString, "NextAction logging failure", MessageBoxButtons.YesNoCancel) _
                         <> DialogResult.Yes Then
                        s_writeToLog = False
                    End If
                Else
                    s_writeToLog = False
                End If
            Finally
                ' Closing here flushes and releases the file even after a failed write, so the
                ' next call can reopen it.
                If sw IsNot Nothing Then
                    sw.Close()
                End If
            End Try
        End If
    End Sub
End Class
