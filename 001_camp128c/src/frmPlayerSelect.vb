' Dialog that lists a game's players and lets the user pick one. The constructor that takes a game
' fills the list from the game's Players collection. Choosing an item enables OK, and OK records
' the selection and clears the cancelled flag before closing. Callers read Cancelled and
' SelectedPlayer after the dialog closes. Cancelled starts True, so closing any way other than OK
' reports a cancel.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms


Public Class frmPlayerSelect

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private ptrCurrentGame As cmplib01.CampaignerGameData
    Private m_Cancelled As Boolean = True

#Region "Player Select Constructor and Code"
    Public Sub New(ByRef game As cmplib01.CampaignerGameData)
        Me.New()
        ptrCurrentGame = game
        ' Runs after Me.New() so the designer has already created lstSelectPlayer before items are
        ' added to it.
        Me.ListPlayers()
    End Sub

    Private Sub ListPlayers()
        Dim obj As cmplib01.Player
        Dim ckey As String
        For Each ckey In ptrCurrentGame.Players.Keys
            obj = ptrCurrentGame.Players.Item(ckey)
            ' Adds the Player object itself, so SelectedItem later returns a Player; the list
            ' shows each object's ToString text.
            Me.lstSelectPlayer.Items.Add(obj)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Closing a modal form keeps it alive, so Cancelled and SelectedPlayer can still be read after the
    ''' dialog closes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_Cancelled = True
        Me.Close()
    End Sub

    Private m_SelectedPlayer As cmplib01.Player

    Public ReadOnly Property SelectedPlayer() As cmplib01.Player
        Get
            Return m_SelectedPlayer
        End Get
    End Property

    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    Private bPlayerSelected As Boolean

    Private Sub lstSelectPlayer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelectPlayer.SelectedIndexChanged
        Try
            ' The implicit conversion from Object to Player can throw; the Catch then disables OK
            ' so that item can't be confirmed.
            m_SelectedPlayer = Me.lstSelectPlayer.SelectedItem
            bPlayerSelected = True
            btnOK.Enabled = True
        Catch
            bPlayerSelected = False
            btnOK.Enabled = False
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_Cancelled = False
        ' Reads the selection again so the result matches what is highlighted when OK is pressed.
        m_SelectedPlayer = Me.lstSelectPlayer.SelectedItem
        Me.Close()
    End Sub

End Class
