' Shared campaign-runner helpers: point-value figures gathered over the game's chits, distances
' between points, GDI drawing of zone-of-control rings and markers, a routine that splits the
' direction from a source to a destination into X and Y strengths, and chit actions that show a
' modal form, apply its result and dispose it. Battlegroup figures are read by casting chits whose
' UnitType is Battlegroup to BattlegroupChit. Several routines report exceptions through
' HandleException, labelled with c_Module.
Option Strict On
Option Explicit On
Imports System.Math
Imports cmplib01
Module modCampaignRunnerCommon

  Public Enum cmXorY
    cmX
    cmY
  End Enum
  'add these for readability
  Public c_DISABLEDBUTTONBACKCOLOR As Color = System.Drawing.Color.DarkGray
  Public c_DISABLEDBUTTONFONTCOLOR As Color = System.Drawing.Color.DimGray
  Public c_ENABLEDBUTTONBACKCOLOR As Color = System.Drawing.Color.LightSkyBlue
  Public c_ENABLEDBUTTONFONTCOLOR As Color = System.Drawing.Color.Black
  Public c_TOGGLEBUTTONINACTIVECOLOR As Color = System.Drawing.Color.DarkSalmon
  Public c_TOGGLEBUTTONACTIVECOLOR As Color = System.Drawing.Color.DarkSeaGreen

  Public Const c_Demo As Boolean = True
  Public Const c_GameSystemVersion As String = "0.2.3"
  Public Const c_IconHalfWidth As Integer = 16
  Public Const c_IconHalfHeight As Integer = 16
  ''' <summary>
  ''' Label handed to HandleException by this module's routines.
  ''' </summary>
  Public Const c_Module As String = "modCampaignerCommon"
  Const pi As Double = 3.14159265358979

  ''' <summary>
  ''' Averages deployedpointvalue over battlegroup chits with floating division and then CInt
  ''' rounding: 250 over 4 gives 62.5, rounded to the even 62. No battlegroups or a zero total leave
  ''' the default 0, as does a reported exception.
  ''' </summary>
  Function CalculateAverageMaxPV(ByVal GCClass As GroundChitClass_cgd, ByVal game As CampaignerGameData) As Integer
    Dim ThisChit As ChitMember
    Dim bgCount As Int16
    Dim totPV As Integer
    Try
      For Each ThisChit In game.Chits
        If ThisChit.UnitType = GroundChitClass_cgd.Battlegroup Then
          bgCount += 1S
          totPV = CInt(totPV + DirectCast(ThisChit, BattlegroupChit).deployedpointvalue)
        End If
      Next
      If bgCount <> 0 AndAlso totPV <> 0 Then
        CalculateAverageMaxPV = CInt(totPV / bgCount)
      End If
    Catch ex As Exception
      HandleException(c_Module, ex)
    End Try
  End Function
  ''' <summary>
  ''' The return variable doubles as the running maximum, starting from 0: values 120, 300 and 200
  ''' give 300. Without a positive value, or on any exception, the result is 0.
  ''' </summary>
  Function CalculateMaxDeployedPV(ByVal GCClass As GroundChitClass_cgd, ByRef game As CampaignerGameData) As Integer
    Try
      Dim ThisChit As ChitMember
      For Each ThisChit In game.Chits
        If ThisChit.UnitType = GroundChitClass_cgd.Battlegroup Then
          If CalculateMaxDeployedPV < DirectCast(ThisChit, BattlegroupChit).deployedpointvalue Then
            CalculateMaxDeployedPV = CInt(DirectCast(ThisChit, BattlegroupChit).deployedpointvalue)
          End If
        End If
      Next
    Catch ex As Exception
      CalculateMaxDeployedPV = 0
    End Try
  End Function
  ''' <summary>
  ''' For each faction key, sums CurrentPV over that faction's battlegroups that are not Dead,
  ''' stores the sum in FactionDeployedPoints and resets the accumulator. CLng rounds after each
  ''' addition, so fractions do not build up. A sum outside the Short range makes CShort throw; the
  ''' exception is reported, and factions not yet reached stay unchanged.
  ''' </summary>
  Private Sub CalculateCurrentDeployedPV(ByRef game As CampaignerGameData)
    Try
      Dim currentPV As Long 'this is the accumulating variable for the facton deployed pv
      Dim f As Faction
      Dim s As String
      Dim chit As ChitMember
      For Each s In game.Faction_g.HT.Keys
        f = game.Faction_g.Item(s)
        For Each chit In game.Chits
          If chit.OwningFaction.Equals(f) Then
            If chit.UnitType = GroundChitClass_cgd.Battlegroup AndAlso chit.Status <> GroundUnitStatus_cgd.Dead Then
              currentPV = CLng(currentPV + DirectCast(chit, BattlegroupChit).CurrentPV)
            End If
          End If
        Next
        f.FactionDeployedPoints = CShort(currentPV)
        currentPV = 0
      Next
    Catch ex As Exception
      HandleException(c_Module, ex)
    End Try
  End Sub
  ''' <summary>
  ''' Euclidean distance truncated by Int: (0,0) to (3,4) gives 5, and (0,0) to (1,1) gives 1.414,
  ''' returned as 1. Arguments come in the order X1, X2, Y1, Y2.
  ''' </summary>
  Function XYDistance(ByVal X1 As Integer, ByVal X2 As Integer, ByVal Y1 As Integer, ByVal Y2 As Integer) As Integer
    'calculates distance between two points ...
    XYDistance = CInt(Int(Math.Abs((Math.Sqrt((CInt((X1 - X2) * (X1 - X2)) + CInt((Y1 - Y2) * (Y1 - Y2))))))))

  End Function

  Function XYDistance(ByVal pnt1 As System.Drawing.Point, ByVal pnt2 As System.Drawing.Point) As Integer
    XYDistance = XYDistance(pnt1.X, pnt2.X, pnt1.Y, pnt2.Y)
  End Function
  ''' <summary>
  ''' Untruncated form: (0,0) to (1,1) returns about 1.4142.
  ''' </summary>
  Function XYDistanceSingle(ByVal pnt1 As System.Drawing.Point, ByVal pnt2 As System.Drawing.Point) As Single
    XYDistanceSingle = CSng(Math.Abs(Math.Sqrt(CInt((pnt1.X - pnt2.X) * (pnt1.X - pnt2.X)) + CInt((pnt1.Y - pnt2.Y) * (pnt1.Y - pnt2.Y)))))
  End Function
  Sub DisableButton(ByRef btn As System.Windows.Forms.Button)
    btn.BackColor = c_DISABLEDBUTTONBACKCOLOR
    btn.ForeColor = c_DISABLEDBUTTONFONTCOLOR
    btn.Enabled = False
  End Sub
  Sub EnableButton(ByRef btn As Button)
    btn.BackColor = c_ENABLEDBUTTONBACKCOLOR
    btn.ForeColor = c_ENABLEDBUTTONFONTCOLOR
    btn.Enabled = True
  End Sub
  ''' <summary>
  ''' Draws a disc centred on pnt whose ellipse width and height both equal radius. Radius 0 and the
  ''' graveyard, dead and carrying states draw nothing; OK and NBC draw green at full size; other
  ''' states draw yellow at half size. The enemy flag only swaps the colour to red, after those
  ''' checks. Outlines are opaque, and fills use alpha 100.
  ''' </summary>
  Sub DrawZOC(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, Optional ByVal enemy As Boolean = False, Optional ByVal status As GroundUnitStatus_cgd = GroundUnitStatus_cgd.OK)
    Try
      If radius = 0 Then Exit Sub
      Dim RGB(2) As Byte
      'set the color of the circle
      Select Case status
        Case GroundUnitStatus_cgd.BlueGraveyard, GroundUnitStatus_cgd.OrangeGraveyard, GroundUnitStatus_cgd.Dead, _
              GroundUnitStatus_cgd.CarryingEnemy, GroundUnitStatus_cgd.ConventionalCarryingConventional, GroundUnitStatus_cgd.ConventionalCarryingGround
          'no input
          Exit Sub
        Case GroundUnitStatus_cgd.OK, GroundUnitStatus_cgd.NBC
          RGB(0) = 75
          RGB(1) = 255
          RGB(2) = 75
        Case Else
          radius = CShort((radius / 2))
          RGB(0) = 255
          RGB(1) = 255
          RGB(2) = 0
      End Select
      ' Offset by half the size to centre the ellipse: pnt (100,100) with radius 40 gives a box
      ' starting at (80,80). pnt is ByVal, so the caller's point is unchanged.
      pnt.X = CInt(pnt.X - radius / 2)
      pnt.Y = CInt(pnt.Y - radius / 2)
      If enemy Then
        Using zocPen As New Pen(Color.FromArgb(255, 255, 75, 75)), zocBrush As New SolidBrush(Color.FromArgb(100, 255, 75, 75))
          gr.DrawEllipse(zocPen, pnt.X, pnt.Y, radius, radius)
          gr.FillEllipse(zocBrush, pnt.X, pnt.Y, radius, radius)
        End Using
      Else
        Using zocPen As New Pen(Color.FromArgb(255, CInt(RGB(0)), CInt(RGB(1)), CInt(RGB(2)))), zocBrush As New SolidBrush(Color.FromArgb(100, CInt(RGB(0)), CInt(RGB(1)), CInt(RGB(2))))
          gr.DrawEllipse(zocPen, pnt.X, pnt.Y, radius, radius)
          gr.FillEllipse(zocBrush, pnt.X, pnt.Y, radius, radius)
        End Using
      End If
    Catch ex As Exception
      HandleException(c_Module, ex)
    End Try
  End Sub
  ''' <summary>
  ''' Three concentric one-pixel rings centred like DrawZOC: outer colour at full size, inner colour
  ''' inset 1, then outer colour inset 2, giving a two-tone border.
  ''' </summary>
  Sub DrawBorderedCircle(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, ByVal outterColor As Color, ByVal innerColor As Color)
    Dim outterPen As New Pen(outterColor)
    Dim innerPen As New Pen(innerColor)
    pnt.X = CInt(pnt.X - radius / 2)
    pnt.Y = CInt(pnt.Y - radius / 2)
    gr.DrawEllipse(outterPen, pnt.X, pnt.Y, radius, radius)
    gr.DrawEllipse(innerPen, pnt.X + 1, pnt.Y + 1, radius - 2, radius - 2)
    gr.DrawEllipse(outterPen, pnt.X + 2, pnt.Y + 2, radius - 4, radius - 4)
    outterPen.Dispose()
    innerPen.Dispose()
  End Sub
  Sub DrawFilledRectangle(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
    gr.FillRectangle(System.Drawing.Brushes.Blue, x, y, width, height)
  End Sub
  'this function calculates the x and Y strength values for vectors...
  Function GetXorYStrength(ByRef XorY As cmXorY, ByVal X1 As Single, ByVal X2 As Single, ByVal Y1 As Single, ByVal Y2 As Single) As Single
    'calculate the quad how?...
    'Quad 1: X>X2, Y<Y2  Quad 5:X<X2, Y>Y2
    'Quad 2: X<X2, Y<Y2  Quad 6:X>X2, Y>Y2
    'Quad 3: X<X2, Y=Y2  Quad 7:X>X2, Y=Y2
    'Quad 4: X=X2, Y<Y2  Quad 8:X=X2, Y>Y2
    '0: x=x2,y=y2
    Dim at As Single 'The ArcTan(the tanget)
    ' ADeg is a bearing measured clockwise from the direction of smaller Y: 90 toward larger X,
    ' 180 toward larger Y, 270 toward smaller X, and 360 straight toward smaller Y.
    Dim ADeg As Single    'THe angle in degrees
    Dim QD As Integer 'the Quad
    Dim ts As Single  'The tangent (used to calc the arctan)
    ' udn ends as the X strength and udtg as the Y strength; in each directional case their
    ' magnitudes sum to 1.
    Dim udn As Single 'unit distance in a direct line
    Dim udtg As Single 'unit distance in a tangent
    Dim dy, dx As Single

    Dim strengthVal As Single
    ' Coordinates are rounded to integers before classifying, so values that round to the same
    ' integer count as level. Identical points give 9, which no case handles, so both strengths
    ' stay 0.
    QD = FindTargetQuad(CInt(X1), CInt(X2), CInt(Y1), CInt(Y2))
    ' Differences are source minus destination, so a destination at larger X gives a positive X
    ' strength.
    dy = (Y1 - Y2)
    dx = (X1 - X2)
    Select Case QD
      Case 1
        ADeg = 360.0!
        udn = 0
        udtg = -1.0!
      Case 3
        ADeg = 90.0!
        udn = 1.0!
        udtg = 0!  'the vector is tanget to that point ...
      Case 5
        ADeg = 180!
        udn = 0
        udtg = 1.0!
      Case 7
        ADeg = 270!
        udn = -1.0!
        udtg = 0

      ' Destination at larger X and smaller Y: dx -3 and dy 1 give atan(-3) = -71.57 degrees, so
      ' the X strength is 0.795 and the Y strength -0.205. The split is linear in the angle rather
      ' than sine and cosine; the other diagonal cases follow the same pattern in their own
      ' 90-degree bands.
      Case 2
        ts = dx / dy
        at = CSng(Math.Atan(CDbl(ts)))
        ADeg = Math.Abs(CSng(at * (180 / pi)))
        udn = ADeg / 90
        udtg = (1 - udn) * -1
      Case 4
        ts = dy / dx
        at = CSng(Math.Atan(ts))
        ADeg = CSng(180.0! - Math.Abs(at * (180 / pi)))
        udn = ((ADeg - 90) / 90)
        udtg = 1.0! - udn
      Case 6
        ts = dx / dy 'this is 0-90 degrees so the tan of that degree is the same as X/y in the original scenario
        at = CSng(Math.Atan(CDbl(ts)))
        ADeg = CSng(Math.Abs(at * (180 / pi)) + 180)
        udn = (-1.0!) * (ADeg - 180) / 90
        udtg = 1.0! + udn
      Case 8
        ts = dx / dy
        at = CSng(Math.Atan(CDbl(ts)))
        ADeg = CSng(360 - Math.Abs(at * (180 / pi)))
        udtg = (-1.0!) * (ADeg - 270) / 90
        udn = (-1.0!) * (1 + udtg)

      Case 0
        ADeg = 0
    End Select
    If XorY = cmXorY.cmX Then strengthVal = udn Else strengthVal = udtg
    GetXorYStrength = CSng(strengthVal)

  End Function
  ''' <summary>
  ''' Returns both strengths through the ByRef arguments, passing coordinates in GetXorYStrength's
  ''' X1, X2, Y1, Y2 order.
  ''' </summary>
  Sub GetXYStrength(ByVal srcX As Single, ByVal srcY As Single, ByVal destX As Single, ByVal destY As Single, ByRef xStr As Single, ByRef yStr As Single)
    xStr = GetXorYStrength(cmXorY.cmX, srcX, destX, srcY, destY)
    yStr = GetXorYStrength(cmXorY.cmY, srcX, destX, srcY, destY)
  End Sub
  Sub GetXYStrength(ByVal srcPoint As Point, ByVal destPoint As Point, ByRef xStr As Single, ByRef yStr As Single)
    xStr = GetXorYStrength(cmXorY.cmX, srcPoint.X, destPoint.X, srcPoint.Y, destPoint.Y)
    yStr = GetXorYStrength(cmXorY.cmY, srcPoint.X, destPoint.X, srcPoint.Y, destPoint.Y)
  End Sub
  ''' <summary>
  ''' Codes the signs of X1-X2 and Y1-Y2. Positive X gives 8, 6 or 7 for positive, negative or zero
  ''' Y; negative X gives 2, 4 or 3; zero X gives 1, 5 or 9, where 9 means the points coincide.
  ''' </summary>
  Private Function FindTargetQuad(ByVal X1 As Integer, ByVal X2 As Integer, ByVal Y1 As Integer, ByVal Y2 As Integer) As Integer
    Dim deltaX, deltaY As Single
    deltaX = X1 - X2
    deltaY = Y1 - Y2
    Select Case deltaX
      'Quad 1: X>X2, Y<Y2
      'Quad 2: X<X2, Y<Y2
      'Quad 3: X<X2, Y=Y2
      'Quad 4: X=X2, Y<Y2
      'Quad 5:X<X2, Y>Y2
      'Quad 6:X>X2, Y>Y2
      'Quad 7:X>X2, Y=Y2
      'Quad 8:X=X2, Y>Y2
      '0: x=x2,y=y2

      Case Is > 0
        Select Case deltaY
          Case Is > 0
            FindTargetQuad = 8
          Case Is < 0
            FindTargetQuad = 6
          Case 0
            FindTargetQuad = 7
        End Select
      Case Is < 0
        Select Case deltaY
          Case Is > 0
            FindTargetQuad = 2
          Case Is < 0
            FindTargetQuad = 4
          Case 0
            FindTargetQuad = 3
        End Select
      Case 0
        Select Case deltaY
          Case Is > 0
            FindTargetQuad = 1
          Case Is < 0
            FindTargetQuad = 5
          Case 0
            FindTargetQuad = 9
        End Select
    End Select
  End Function
  Sub ReassignChitToPlayerID(ByRef chit As ChitMember, ByVal newPlayerID As Long)
  End Sub
  Sub DeleteChit(ByRef Game As CampaignerGameData, ByRef chit As ChitMember)
  End Sub
  Sub SetNewPointValue(ByRef chit As ChitMember, ByVal newPointValue As Integer)
  End Sub
  ''' <summary>
  ''' Paints a yellow and black diagonal hatch over the whole control through CreateGraphics,
  ''' outside its Paint handling, so a later repaint removes it.
  ''' </summary>
  Sub PaintDanger(ByRef ctl As Control)
    Dim g As Graphics = ctl.CreateGraphics
    Dim brDanger As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal, Color.Black, Color.Yellow)
    g.FillRectangle(brDanger, New RectangleF(0.0!, 0.0!, CSng(ctl.Width), CSng(ctl.Height)))
    brDanger.Dispose()
    g.Dispose()
  End Sub

  Sub ManageElements(ByRef SelectedChit As ChitMember, ByRef ptrGameData As CampaignerGameData)
    Dim f As New frmElementManager(ptrGameData, SelectedChit, False)
    f.ShowDialog()
    f.Dispose()
  End Sub
  Sub RenameChit(ByRef SelectedChit As ChitMember)
  End Sub
  ''' <summary>
  ''' Removes the chit from the game's chits only on a Yes answer.
  ''' </summary>
  Sub DeleteChit(ByRef SelectedChit As ChitMember, ByRef ptrGameData As CampaignerGameData)
    If MessageBox.Show("Delete Chit?", "Are you sure you wish to completely remove this chit?", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                = System.Windows.Forms.DialogResult.Yes Then
      ptrGameData.Chits.remove(SelectedChit)
    End If

  End Sub
  ''' <summary>
  ''' After this, CalculateCurrentDeployedPV skips the chit and DrawZOC draws nothing for Dead
  ''' status; a battlegroup also loses its waypoints.
  ''' </summary>
  Sub KillChit(ByRef SelectedChit As ChitMember)
    SelectedChit.Status = GroundUnitStatus_cgd.Dead
    If SelectedChit.UnitType = GroundChitClass_cgd.Battlegroup Then
      DirectCast(SelectedChit, BattlegroupChit).waypoints.Clear()
    End If
    SelectedChit.Status = GroundUnitStatus_cgd.Dead

  End Sub
  ''' <summary>
  ''' Assigns the picked player first, then the faction found under that player's FactionKey. If the
  ''' lookup throws, the exception is reported and the chit keeps its earlier faction alongside the
  ''' new player.
  ''' </summary>
  Sub ReassignOwner(ByRef SelectedChit As ChitMember, ByRef ptrGameData As CampaignerGameData)
    Dim f As New frmPlayerSelect(ptrGameData)
    f.ShowDialog()
    Try
      If Not f.Cancelled Then
        SelectedChit.OwningPlayer = f.SelectedPlayer
        Dim Faction As Faction = ptrGameData.Faction_g.Item(f.SelectedPlayer.FactionKey)
        SelectedChit.OwningFaction = Faction
      End If
    Catch ex As Exception
      HandleException(c_Module, ex)
    End Try
    f.Dispose()
  End Sub
  Sub ChangeMovementValue(ByRef SelectedChit As ChitMember)
  End Sub
  ''' <summary>
  ''' The prompt shows current over deployed value, for example [80/120]; confirming changes only
  ''' CurrentPV, converted with CSng.
  ''' </summary>
  Sub ChangePointValue(ByRef SelectedChit As BattlegroupChit)
    Dim f As frmBasicEntry
    Dim CHECKNUMERICFORMAT As String = "\b[0-9]"
    f = New frmBasicEntry("Enter Numeric Value [" & SelectedChit.CurrentPV & "/" & SelectedChit.deployedpointvalue & "]", CHECKNUMERICFORMAT)

    f.ShowDialog()
    If Not f.Cancelled Then
      SelectedChit.CurrentPV = CSng(f.Value)
    End If
    f.Dispose()

  End Sub

End Module
