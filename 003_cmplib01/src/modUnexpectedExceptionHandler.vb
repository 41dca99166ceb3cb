Option Strict On
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports System.Reflection
Imports Microsoft.VisualBasic

''' <summary>
''' The log file sits in the application base directory, so writing it needs write access there.
''' </summary>
Module modUnexpectedExceptionHandler

    'Unexpected Exception Handling Data
    Public g_ExceptionLogFileName As String _
                = AppDomain.CurrentDomain.BaseDirectory & "CBuilder.log"

    ''' <summary>
    ''' The log entry is appended first, then a modal box is shown. A log file that cannot be
    ''' written is skipped, and the box still appears.
    ''' </summary>
    Friend Sub HandleException(strModule As String, e As System.Exception)
        Try
            Dim strTitle As String
            Dim strMessage As String

            'Build the message and the title.
            strMessage = "Timestamp: " & Now() & vbCrLf & _
                       "Exception: " & e.Message & vbCrLf & _
                       "Module: " & strModule & vbCrLf & _
                       "Method: " & e.TargetSite.Name & vbCrLf

            ' The revision is padded to four digits after a dot. For example, version 1.2
            ' revision 34 gives "Version 1.2.0034".
            Dim Vr As Version = Assembly.GetExecutingAssembly().GetName().Version
            'The title will be the version of the assembly.
            strTitle = "Unexpected Exception. Version " & Vr.Major & "." & Vr.Minor & "." & Format(Vr.Revision, "0000")
            Vr = Nothing

            'Write the log file.
         ' Only the log file gets the stack trace; the message box shows the shorter text.
         Dim logMessage As String = strMessage & "Stack: " & e.StackTrace & vbCrLf
            Try
                Using sw As New StreamWriter(g_ExceptionLogFileName, True)
                    sw.WriteLine(logMessage)
                    sw.Flush()
                    sw.Close()
                End Using
            Catch exLog As IOException
            Catch exLog As UnauthorizedAccessException
            End Try

            'Show the user the message.
            MessageBox.Show(strMessage, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
        End Try
    End Sub '/HandleException

End Module
