''' <summary>
''' Modules that camp128c and Campaigner import; none of their files uses a member unqualified.
''' </summary>
Public Module cmpConst
End Module

Public Module cmpBattleAgainstTerrain
End Module

Public Module modDeclares
End Module
