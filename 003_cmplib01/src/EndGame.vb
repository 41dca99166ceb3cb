' Holds four independent flags about how a game stopped: ignore, ended, turns ran out and victory
' win. All start False, and none of the setters changes another flag, so setting GameEnded does
' not set either reason flag; callers keep them consistent.
Option Strict On
Option Explicit On
<Serializable()> Public Class EndGame

   'has the game come to a natural or non-natural end?
   Dim _ignore As Boolean
   Public Property Ignore() As Boolean
      Get
         Return _ignore
      End Get
      Set(ByVal Value As Boolean)
         _ignore = Value
      End Set
   End Property


   Dim _gameended As Boolean
  Public Property GameEnded() As Boolean
     Get
        Return _gameended
     End Get
     Set(ByVal Value As Boolean)
        _gameended = Value
     End Set
  End Property

  Dim _turnRunout As Boolean
  Public Property turnRunOut() As Boolean
     Get
        Return _turnRunout
     End Get
     Set(ByVal Value As Boolean)
        _turnRunout = Value
     End Set
  End Property

  Dim _victoryWin As Boolean
  Public Property VictoryWin() As Boolean
     Get
        Return _victoryWin
     End Get
     Set(ByVal Value As Boolean)
        _victoryWin = Value
     End Set
  End Property

End Class
