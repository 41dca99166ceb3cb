''' <summary>
''' A user control with a main button that opens and closes a drop list. It does this by changing
''' the control's height, not by hiding the list. The collapsed height is a base of 23, and the
''' expanded height adds the total height of the list box's items. m_Expanded holds the current
''' state and flips after each click. Text and Enabled pass through to the main button, and setting
''' Enabled also recolors it.
''' </summary>
Public Class ctlDropDownButtons
    Inherits System.Windows.Forms.UserControl

    Const c_COLLAPSEDBASESIZE As Integer = 23

    'Parameters
    Private m_Expanded As Boolean = False
    Private m_Text As String = "DropDownButtons1"

    'Colors
    Private c_DISABLEDBUTTONBACKCOLOR As Color = Color.DarkGray
    Private c_DISABLEDBUTTONFONTCOLOR As Color = Color.DimGray

    Private c_ENABLEDBUTTONBACKCOLOR As Color = Color.LightSkyBlue
    Private c_ENABLEDBUTTONFONTCOLOR As Color = Color.Black

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Expand()
        Dim thisSize As Int16
        ' thisSize is an Int16, so a product above 32767 raises an OverflowException on
        ' conversion. For example, an item height of 13 with 4 items gives 52, so the expanded
        ' height is 75.
        thisSize = lstDropList.ItemHeight * lstDropList.Items.Count
        ' An empty list gives 0, which is raised to 10, so the expanded control is still 33 high.
        If thisSize < 10 Then
            thisSize = 10
        End If
        Me.Height = c_COLLAPSEDBASESIZE + thisSize
    End Sub

    Private Sub Collapse()
        Me.Height = c_COLLAPSEDBASESIZE
    End Sub

    Public ReadOnly Property List() As System.Windows.Forms.ListBox
        Get
            List = lstDropList
        End Get
    End Property

    Private Sub btnMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMain.Click
        ' The branch reads the state before it is flipped. m_Expanded starts False, so the first
        ' click expands the control.
        If m_Expanded Then Collapse() Else Expand()
        m_Expanded = Not m_Expanded
    End Sub

    Public Overrides Property Text() As String
        Get
            Text = btnMain.Text
        End Get
        Set(ByVal Value As String)
            btnMain.Text = Value
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Return btnMain.Enabled
        End Get
        Set(ByVal Value As Boolean)
            btnMain.Enabled = Value
            ' The colors are picked from the value read back from the button, so the back color
            ' and font color always change as a pair.
            If btnMain.Enabled Then
                btnMain.BackColor = c_ENABLEDBUTTONBACKCOLOR
                btnMain.ForeColor = c_ENABLEDBUTTONFONTCOLOR
            Else
                btnMain.BackColor = c_DISABLEDBUTTONBACKCOLOR
                btnMain.ForeColor = c_DISABLEDBUTTONFONTCOLOR
            End If

        End Set
    End Property

End Class
