Option Strict On
Option Explicit On
Imports System.Reflection
Imports System.Drawing.Imaging
Imports System.IO

Module modUnexpectedExceptionHandler
  Public g_ExceptionLogFileName As String = System.AppDomain.CurrentDomain.BaseDirectory & "CBuilder.log"
  ''' <summary>
  ''' Appends the message, module, method and stack trace to a log file beside the executable, then
  ''' shows the same text without the stack. A log file that cannot be written is skipped, and the
  ''' message still appears.
  ''' </summary>
  Friend Sub HandleException(ByVal strModule As String, ByVal e As Exception)
    Try
      Dim ExceptionString As String
      Dim Version As System.Version
      Dim VersionInfo As String
      Dim Title As String
      Dim w As StreamWriter
      Dim EText As String

      'make the display string
      ExceptionString = "Timestamp: " & Now & ControlChars.CrLf & _
          "Exception: " & e.Message & ControlChars.CrLf & _
          "Module: " & strModule & ControlChars.CrLf & _
          "Method: " & e.TargetSite.Name & ControlChars.CrLf
      Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
      ' The revision is padded to four digits. For example, 1.2 with revision 7 shows 1.2.0007.
      VersionInfo = "Unexpected Exception. Version " & Version.Major & "." & Version.Minor & "." & Format(Version.Revision, "0000")
      Version = Nothing
      Title = VersionInfo
      EText = ExceptionString & "Stack: " & e.StackTrace & ControlChars.CrLf
      'log the exception
      Try
        w = New StreamWriter(g_ExceptionLogFileName, True)
        Using w
          w.WriteLine(EText)
          w.Flush()
          w.Close()
        End Using
      Catch exLog As IOException
      Catch exLog As UnauthorizedAccessException
      End Try

      'display message
      MessageBox.Show(ExceptionString, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Finally

    End Try

  End Sub
  ''' <summary>
  ''' Appends one line to Turn.dbg. Any failure is ignored.
  ''' </summary>
  Public Sub WriteToDebugFile(ByVal text As String)
    Try
      Dim fName As String = AppDomain.CurrentDomain.BaseDirectory & "Turn.dbg"
      Dim sw As New StreamWriter(fName, True)
      sw.WriteLine(text)
      sw.Flush()
      sw.Close()
    Catch ex As Exception

    End Try
  End Sub
End Module
