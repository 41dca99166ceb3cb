' Holds the program's entry point and the shared helpers of the campaign builder: integer distance
' math, zone-of-control and ringed-circle drawing on a Graphics, and Add routines that fill the
' game data's type collections. Each Add routine checks its preconditions, builds an object with
' placeholder values, and lets the user edit it in a modal dialog. Unless that dialog is
' cancelled, it then loops on inserting the object into the matching CampaignerGameData
' collection. When the collection rejects it, the routine either bumps the object's MCID or asks
' the user for a new name, and retries. Unexpected failures go to HandleException, tagged with
' c_Module.
Option Explicit On

Imports System.IO
Imports cmplib01

Module modCommon

    Public Const c_Demo As Boolean = True

    Public Const c_GameSystemVersion As String = "0.2.3"

    Public Const c_IconHalfWidth = 16
    Public Const c_IconHalfHeight = 16
    ''' <summary>
    ''' Source label handed to HandleException, so log entries raised by this module's Add routines
    ''' can be traced back to it.
    ''' </summary>
    Public Const c_Module As String = "modCampaignerCommon"

    ''' <summary>
    ''' STAThread is needed because the program runs only Windows Forms modal dialogs on this
    ''' thread. The splash must be closed before the main builder window opens, and closing the
    ''' builder window ends Main and the program.
    ''' </summary>
    <STAThread()> Sub Main()
        Dim frmCB As CBuilder
        Dim frmSplash As frmCampaignBuilderSplash
        ' CBuilder is constructed before the Try, so an exception from its constructor is not
        ' caught by the handler below.
        frmCB = New CBuilder

        Try

            frmSplash = New frmCampaignBuilderSplash
            frmSplash.ShowDialog()
            frmCB.ShowDialog()

        Catch ex As Exception
            ' Logs the failure and tells the user before Main returns, which ends the application.
            HandleException("SUB MAIN", ex)
            MessageBox.Show("A fatal error has occured. The application is now terminating.", "Fatal Error", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Parameters are untyped, so they are late-bound Objects. Note the X1, X2, Y1, Y2 order. The
    ''' Euclidean distance is floored by Int: for (0,3,0,4) the result is sqrt(9+16)=5, and for
    ''' (0,1,0,1) it is 1.414, giving 1.
    ''' </summary>
    Public Function XYDistance(ByVal X1, ByVal X2, ByVal Y1, ByVal Y2) As Integer
        XYDistance = Int(Math.Abs(Math.Sqrt(((X1 - X2) * (X1 - X2)) + ((Y1 - Y2) * (Y1 - Y2)))))
    End Function

    ''' <summary>
    ''' Point overload of the same distance. The Integer result is narrowed to Short, so only
    ''' distances up to 32767 fit.
    ''' </summary>
    Public Function XYDistance(ByVal pnt1 As Point, ByVal pnt2 As Point) As Short

        XYDistance = XYDistance(pnt1.X, pnt2.X, pnt1.Y, pnt2.Y)

    End Function

    'Sub to draw the zone of control for an object.
    Public Sub DrawZOC(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, Optional ByVal enemy As Boolean = False)

        ' A zero radius draws nothing.
        If radius = 0 Then Exit Sub

        ' radius is used as the ellipse's width and height, so subtracting half of it centres the
        ' circle on pnt. For example, radius 30 at (100,100) gives a 30×30 box at (85,85).
        ' radius/2 is a Double, so odd sizes are rounded back to Integer on assignment.
        pnt.X -= radius / 2
        pnt.Y -= radius / 2
        ' Enemy zones are tinted red and friendly ones green. The outline pen is fully opaque,
        ' while the fill uses alpha 100 so the map underneath stays visible.
        If enemy = True Then
            Using zPen As New Pen(Color.FromArgb(255, 255, 75, 75)), zBrush As New SolidBrush(Color.FromArgb(100, 255, 75, 75))
                gr.DrawEllipse(zPen, pnt.X, pnt.Y, radius, radius)
                gr.FillEllipse(zBrush, pnt.X, pnt.Y, radius, radius)
            End Using
        Else
            Using zPen As New Pen(Color.FromArgb(255, 75, 255, 75)), zBrush As New SolidBrush(Color.FromArgb(100, 75, 255, 75))
                gr.DrawEllipse(zPen, pnt.X, pnt.Y, radius, radius)
                gr.FillEllipse(zBrush, pnt.X, pnt.Y, radius, radius)
            End Using
        End If

    End Sub

    'Sub to draw a bordered circle around a point.
    Public Sub DrawBorderedCircle(ByVal gr As Graphics, ByVal pnt As Point, ByVal radius As Short, ByVal outterColor As Color, ByVal innerColor As Color)

        Dim aPen As Pen
        Dim bPen As Pen

        aPen = New Pen(outterColor)
        bPen = New Pen(innerColor)

        ' Same centring as DrawZOC. The three ellipses below are each inset by one more pixel and
        ' shrink by two, giving an outer-colour, inner-colour, outer-colour ring band three pixels
        ' thick.
        pnt.X -= radius / 2
        pnt.Y -= radius / 2

        'Draw Outter Line
        gr.DrawEllipse(aPen, pnt.X, pnt.Y, radius, radius)

        'Draw Inner Line
        gr.DrawEllipse(bPen, pnt.X + 1, pnt.Y + 1, radius - 2, radius - 2)

        'Draw Outter Line
        gr.DrawEllipse(aPen, pnt.X + 2, pnt.Y + 2, radius - 4, radius - 4)

        ' The pens hold GDI resources and are released once all three rings are drawn.
        aPen.Dispose()
        bPen.Dispose()

    End Sub

    Public Sub AddObjectiveType(ByRef ptrCGD As CampaignerGameData, ByVal mClassTypes As String())
        Dim iObjType As ObjectiveType 'GroundChitType
        Dim ctf As frmChitProperties
        Dim sIconLocation As String
        Dim sPath As String
        Dim bFinished As Boolean
        Dim mcidEx As SystemException
        Dim genEx As Exception
        Dim iconEx As Exception
        Dim genEx2 As Exception

        ' "none" is the game data's marker for no theater map chosen, and ground chits are not
        ' created without one.
        If ptrCGD.TheaterMapFilename = "none" Then
            MsgBox("You must select a theater map before adding ground chits.", MsgBoxStyle.Information, "Add Theater Map")
            Exit Sub
        End If

        iObjType = New ObjectiveType 'GroundChitType
        ' The icons folder is found by replacing the executable's file name in its full path. The
        ' folder is located only when that file is named Campaigner.exe; otherwise the loads below
        ' fail and the type gets no icons.
        sPath = System.Reflection.Assembly.GetExecutingAssembly.Location

        'Replace Campaigner.exe with icon directory;
        sIconLocation = sPath.Replace("Campaigner.exe", "icons/")

        ' All three icons load in one Try. If any load fails, every slot is reset to Nothing, so
        ' the type never keeps a partial set; a missing enemy bitmap, for example, also clears the
        ' already-loaded owner icon.
        Try
            sPath = sIconLocation & "basicobjective.bmp"
            iObjType.Icon("Owner") = Image.FromFile(sPath)
            sPath = sIconLocation & "basicobjectiveenemy.bmp"
            iObjType.Icon("Enemy") = Image.FromFile(sPath)
            sPath = sIconLocation & "basicobjectivesamefaction.bmp"
            iObjType.Icon("SameFaction") = Image.FromFile(sPath)
        Catch iconEx
            iObjType.Icon("Owner") = Nothing
            iObjType.Icon("Enemy") = Nothing
            iObjType.Icon("SameFaction") = Nothing
        End Try

        ' Placeholder values that the properties dialog shows for the user to overwrite.
        iObjType.Description = "New Installation Type"
        iObjType.TypeName = "New Installation Type"
        iObjType.Name = "New Installation Type"
        iObjType.GroundChitClass = GroundChitClass_cgd.Objective

        ' After the dialog closes, the same iObjType instance passed in is the one inserted below.
        ctf = New frmChitProperties(frmChitProperties.OpenMode.ObjectiveType, ptrCGD, iObjType, mClassTypes, "units", False)
        ctf.ShowDialog()
        If ctf.actionCancelled Then
            Exit Sub
        End If
        Try
            bFinished = False
            ' Any SystemException from add is treated as an MCID clash: BoostMCID is called and
            ' the insert retried until accepted. Because SystemException is caught first, only
            ' exceptions outside that hierarchy reach genEx and end the routine without inserting.
            Do Until bFinished = True
                Try
                    ptrCGD.ObjectiveTypes.add(iObjType)
                    bFinished = True
                Catch mcidEx
                    iObjType.BoostMCID()
                    bFinished = False
                Catch genEx
                    'Operation cancelled by user
                    Exit Sub
                End Try
            Loop

        Catch genEx2
            ' Reached only when something inside a Catch handler above throws, such as BoostMCID
            ' itself.
            HandleException(c_Module, genEx2)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as AddObjectiveType, but for unit types with the unit icons and the Unit chit
    ''' class.
    ''' </summary>
    Public Sub AddUnitType(ByRef ptrCGD As CampaignerGameData, ByVal mClassTypes As String())
        Dim iUnitType As UnitType 'GroundChitType
        Dim ctf As frmChitProperties
        Dim sIconLocation As String
        Dim sPath As String
        Dim bFinished As Boolean
        Dim mcidEx As SystemException
        Dim genEx As Exception
        Dim iconEx As Exception
        Dim genEx2 As Exception

        If ptrCGD.TheaterMapFilename = "none" Then
            MsgBox("You must select a theater map before adding ground chits.", MsgBoxStyle.Information, "Add Theater Map")
            Exit Sub
        End If

        iUnitType = New UnitType 'GroundChitType
        sPath = System.Reflection.Assembly.GetExecutingAssembly.Location

        'Replace Campaigner.exe with icon directory;
        sIconLocation = sPath.Replace("Campaigner.exe", "icons/")

        Try
            sPath = sIconLocation & "basicunit.bmp"
            iUnitType.Icon("Owner") = Image.FromFile(sPath)
            sPath = sIconLocation & "basicunitenemy.bmp"
            iUnitType.Icon("Enemy") = Image.FromFile(sPath)
            sPath = sIconLocation & "basicunitsamefaction.bmp"
            iUnitType.Icon("SameFaction") = Image.FromFile(sPath)
        Catch iconEx
            iUnitType.Icon("Owner") = Nothing
            iUnitType.Icon("Enemy") = Nothing
            iUnitType.Icon("SameFaction") = Nothing
        End Try

        iUnitType.Description = "New Unit Type"
        iUnitType.TypeName = "New Unit Type"
        iUnitType.Name = "New Unit Type"
        iUnitType.GroundChitClass = GroundChitClass_cgd.Unit

        ctf = New frmChitProperties(frmChitProperties.OpenMode.UnitType, ptrCGD, iUnitType, mClassTypes, "units", False)
        ctf.ShowDialog()
        If ctf.actionCancelled Then
            Exit Sub
        End If
        Try
            bFinished = False
            Do Until bFinished = True
                Try
                    ' Retried under the same SystemException/BoostMCID rule as for objectives.
                    ptrCGD.UnitTypes.add(iUnitType)
                    bFinished = True
                Catch mcidEx
                    iUnitType.BoostMCID()
                    bFinished = False
                Catch genEx
                    'Operation cancelled by user
                    Exit Sub
                End Try
            Loop

        Catch genEx2
            HandleException(c_Module, genEx2)
        End Try

    End Sub

    Public Sub AddTokenType(ByRef ptrCGD As CampaignerGameData, ByVal mClassTypes As String())
        Dim iTokenType As TokenType 'GroundChitType
        Dim ctf As frmChitProperties
        Dim sIconLocation As String
        Dim sPath As String
        Dim sKey As String
        Dim i As System.Collections.IDictionaryEnumerator
        Dim bFinished As Boolean
        Dim mcidEx As SystemException
        Dim genEx As Exception
        Dim iconEx As Exception
        Dim genEx2 As Exception

        ' Token types need both a theater map and at least one rule before they can be created.
        If ptrCGD.TheaterMapFilename = "none" Then
            MsgBox("You must select a theater map before adding ground chits.", MsgBoxStyle.Information, "Add Theater Map")
            Exit Sub
        End If

        If ptrCGD.RuleTypes_g.Count = 0 Then
            MsgBox("There must be at least one rule defined before you may create token types.", MsgBoxStyle.Information, "Define Rules")
            Exit Sub
        End If

        iTokenType = New TokenType 'GroundChitType
        sPath = System.Reflection.Assembly.GetExecutingAssembly.Location

        'Replace Campaigner.exe with icon directory;
        sIconLocation = sPath.Replace("Campaigner.exe", "icons/")

        Try
            sPath = sIconLocation & "basictoken.bmp"
            iTokenType.Icon("Owner") = Image.FromFile(sPath)
            sPath = sIconLocation & "basictokenenemy.bmp"
            iTokenType.Icon("Enemy") = Image.FromFile(sPath)
            sPath = sIconLocation & "basictokensamefaction.bmp"
            iTokenType.Icon("SameFaction") = Image.FromFile(sPath)
        Catch iconEx
            iTokenType.Icon("Owner") = Nothing
            iTokenType.Icon("Enemy") = Nothing
            iTokenType.Icon("SameFaction") = Nothing
        End Try

        ' Fixed movement class default, set before the dialog so the user sees it and can change
        ' it.
        iTokenType.MovementClassID = 2
        iTokenType.Description = "New Token Type"
        iTokenType.TypeName = "New Token Type"
        iTokenType.Name = "New Token Type"
        iTokenType.GroundChitClass = GroundChitClass_cgd.Token

        'Pick the first rule type found in the rule collection:
        i = ptrCGD.RuleTypes_g.HT.GetEnumerator()
        ' Reads only the first key and stops. Which key comes first depends on the dictionary's
        ' enumeration order, not on insertion order.
        While i.MoveNext()
            sKey = i.Key.ToString()
            Exit While
        End While

        ctf = New frmChitProperties(frmChitProperties.OpenMode.TokenType, ptrCGD, iTokenType, mClassTypes, "units", False)
        ctf.ShowDialog()
        If ctf.actionCancelled Then
            Exit Sub
        End If
        Try
            bFinished = False
            Do Until bFinished = True
                Try
                    ' Unlike the other types, tokens are added under an explicit key.
                    ' iTokenType.Key is read afresh on each attempt, after any BoostMCID.
                    ptrCGD.TokenTypes.Add(iTokenType.Key, iTokenType)
                    bFinished = True
                Catch mcidEx
                    iTokenType.BoostMCID()
                    bFinished = False
                Catch genEx
                    'Operation cancelled by user
                    Exit Sub
                End Try
            Loop

        Catch genEx2
            HandleException(c_Module, genEx2)
        End Try

    End Sub

    Public Sub AddRule(ByRef ptrCGD As CampaignerGameData)
        Dim iRuleType As RuleType
        Dim frm As frmRulePicker
        Dim bFinished As Boolean
        Dim mcidEx As SystemException
        Dim genEx As Exception
        Dim genEx2 As Exception

        ' Every new rule starts as a ResourceConsumingRuleType before the picker dialog edits it.
        iRuleType = New ResourceConsumingRuleType

        frm = New frmRulePicker(ptrCGD, iRuleType, "units", False)
        frm.ShowDialog()
        If frm.CancelPressed = False Then
            Try
                bFinished = False
                Do Until bFinished = True
                    Try
                        ' Rules are keyed by RuleName. On a SystemException the user is asked for
                        ' another name, and the loop retries with whatever is entered.
                        ptrCGD.RuleTypes_g.add(iRuleType, iRuleType.RuleName)
                        bFinished = True
                    Catch mcidEx
                        iRuleType.RuleName = InputBox("Rule Type names must have unique names, please enter a different name.", "Invalid Name")
                        bFinished = False
                    Catch genEx
                        'Operation cancelled
                        Exit Sub
                    End Try
                Loop

            Catch genEx2
                HandleException(c_Module, genEx2)
            End Try

        End If


    End Sub

    Public Sub AddResource(ByRef ptrCGD As CampaignerGameData)
        Dim iResource As ResourceType
        Dim frm As frmAddNewResourceType

        iResource = New ResourceType
        ' The second argument mirrors the False flag that the other dialogs here receive.
        frm = New frmAddNewResourceType(iResource, False)

        frm.ShowDialog()

        If frm.CancelPressed = False Then
            ' Keyed by name, as every reader looks it up; a duplicate name is asked for again.
            Do
                Try
                    ' Only ArgumentException triggers a new name; any other exception propagates
                    ' to the caller, since this routine has no outer handler.
                    ptrCGD.ResourceTypes_g.AddNew(iResource)
                    Exit Do
                Catch ex As ArgumentException
                    iResource.ResourceName = InputBox("Resource Type names must be unique, please enter a different name.", "Invalid Name")
                End Try
            Loop
        End If


    End Sub

    Public Sub AddOrder(ByRef ptrCGD As CampaignerGameData)
        Dim iOrder As OrderType
        Dim frm As frmOrderType
        Dim bFinished As Boolean
        Dim mcidEx As SystemException
        Dim genEx As Exception
        Dim genEx2 As Exception

        iOrder = New OrderType
        ' The order dialog receives only the new order, not the game data.
        frm = New frmOrderType(iOrder)
        frm.ShowDialog()

        'Insert the new order, boosting the MCID until it is accepted
        If frm.CancelPressed = False Then
            Try
                bFinished = False
                Do Until bFinished = True
                    Try
                        ' Orders are keyed by iOrder.Key, which is read again after each
                        ' BoostMCID.
                        ptrCGD.Orders_g.add(iOrder, iOrder.Key)
                        bFinished = True
                    Catch mcidEx
                        iOrder.BoostMCID()
                        bFinished = False
                    Catch genEx
                        'Operation cancelled
                        Exit Sub
                    End Try
                Loop
            Catch genEx2
                HandleException(c_Module, genEx2)
            End Try

        End If
    End Sub

    Public Sub EditFactions(ByRef ptrCGD As CampaignerGameData)
        Dim frmEff As frmEditFactions

        ' The dialog is given the game data's faction collection directly and there is no cancel
        ' check, so whatever the dialog does to that collection stands.
        frmEff = New frmEditFactions(ptrCGD.Faction_g)
        frmEff.ShowDialog()

    End Sub

End Module
