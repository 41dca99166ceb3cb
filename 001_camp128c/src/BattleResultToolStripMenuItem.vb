''' <summary>
''' A ToolStripMenuItem that carries one cmplib01.BattleResult_cgd value, starting at 0, which
''' BattleResult stores and returns unchanged.
''' </summary>
Public Class BattleResultToolStripMenuItem
    Inherits ToolStripMenuItem

    Private _battresult As cmplib01.BattleResult_cgd = 0

    Public Property BattleResult As cmplib01.BattleResult_cgd
        Get
            Return _battresult
        End Get
        Set(ByVal value As cmplib01.BattleResult_cgd)
            _battresult = value
        End Set
    End Property

End Class
