''' <summary>
''' Shows a number as a row of fifteen panels filled from the left, where the total is startValue
''' plus dotValue times the number of filled panels. The Dots array is the shared state: panel
''' clicks (through DotSelect) and the TotalValue setter write it. DotCount reads its leading run of
''' True entries, and ColorizeDots recolours the panels from that count. A click recolours the
''' panels and then raises TotalValueChanged with the new total, while setting TotalValue in code
''' recolours but raises no event.
''' </summary>
Public Class ctlDotsValue
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dots(0) = True
        ' Dots(0) was just set, so one panel shows filled and the default total reads 6 (5 + 1 ×
        ' 1).
        ColorizeDots()

    End Sub

    ''' <summary>
    ''' This holds fifteen entries (0 to 14), one for each of the fifteen panels.
    ''' </summary>
    Private Dots(14) As Boolean
    ''' <summary>
    ''' Total shown when no dot is filled.
    ''' </summary>
    Private m_startValue As Integer = 5
    ''' <summary>
    ''' Amount each filled dot adds to the total.
    ''' </summary>
    Private m_dotValue As Integer = 1

    Private c_ACTIVECOLOR As Color = Color.CornflowerBlue
    Private c_INACTIVECOLOR As Color = Color.LightSlateGray

    Private Sub ColorizeDots()
        Dim x As Integer
        ' When no dot is filled this is -1, so every panel goes inactive.
        Dim lastFilledDot As Integer = DotCount() - 1
        For x = 0 To Dots.GetUpperBound(0)
            If x <= lastFilledDot Then
                ColorDamnedDot(x, c_ACTIVECOLOR)
            Else
                ColorDamnedDot(x, c_INACTIVECOLOR)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps an index from 0 to 14 onto its panel; any other index matches no case and changes
    ''' nothing.
    ''' </summary>
    Private Sub ColorDamnedDot(ByVal index As Integer, ByVal col As System.Drawing.Color)
        Select Case index
            Case 0 : pnlOne.BackColor = col
            Case 1 : pnlTwo.BackColor = col
            Case 2 : pnlThree.BackColor = col
            Case 3 : pnlFour.BackColor = col
            Case 4 : pnlFive.BackColor = col
            Case 5 : pnlSix.BackColor = col
            Case 6 : pnlSeven.BackColor = col
            Case 7 : pnlEight.BackColor = col
            Case 8 : pnlNine.BackColor = col
            Case 9 : pnlTen.BackColor = col
            Case 10 : pnlEleven.BackColor = col
            Case 11 : pnlTwelve.BackColor = col
            Case 12 : pnlThirteen.BackColor = col
            Case 13 : pnlFourteen.BackColor = col
            Case 14 : pnlFifteen.BackColor = col

        End Select
    End Sub
    ''' <summary>
    ''' Counts from index 0 and stops at the first False, so True, False, True counts as 1; the
    ''' writers here always fill a prefix, so this equals the number of filled dots.
    ''' </summary>
    Private Function DotCount() As Integer
        Dim x As Integer
        Dim y As Integer
        For x = 0 To Dots.GetUpperBound(0)
            If Dots(x) = False Then Exit For
            y += 1
        Next
        Return y
    End Function

    Public Delegate Sub TotalValueChangedEventHandler(ByVal NewValue As Integer)
    ''' <summary>
    ''' Raised only from DotSelect, that is after a panel click, never when TotalValue is set in
    ''' code.
    ''' </summary>
    Public Event TotalValueChanged As TotalValueChangedEventHandler

    Public Property TotalValue() As Integer
        Get
            Dim x As Integer
            x = DotCount()
            ' For example, 3 filled dots with startValue 5 and dotValue 1 give 3 × 1 + 5 = 8.
            Return (((x) * m_dotValue) + m_startValue)
        End Get
        Set(ByVal Value As Integer)
            ' If dotValue is 0 the division yields an infinite or undefined Double and CInt
            ' throws; the empty Catch leaves Dots unchanged before recolouring.
            Try
                Dim q As Integer
                Dim y As Integer
                q = Value - m_startValue
                ' / divides as Double and CInt rounds half to even, so with startValue 5 and
                ' dotValue 2 a value of 10 gives 2.5, rounded to 2 dots, and TotalValue then reads
                ' 9. Values at or below startValue clear every dot, and large values fill all
                ' fifteen.
                y = CInt(q / m_dotValue)
                Dim x As Integer
                For x = 0 To Dots.GetUpperBound(0)
                    If y - 1 >= x Then Dots(x) = True Else Dots(x) = False
                Next
            Catch
            End Try
            ColorizeDots()
        End Set
    End Property

    ''' <summary>
    ''' Changing startValue or dotValue moves no dot, recolours nothing and raises no event; only
    ''' later reads and sets of TotalValue change.
    ''' </summary>
    Public Property startValue() As Integer
        Get
            Return m_startValue
        End Get
        Set(ByVal Value As Integer)
            m_startValue = Value
        End Set
    End Property

    Public Property dotValue() As Integer
        Get
            Return m_dotValue
        End Get
        Set(ByVal Value As Integer)
            m_dotValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Dot is the one-based position of the clicked panel. Deselect clears from index Dot - 1 to
    ''' the end; otherwise indexes 0 through Dot - 1 are filled, so the filled run stays a prefix.
    ''' For example, with five dots filled (total 10 at defaults), clicking the filled third panel
    ''' calls DotSelect(3, True), which leaves two dots and raises 7.
    ''' </summary>
    Private Sub DotSelect(ByVal Dot As Integer, ByVal Deselect As Boolean)
        Dim i As Integer
        Dim NEWVAL As Integer
        If Deselect = True Then
            For i = Dot - 1 To Dots.GetUpperBound(0)
                Dots(i) = False
            Next
        Else
            For i = 0 To Dot - 1
                Dots(i) = True
            Next
        End If
        ColorizeDots()
        ' Read after the array changes, so the event carries the total now shown.
        NEWVAL = TotalValue
        'Raise the event
        RaiseEvent TotalValueChanged(NEWVAL)
    End Sub

    ''' <summary>
    ''' The first panel has no click action; index 0 changes only through the TotalValue setter or
    ''' when a click on a later empty panel fills from index 0.
    ''' </summary>
    Private Sub pnlOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlOne.Click
    End Sub

    Private Sub pnlTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTwo.Click
        Dim i As Integer = 1
        ' A filled panel clears itself and every panel after it, and an empty one fills every
        ' panel up to itself.
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlThree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlThree.Click
        Dim i As Integer = 2
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlFour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlFour.Click
        Dim i As Integer = 3
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlFive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlFive.Click
        Dim i As Integer = 4
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlSix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlSix.Click
        Dim i As Integer = 5
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlSeven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlSeven.Click
        Dim i As Integer = 6
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlEight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlEight.Click
        Dim i As Integer = 7
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlNine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlNine.Click
        Dim i As Integer = 8
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlTen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTen.Click
        Dim i As Integer = 9
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlEleven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlEleven.Click
        Dim i As Integer = 10
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlTwelve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTwelve.Click
        Dim i As Integer = 11
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlThirteen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlThirteen.Click
        Dim i As Integer = 12
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlFourteen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlFourteen.Click
        Dim i As Integer = 13
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    Private Sub pnlFifteen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlFifteen.Click
        Dim i As Integer = 14
        If Dots(i) = True Then DotSelect(i + 1, True) Else DotSelect(i + 1, False)
    End Sub

    ''' <summary>
    ''' Only calls the base painting; panel colours come from BackColor, not from drawing here.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

End Class
