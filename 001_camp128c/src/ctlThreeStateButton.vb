Option Strict On
Option Explicit On

Public Class ctlThreeStateButton

#Region "Properties and Variables"
    ''' <summary>
    ''' Values count down from 0, so a click moves to the next state by subtracting 1.
    ''' </summary>
    Public Enum ThreeStateButtonState As Integer
        StateOne = 0
        StateTwo = -1
        StateThree = -2
    End Enum

    Private m_CurrentState As ThreeStateButtonState = ThreeStateButtonState.StateOne
    Private m_StateCount As Integer = 2

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "State Setting/Changing Functions and Events"

    'Event raised so form knows the currect state
    Public Event ButtonStateChanged(ByVal newState As ThreeStateButtonState)

    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnButton.Click

        'increment the state
        m_CurrentState = CType(CType(m_CurrentState, Integer) - 1, ThreeStateButtonState)

        'roll state back to 0 
        If CType(m_CurrentState, Integer) < -2 Then
            ' Stepping past StateThree, to -3, wraps back to StateOne.
            m_CurrentState = ThreeStateButtonState.StateOne
        End If
        ' With two states, StateTwo is skipped, so clicks alternate between StateOne (0) and
        ' StateThree (-2).
        If m_StateCount = 2 AndAlso m_CurrentState = ThreeStateButtonState.StateTwo Then
            m_CurrentState = ThreeStateButtonState.StateThree
        End If
        ' Recolour before raising, so handlers see the new colour.
        SetColorForState()
        RaiseEvent ButtonStateChanged(m_CurrentState)

    End Sub

    'Sets the color of the button for the current state
    Private Sub SetColorForState()
        ' Colours come from the three panels, placed below the 56x34 control area; any other value
        ' leaves the colour unchanged.
        Select Case m_CurrentState
            Case ThreeStateButtonState.StateOne
                btnButton.BackColor = pnlStateOneColor.BackColor
            Case ThreeStateButtonState.StateTwo
                btnButton.BackColor = pnlStateTwoColor.BackColor
            Case ThreeStateButtonState.StateThree
                btnButton.BackColor = pnlStateThreeColor.BackColor
        End Select
    End Sub

#End Region

#Region "Public Interface"

    'Gets and sets the text of the button
    Public Property ButtonText() As String
        Get
            Return btnButton.Text
        End Get
        Set(ByVal value As String)
            btnButton.Text = value
        End Set
    End Property

    'Gets and sets the number of states (defaults to 2)
    Public Property StateCount() As Integer
        Get
            Return (m_StateCount)
        End Get
        Set(ByVal Value As Integer)
            ' Zero and counts above 3 are ignored, keeping the current count.
            If Value = 0 OrElse Value > 3 Then
                Return
            End If
            m_StateCount = Value
        End Set
    End Property

    'Gets and sets the current state of the button
    Public Property CurrentState() As ThreeStateButtonState
        Get
            Return (m_CurrentState)
        End Get
        Set(ByVal newState As ThreeStateButtonState)
            ' This recolours the button but does not raise ButtonStateChanged.
            m_CurrentState = newState
            SetColorForState()
        End Set
    End Property

#End Region

End Class
