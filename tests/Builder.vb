Imports System.Reflection
Imports Campaigner
Imports cmplib01

''' <summary>
''' A CBuilder as modCommon.Main creates it, with the calls its private handlers make, reached by
''' name; dialogs are left out.
''' </summary>
Friend Class Builder
    Implements IDisposable

    ''' <summary>
    ''' Instance plus both visibilities, so the lookups below find the form's private handlers and
    ''' fields as well as its public ones.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Friend ReadOnly Form As New CBuilder

    ''' <summary>
    ''' Calls a CBuilder method by name on Form with the given arguments and returns its result.
    ''' GetMethod returns Nothing for an unknown name, which makes the Invoke call throw, and an
    ''' overloaded name makes GetMethod itself throw.
    ''' </summary>
    Friend Function Invoke(name As String, ParamArray args() As Object) As Object
        Return GetType(CBuilder).GetMethod(name, Flags).Invoke(Form, args)
    End Function

    ''' <summary>
    ''' Reads and writes the form's currentGame field directly, so setting it runs none of the
    ''' form's own code. The two setup routines below rely on that and then call the form's handlers
    ''' themselves.
    ''' </summary>
    Friend Property Game As CampaignerGameData
        Get
            Return CType(GetType(CBuilder).GetField("currentGame", Flags).GetValue(Form), CampaignerGameData)
        End Get
        Set(value As CampaignerGameData)
            GetType(CBuilder).GetField("currentGame", Flags).SetValue(Form, value)
        End Set
    End Property

    ''' <summary>
    ''' The form's fmvMap control, found as a property or a field through Ctl.
    ''' </summary>
    Friend ReadOnly Property Map As FlexMapViewCampaignBuilder
        Get
            Return Ctl(Of FlexMapViewCampaignBuilder)(Form, "fmvMap")
        End Get
    End Property

    ''' <summary>What NewGame does, with the Main Editor's answer: the sample map.</summary>
    Friend Sub NewGameWithSampleMap()
        ' Showing the form creates its window before any handler touches its controls.
        Form.Show()
        Game = New CampaignerGameData
        Game.SetUpDataMapping()
        ' The datamap entry is read after SetUpDataMapping, which the line before runs on the
        ' fresh game.
        CType(Game.SystemValue("datamap"), Byte())(221) = 0
        Game.TurnLength = TurnLength_cgd.Week
        Game.MaxTurns = 60
        Game.GameName = "New Game"
        Map.ShowMapOnly = False
        ' The file name starts with a backslash and is joined to the maps folder under the base
        ' directory in the OpenMap call.
        Game.TheaterMapFilename = "\sample.fmp"
        Dim obd = Ctl(Of ctlObjectDisplay)(Form, "obdDefined")
        obd.campaignerGameData = Game
        obd.ListItems()
        Map.OpenMap(AppDomain.CurrentDomain.BaseDirectory + "\Campaigns\Maps\" + Game.TheaterMapFilename)
        Dim modPlayer As New Player With {.PlayerName = "<Moderator>"}
        ' Players are keyed by name, so the moderator's key is "<Moderator>".
        Game.Players.Add(modPlayer.PlayerName, modPlayer)
        Dim drp As New DeploymentPointResource
        Game.ResourceTypes_g.Add(drp, drp.ResourceName)
        ' GameLoaded is set through reflection once the game holds its map, moderator and
        ' deployment resource, and before the handlers that fill the form run.
        GetType(CBuilder).GetProperty("GameLoaded", Flags).SetValue(Form, True)
        Invoke("PopulateFactionList")
        ' The map gets the game before RedrawMap, so the redraw sees the game's chits and zones.
        Map.CurrentGameData = Game
        Map.RedrawMap()
        Invoke("PopulateGameData")
        Invoke("SetTitle")
        Invoke("ReleaseMenuLock")
    End Sub

    ''' <summary>What OpenGame does once the file is chosen and the password is right.</summary>
    Friend Sub OpenGame(path As String)
        Form.Show()
        ' Open is called on a fresh instance, and its return value becomes the current game.
        Game = New CampaignerGameData().Open(path)
        Map.OpenMap(AppDomain.CurrentDomain.BaseDirectory + "\Campaigns\Maps\" + Game.TheaterMapFilename)
        Map.CurrentGameData = Game
        Invoke("ReleaseMenuLock")
        GetType(CBuilder).GetProperty("GameLoaded", Flags).SetValue(Form, True)
        ' These are the handlers a real open runs, in this order; each takes no arguments.
        For Each stepName In {"PopulateGameData", "PopulateFactionList", "RefreshPlacedItemsTree", "ListBoundaries", "ListAreaObjectives", "ListTempLabels", "SetTitle", "HandleGenericPropertiesForOpen"}
            Invoke(stepName)
        Next
        ' The map is redrawn last, once every list is filled.
        Map.ShowMapOnly = False
        Map.RedrawMap()
    End Sub

    ''' <summary>
    ''' Disposing the form also disposes its controls, the map among them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
