' Records unexpected exceptions for the forms, which call HandleException from their Catch blocks
' and pass their own module name. It builds a text with a timestamp, the message, the module and
' the failing method. That text plus the stack trace is appended to a log file in the
' application's base directory. The text alone is then shown in a message box titled with the
' executing assembly's version.
Imports System.IO
Imports System.Reflection

Module modUnexpectedExceptionHandler

    ''' <summary>
    ''' The field is public, so other code can point the log at another file before any exception is
    ''' handled.
    ''' </summary>
    Public g_ExceptionLogFileName As String = System.AppDomain.CurrentDomain.BaseDirectory & "CBuilder.log"

    Friend Sub HandleException(ByVal strModule As String, ByVal e As Exception)

        Dim strMessage As String
        Dim strTitle As String

        ' A log file that cannot be written is skipped, and the message box still appears.
        Try
            Dim ExceptionLogStream As StreamWriter
            Dim strExceptionText As String
            Dim myBuilderVersion As Version

            strMessage = "Timestamp: " & Now() & vbCrLf & _
                                "Exception: " & e.Message() & vbCrLf & _
                                "Module: " & strModule & vbCrLf & _
                                "Method: " & e.TargetSite.Name() & vbCrLf

            myBuilderVersion = Assembly.GetExecutingAssembly().GetName().Version

            ' Revision is padded to four digits after a dot, so 2.1 with revision 7 gives "2.1.0007".
            strTitle = "Unexpected Exception. " & "Version " & myBuilderVersion.Major & "." & myBuilderVersion.Minor & "." & Format(myBuilderVersion.Revision, "0000")

            myBuilderVersion = Nothing

            ' The stack trace goes only to the log, while the user sees the shorter strMessage.
            strExceptionText = strMessage & _
                                 "Stack: " & e.StackTrace() & vbCrLf

            Try
                ' The True argument opens the file in append mode and creates it if absent, so
                ' each exception adds an entry after the earlier ones.
                ExceptionLogStream = New StreamWriter(g_ExceptionLogFileName, True)

                Using ExceptionLogStream
                    ExceptionLogStream.WriteLine(strExceptionText)

                    ExceptionLogStream.Flush()

                    ExceptionLogStream.Close()
                End Using
            Catch exLog As IOException
            Catch exLog As UnauthorizedAccessException
            End Try

            ' The box appears whether or not the log write succeeded, since only the two file
            ' errors above are caught there.
            MessageBox.Show(strMessage, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally

        End Try

    End Sub

End Module
