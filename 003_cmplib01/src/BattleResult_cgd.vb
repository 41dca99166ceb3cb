''' <summary>
''' Serializable battle outcomes numbered from zero, so NotFinished 0 is the default value.
''' </summary>
<Serializable()> _
Public Enum BattleResult_cgd
    NotFinished
    AttackerVictory
    DefenderVictory
    AttackerMarginalVictory
    DefenderMarginalVictory
    Draw
End Enum
