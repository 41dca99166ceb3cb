' Lists the unread messages sent to the game's selected player and shows the chosen one's sender,
' title and body in a text box. It also lets the user compose a new message or delete the selected
' one. ShowMessages stores the game object that the display, compose and delete handlers all read,
' so it has to run before those handlers are used. Deleting removes the entry from the game's
' message table and then rebuilds the list by calling ShowMessages again.
Option Explicit On 

Imports cmplib01

Public Class ctlMessageCenter
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Set only by ShowMessages and used afterwards by every handler that reaches game data.
    ''' </summary>
    Private ptrCurrentGame As cmplib01.CampaignerGameData

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub lstMessages_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.Resize
        ' Keeps the message text box the same height as the list whenever the list resizes.
        txtMessageText.Height = lstMessages.Height
    End Sub
    Public Sub ClearData()
        ' Both buttons stay disabled after a clear until ShowMessages enables them again.
        btnCompose.Enabled = False
        btnDeleteSelected.Enabled = False
        lstMessages.Items.Clear()
        txtMessageText.Text = ""
    End Sub

    Public Sub ShowMessages(ByRef currentGame As cmplib01.CampaignerGameData)
        'This procedure will load the Messages panel with messages
        ptrCurrentGame = currentGame
        Dim mess As cmplib01.Messagem
        Dim messageKey As String
        ClearData()
        btnCompose.Enabled = True
        btnDeleteSelected.Enabled = True

        ' A message is listed only when its receiver is the selected player and Viewed is False.
        ' The list order follows the hashtable's key enumeration.
        For Each messageKey In ptrCurrentGame.Messages_g.HT.Keys
            mess = CType(ptrCurrentGame.Messages_g.Item(messageKey), cmplib01.Messagem)
            If mess.ReceivingPlayerID = ptrCurrentGame.selectedPlayer.PlayerID Then
                'SELECTED PLAYER RECEIVED THIS MESSAGE TO ME
                If Not mess.Viewed Then
                    lstMessages.Items.Add(mess)
                End If

            End If
        Next
    End Sub
    Private Sub DisplayMessagem(ByVal mess As cmplib01.Messagem)
        'Displays message selected in list
        Dim abstring As String
        Dim sendPlayer As cmplib01.Player
        ' The player key is "PLAY" followed by the sender ID, so sender 3 is looked up as "PLAY3".
        sendPlayer = CType(ptrCurrentGame.Players(("PLAY" & mess.SendingPlayerID)), cmplib01.Player)
        abstring = "Sent by: " & sendPlayer.PlayerName & " on turn " & mess.TurnActive & vbNewLine
        txtMessageText.Text = abstring & mess.Message
    End Sub

    Private Sub btnCompose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompose.Click
        Dim frmComposeMessage As New frmComposeMessage(ptrCurrentGame)
        frmComposeMessage.ShowDialog()
        frmComposeMessage.Dispose()

    End Sub

    Private Sub lstMessages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.SelectedIndexChanged
        ShowSelectedMessage()
    End Sub
    Private Sub ShowSelectedMessage()
        If lstMessages.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Try
            Dim mess As cmplib01.Messagem
            Dim messageStr As String
            Dim playerKey As String
            Dim playerName As String
            Dim sendPlayer As cmplib01.Player
            mess = CType(lstMessages.SelectedItem, cmplib01.Messagem)
            Try
                ' If the sender lookup throws ArgumentOutOfRangeException, the sender name becomes
                ' "inactive player" and the message is still shown.
                playerKey = ptrCurrentGame.ReturnPlayerKeyWithID(mess.SendingPlayerID)
                sendPlayer = CType(ptrCurrentGame.Players(playerKey), cmplib01.Player)
                playerName = sendPlayer.PlayerName
            Catch exp As ArgumentOutOfRangeException
                playerName = "inactive player"
            Catch exc As Exception
                HandleException("modCampaignerCommon", exc)
            Finally
                ' The Finally block runs after either Catch, so the text box is filled even when
                ' the sender lookup fails.
                messageStr = "Message Received from " & playerName & vbNewLine
                messageStr &= mess.Title.ToUpper & vbNewLine
                messageStr &= mess.Message
                txtMessageText.Text = messageStr
            End Try
        Catch exc As Exception
            HandleException("modCampaignerCommon", exc)
        End Try

    End Sub

    Private Sub DeleteSelectedMessage()
        If lstMessages.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Try
            ' The key is "MESS" followed by the item's messageid, read late-bound from the
            ' selected object, so ID 7 removes "MESS7". Reloading afterwards clears both the list
            ' and the text box.
            ptrCurrentGame.Messages_g.HT.Remove("MESS" & lstMessages.SelectedItem.messageid)
            ShowMessages(ptrCurrentGame)
        Catch exc As Exception
            HandleException("modCampaignerCommon", exc)
        End Try

    End Sub

    Private Sub btnDeleteSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.Click
        DeleteSelectedMessage()
    End Sub
End Class
