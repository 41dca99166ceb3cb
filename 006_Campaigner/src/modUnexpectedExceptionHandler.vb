Option Explicit On

Imports System.IO

Module modUnexpectedExceptionHandler

    'Filename for the exception log file.
    Public g_ExceptionLogFileName As String = AppDomain.CurrentDomain.BaseDirectory() & "CBuilder.log"

    ''' <summary>
    ''' Adds an entry to the exceptions log file and displays a pop-up message for the end user.
    ''' </summary>
    ''' <param name="strModule">The name of the module. This is used to identify the source of the unexpected exception.</param>
    ''' <param name="e">The exception to be handled.</param>
    ''' <remarks>
    ''' This code does not break on exceptions; instead, it links each entry in the log to the
    ''' method raising the exception. Therefore, this code logs and displays every new exception that
    ''' gets raised in a method -- not only the outermost exception in a Catch block.</remarks>
    Friend Sub HandleException(ByVal strModule As String, ByVal e As Exception)

        ' A failure while building the message propagates to the caller. A log file that cannot
        ' be written is skipped, and the message box still appears.
        Try
            ' TargetSite is Nothing for an exception that was never thrown, so e must come from a
            ' Catch.
            Dim msg As String = "Timestamp: " & Now() & vbNewLine & _
                "Exception: " & e.Message & vbNewLine & _
                "Module: " & strModule & vbNewLine & _
                "Method: " & e.TargetSite.Name() & vbNewLine
            Dim strHeader As String
            Dim strMessageText As String

            Dim vrsn As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version()       '1-16-03, from MSDN connection
            strHeader = "Unexpected Exception. Version " & vrsn.Major & "." & vrsn.Minor & "." & Format(vrsn.Revision, "0000")
            vrsn = Nothing

            Dim t As StreamWriter

            ' The log entry includes the stack trace, while the pop-up shows only msg.
            ' StreamWriter with append True creates the file if it is missing.
            strMessageText = msg & "Stack: " & e.StackTrace & vbNewLine

            Try
                'Create ( or open if one already exists ) log file for tracking error
                t = New StreamWriter(g_ExceptionLogFileName, True)
                Using t
                    'Write the exception message & stack trace
                    t.WriteLine(strMessageText)
                    t.Flush()

                    'close the file
                    t.Close()
                End Using
            Catch exLog As IOException
            Catch exLog As UnauthorizedAccessException
            End Try

            MessageBox.Show(msg, strHeader, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally

        End Try

    End Sub
End Module
