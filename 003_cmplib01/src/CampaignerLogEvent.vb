' Holds one log entry as text fields plus an authority level, all set by its single constructor;
' as a serializable structure it is copied by value when assigned.
Option Strict On
Option Explicit On
<Serializable()> Public Structure CampaignerLogEvent
   Public logMessage As String
   Public logSource As String
   Public timeStamp As String
   Public ExtendedProperties As String
   Public AuthorityLevel As EventAuthorityLevel

   Public Sub New(ByVal logmess As String, ByVal source As String, ByVal time As String, ByVal properties As String, ByVal authLevel As EventAuthorityLevel)
      logMessage = logmess
      logSource = source
      timeStamp = time
      ExtendedProperties = properties

      AuthorityLevel = authLevel
   End Sub

End Structure
