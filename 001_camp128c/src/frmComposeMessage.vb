' Composes a message from the current player to one other player and stores it in the game's
' message collection, to take effect next turn. The game-data constructor fills the list with
' every player except the sender. Choosing a recipient enables the title, text and OK controls. OK
' builds the message and adds it under a key made from its ID, retrying after a duplicate key.
Option Strict On
Option Explicit On

Public Class frmComposeMessage
    Private Const c_Module As String = "frmComposeMessage"
    Private ptrCurrentGame As cmplib01.CampaignerGameData

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByRef gameData As cmplib01.CampaignerGameData)
        ' MyClass.New runs the designer initialisation first, so lstPlayers exists before
        ' PopulatePlayers fills it.
        MyClass.New()
        ptrCurrentGame = gameData
        PopulatePlayers()
    End Sub
    Private Sub PopulatePlayers()
        Dim ply As cmplib01.Player
        Dim key As String

        For Each key In ptrCurrentGame.Players.Keys
            ply = DirectCast(ptrCurrentGame.Players(key), cmplib01.Player)
            ' This is a reference comparison that leaves the sender out, so they cannot address a
            ' message to themselves.
            If ply Is ptrCurrentGame.selectedPlayer Then
                'do not add
            Else
                Me.lstPlayers.Items.Add(ply)
            End If
        Next
    End Sub
    Private Sub lstPlayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPlayers.SelectedIndexChanged
        If lstPlayers.SelectedItem Is Nothing Then
            'exit and do nothing
        Else
            ' Once enabled, these stay enabled, even if the selection is later cleared.
            Me.txtTitle.Enabled = True
            Me.txtMessageText.Enabled = True
            Me.btnOK.Enabled = True
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim mess As New cmplib01.Messagem
        Dim recPly As cmplib01.Player

        recPly = CType(lstPlayers.SelectedItem, cmplib01.Player)
        mess.Message = txtMessageText.Text
        mess.Title = txtTitle.Text
        ' For example, on turn 4 the message gets TurnActive 5; CShort raises OverflowException if
        ' the sum does not fit in a Short.
        mess.TurnActive = CShort(Me.ptrCurrentGame.Turn + 1)
        mess.Viewed = False
        mess.SendingPlayerID = ptrCurrentGame.selectedPlayer.PlayerID
        mess.ReceivingPlayerID = recPly.PlayerID
        AddNewMessagem(mess)
        Me.Close()
    End Sub
    Private Sub AddNewMessagem(ByVal mess As cmplib01.Messagem)
        Dim OK As Boolean
        Try
            ' The key is "MESS" plus MessageID. Each ArgumentException from Add calls BoostMCID
            ' and retries, until an Add succeeds.
            While OK = False
                Try
                    Me.ptrCurrentGame.Messages_g.Add(mess, "MESS" & mess.MessageID)
                    OK = True
                Catch ex As ArgumentException
                    mess.BoostMCID()
                Catch ex As Exception
                    ' Any other exception leaves the loop and goes to the outer handler.
                    Throw ex
                End Try
            End While
        Catch ex As Exception
            ' The failure is reported under this form's module name, and btnOK_Click still closes
            ' the form afterwards.
            modUnexpectedExceptionHandler.HandleException(c_Module, ex)
        End Try
    End Sub


End Class
