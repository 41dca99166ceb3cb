' Models a battlegroup chit that rolls its member chits (nested battlegroups and unit-type
' members) up into group-level movement, transport, sight, zone of control, size, reinforcement
' range, point value and rules. calculateProperties is the entry point and runs the private
' calculators in a fixed order. Several of them recurse into nested battlegroups, either through
' those groups' calculateProperties or their own calculator, so one call on the top group
' recomputes the whole tree below it. Unit members are read through their ptrUnitType, and results
' land in this chit's fields and inherited properties for other code to read. Each calculator
' catches its own exceptions and passes them to modUnexpectedExceptionHandler.
Imports System.Drawing

<Serializable()> Public Class BattlegroupChit
    Inherits ChitMember

    ''' <summary>
    ''' When above zero this value wins in the CurrentPV getter, and any nonzero value makes
    ''' SuggestedPointValue return it without walking the members.
    ''' </summary>
    Private _overridepointvalue As Single = 0
    Private _currentPointValue As Single
    Private _historicalPosition As New ArrayList
    ''' <summary>
    ''' The 50 is only an initial capacity; the hashtable grows past it as entries are added.
    ''' </summary>
    Private _historicalPosition2 As New Hashtable(50)
    Private _deployedPointValue As Single
    Private _waypoints As New SmartWaypoints
    Private _order As String = "Hold"
    Private _movementSpeed As Single
    Private _movementClassID As Integer
    Private _members As New ChitMembers
    Private _mixedMovementClass As Boolean
    ''' <summary>
    ''' Both transport totals are overwritten by TransCap on every calculateProperties call, so
    ''' values set through the properties last only until the next recalculation.
    ''' </summary>
    Private _availableTransport As Long
    Private _readyToBeTransported As Long
    Private _moveremaining As Integer
    Private _effectivespeed As Single
    Private _moveaccumulated As Single
    Private _invalidwaypoint As Boolean
    Private _distancetravelled As Single
    ''' <summary>
    ''' Written only by CalculateReinforcementRange, which is why its property has no setter.
    ''' </summary>
    Private _effectivereinforcement As Single
    Private _OOBGroup As Boolean = False
    ''' <summary>
    ''' Upper bound 5 gives six slots, and the constructor fills each one with a new Advantage.
    ''' </summary>
    Private _advantages(5) As Advantage

    Public Sub New()
        Dim i As Integer
        For i = 0 To Me._advantages.GetUpperBound(0)
            Me._advantages(i) = New Advantage
        Next
    End Sub

    Public Property OOBGroup() As Boolean
        Get
            Return Me._OOBGroup
        End Get
        Set(ByVal Value As Boolean)
            Me._OOBGroup = Value
        End Set
    End Property

    Public Property Advantages() As Advantage()
        Get
            Return Me._advantages
        End Get
        Set(ByVal Value As Advantage())
            ' The setter swaps the whole array, so the six-entry layout built by the constructor
            ' is not enforced.
            Me._advantages = Value
        End Set
    End Property

    Public Property HistoricalPosition2() As Hashtable
        Get
            Return Me._historicalPosition2
        End Get
        Set(ByVal Value As Hashtable)
            Me._historicalPosition2 = Value
        End Set
    End Property

    Public Property overridePointValue() As Single
        Get
            Return Me._overridepointvalue
        End Get
        Set(ByVal Value As Single)
            Me._overridepointvalue = Value
        End Set
    End Property

    Public ReadOnly Property effectiveReinforcement() As Single
        Get
            Return Me._effectivereinforcement
        End Get

    End Property

    Public Property distanceTravelled() As Single
        Get
            Return Me._distancetravelled
        End Get
        Set(ByVal Value As Single)
            Me._distancetravelled = Value
        End Set
    End Property

    Public Property invalidWaypoint() As Boolean
        Get
            Return Me._invalidwaypoint
        End Get
        Set(ByVal Value As Boolean)
            Me._invalidwaypoint = Value
        End Set
    End Property

    Public Property moveAccumulated() As Single
        Get
            Return Me._moveaccumulated
        End Get
        Set(ByVal Value As Single)
            Me._moveaccumulated = Value
        End Set
    End Property

    Public Property moveRemaining() As Integer
        Get
            Return Me._moveremaining
        End Get
        Set(ByVal Value As Integer)
            Me._moveremaining = Value
        End Set
    End Property

    Public Property effectiveSpeed() As Single
        Get
            Return Me._effectivespeed
        End Get
        Set(ByVal Value As Single)
            Me._effectivespeed = Value
        End Set
    End Property

    Public Property members() As ChitMembers
        Get
            Return Me._members
        End Get
        Set(ByVal Value As ChitMembers)
            Me._members = Value

        End Set
    End Property

    Public Property availableTransport() As Long
        Get
            Return Me._availableTransport
        End Get
        Set(ByVal Value As Long)
            Me._availableTransport = Value
        End Set
    End Property

    Public Property readyToBeTransported() As Long
        Get
            Return Me._readyToBeTransported
        End Get
        Set(ByVal Value As Long)
            Me._readyToBeTransported = Value
        End Set
    End Property

    Public Property movementSpeed() As Single
        Get
            Return Me._movementSpeed
        End Get
        Set(ByVal Value As Single)
            Me._movementSpeed = Value
        End Set
    End Property

    Public Property movementClassID() As Integer
        Get
            Return Me._movementClassID
        End Get
        Set(ByVal Value As Integer)
            Me._movementClassID = Value
        End Set
    End Property

    Public Property mixedMovementClass() As Boolean
        Get
            Return Me._mixedMovementClass
        End Get
        Set(ByVal Value As Boolean)
            Me._mixedMovementClass = Value
        End Set
    End Property

    Public Property deployedpointvalue() As Single
        Get
            Return Me._deployedPointValue
        End Get
        Set(ByVal Value As Single)
            Me._deployedPointValue = Value
        End Set
    End Property

    Public Property waypoints() As SmartWaypoints
        Get
            Return Me._waypoints
        End Get
        Set(ByVal Value As SmartWaypoints)
            Me._waypoints = Value
        End Set
    End Property


    Public Property order() As String
        Get
            Return Me._order
        End Get
        Set(ByVal Value As String)
            Me._order = Value
        End Set

    End Property

    Public Property historicalPosition() As ArrayList
        Get
            Return Me._historicalPosition
        End Get
        Set(ByVal Value As ArrayList)
            Me._historicalPosition = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the override only when it is positive; a zero or negative override falls
    ''' through to the stored value, which CalculatePointValue has already set to that override
    ''' anyway.
    ''' </summary>
    Public Property CurrentPV() As Single
        Get
            If Me._overridepointvalue > 0 Then
                Return Me._overridepointvalue
            End If

            Return Me._currentPointValue
        End Get
        Set(ByVal Value As Single)
            Me._currentPointValue = Value
        End Set
    End Property

    Public Function RemainingPointValue() As Single

    End Function

    ''' <summary>
    ''' Reporting Battlegroup lets the calculators below tell nested groups from unit members and
    ''' cast each one to the right type.
    ''' </summary>
    Public Overrides ReadOnly Property UnitType() As GroundChitClass_cgd
        Get
            Return cmplib01.GroundChitClass_cgd.Battlegroup
        End Get

    End Property

    ''' <summary>
    ''' CalculateMovement runs first because its TransCap call recalculates every nested battlegroup
    ''' before their speed and class are read, so the later steps also see current child values.
    ''' Each step catches its own exceptions.
    ''' </summary>
    Public Sub calculateProperties()

        Try
            Me.CalculateMovement()
            Me.CalculateLOSSizeZOC()
            Me.CalculateReinforcementRange()
            Me.CalculatePointValue()
            Me.CalculateRules()
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.calculateProperties", ex)
        End Try

    End Sub

    ''' <summary>
    ''' With no override the member-derived suggested value is stored; otherwise the override itself
    ''' is stored.
    ''' </summary>
    Private Sub CalculatePointValue()

        Try
            If Me._overridepointvalue = 0 Then
                Me.CurrentPV = Me.SuggestedPointValue
            Else
                Me.CurrentPV = Me._overridepointvalue
            End If

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("CalculatePointValue", ex)

        End Try
    End Sub
    ''' <summary>
    ''' Takes the smallest unit ReinforcementRange reachable through this group, starting from a
    ''' ceiling of 1000. Example: units with ranges 300 and 150 give 150, while an empty group or
    ''' units all at 1000 or more leave 1000. On failure the range becomes 0.
    ''' </summary>
    Private Sub CalculateReinforcementRange()
        Dim current As Single
        Dim mydistance As Single
        Dim mem As ChitMember

        Try

            current = 1000
            For Each mem In Me.members
                mydistance = Me.ReinforcementRange(mem, current)
                If mydistance < current Then
                    current = mydistance
                End If
            Next

            Me._effectivereinforcement = current


        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.calculateProperties", ex)
            Me._effectivereinforcement = 0

        End Try
    End Sub

    ''' <summary>
    ''' Recursive helper. For a nested battlegroup it threads the running minimum through every
    ''' sub-member; for a unit member it compares the unit type's range; any other UnitType leaves
    ''' the minimum unchanged. The 0 returned on an exception becomes the overall result, because
    ''' callers always keep the smaller value.
    ''' </summary>
    Private Function ReinforcementRange(ByRef mem As ChitMember, ByVal currentSmallest As Single) As Single
        Dim current As Single
        Dim mynewmem As ChitMember


        Try
            If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
                For Each mynewmem In CType(mem, BattlegroupChit).members
                    current = 10000
                    current = ReinforcementRange(mynewmem, currentSmallest)
                    If current < currentSmallest Then
                        currentSmallest = current
                    End If
                Next
            ElseIf mem.UnitType = GroundChitClass_cgd.Unit Then
                If CType(mem, ChitUnitTypeMember).ptrUnitType.ReinforcementRange < currentSmallest Then
                    currentSmallest = CType(mem, ChitUnitTypeMember).ptrUnitType.ReinforcementRange
                End If
            End If

            Return currentSmallest

        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.calculateProperties", ex)
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Without an override it sums over members that are not Dead. A nested battlegroup is
    ''' recalculated and adds its own suggested value, so that group's override applies there. A
    ''' unit member adds its own override if nonzero, else its unit type's suggested value, plus
    ''' ElementBaseCost times Count for each element. Example: unit type value 50 with one element
    ''' of cost 5 and count 2 gives 60. If an exception occurs, the handler is called and the
    ''' partial sum is returned.
    ''' </summary>
    Public Function SuggestedPointValue() As Single
        Dim pv As Single = 0
        Dim mem As cmplib01.IChitMember
        Dim elem As GroupableElement
        If Me.overridePointValue <> 0 Then
            Return Me.overridePointValue
        End If

        Try
            For Each mem In Me.members
                If mem.Status <> GroundUnitStatus_cgd.Dead Then
                    If TypeOf mem Is BattlegroupChit Then
                        CType(mem, BattlegroupChit).calculateProperties()
                        pv = pv + CType(mem, BattlegroupChit).SuggestedPointValue
                    Else
                        If CType(mem, cmplib01.ChitUnitTypeMember).OverridePointValue <> 0 Then
                            pv = pv + CType(mem, cmplib01.ChitUnitTypeMember).OverridePointValue
                        Else
                            pv = pv + CType(mem, cmplib01.ChitUnitTypeMember).ptrUnitType.SuggestedPointValue
                        End If
                        ' A missing element collection is replaced with an empty one so the loop
                        ' can run; this alters the member as a side effect.
                        If CType(mem, cmplib01.ChitUnitTypeMember).elements Is Nothing Then
                            CType(mem, cmplib01.ChitUnitTypeMember).elements = New GroupableElements
                        End If

                        For Each elem In CType(mem, cmplib01.ChitUnitTypeMember).elements
                            pv = pv + (elem.ElementBaseCost * elem.Count)
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.SuggestedPointValue", ex)

        End Try
        Return pv


    End Function

    ''' <summary>
    ''' Derives the group's movement class and slowest speed from members that move on their own. If
    ''' total transport capacity is at least total transport cost, units whose type CanBeTransported
    ''' count as carried and are skipped. Two zero totals also pass this test. Nested battlegroups
    ''' always count, with their own class and speed.
    ''' </summary>
    Private Sub CalculateMovement()
        Dim transbool As Boolean
        Dim transcap As Long
        Dim transcanbe As Long
        ' Used as a set of distinct movement class IDs, with each ID stored as both key and value.
        Dim mylist As New Hashtable
        Dim mem As IChitMember
        ' Starting point for the minimum; if no counted member lowers it, the speed is reset to 0
        ' below.
        Dim speed As Single = 25000
        Dim id As Boolean
        Dim key As String

        Try
            ' Also recalculates nested battlegroups, so the movementClassID and movementSpeed read
            ' in the loop are current.
            Me.TransCap(transcap, transcanbe)
            If transcap >= transcanbe Then
                transbool = True
            End If
            For Each mem In Me.members

                If TypeOf mem Is BattlegroupChit Then
                    If Not mylist.ContainsKey(CType(mem, BattlegroupChit).movementClassID) Then
                        mylist.Add(CType(mem, BattlegroupChit).movementClassID, CType(mem, BattlegroupChit).movementClassID)
                    End If
                    If CType(mem, BattlegroupChit).movementSpeed < speed Then
                        speed = CType(mem, BattlegroupChit).movementSpeed
                    End If
                Else
                    id = True

                    If CType(mem, ChitUnitTypeMember).ptrUnitType.CanBeTransported Then
                        If transbool = True Then
                            id = False
                        End If
                    End If
                    If id = True Then

                        If Not mylist.ContainsKey(CType(mem, ChitUnitTypeMember).ptrUnitType.MovementClassID) Then
                            mylist.Add(CType(mem, ChitUnitTypeMember).ptrUnitType.MovementClassID, CType(mem, ChitUnitTypeMember).ptrUnitType.MovementClassID)
                        End If
                        If CType(mem, ChitUnitTypeMember).ptrUnitType.MovementSpeed < speed Then
                            speed = CType(mem, ChitUnitTypeMember).ptrUnitType.MovementSpeed
                        End If
                    End If
                End If
            Next
            ' Example: counted units of classes 2 and 3 make the group mixed with class 8; units
            ' all of class 2 give class 2, not mixed; no counted members give class 0.
            Me._mixedMovementClass = False
            If mylist.Count > 1 Then
                Me._mixedMovementClass = True
                Me._movementClassID = 8
            ElseIf mylist.Count = 1 Then
                ' Exactly one key exists here, so the loop just extracts it, passing through the
                ' String variable and converting back to Integer.
                For Each key In mylist.Keys
                    Me._movementClassID = CType(key, Integer)
                Next
            Else
                Me._movementClassID = 0
            End If
            If speed = 25000 Then
                speed = 0
            End If
            Me.movementSpeed = speed


        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.CalculateMovement", ex)

        End Try
    End Sub


    ''' <summary>
    ''' Sums transport capacity and cost over direct members, using each nested battlegroup's
    ''' freshly recalculated totals and, for every other member, its unit type's values. Results go
    ''' to the ByRef outputs and to availableTransport and readyToBeTransported, which is where a
    ''' parent group reads them. CInt throws OverflowException if a total exceeds the Integer range.
    ''' </summary>
    Private Sub TransCap(ByRef maxCap As Integer, ByRef canBe As Integer)
        Dim mem As IChitMember
        Dim cancool As Long
        Dim trancap As Long

        For Each mem In Me.members
            If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
                CType(mem, BattlegroupChit).calculateProperties()
                trancap = trancap + CType(mem, BattlegroupChit).availableTransport
                cancool = cancool + CType(mem, BattlegroupChit).readyToBeTransported
            Else

                trancap = trancap + CType(mem, ChitUnitTypeMember).ptrUnitType.TransportCapacity
                cancool = cancool + CType(mem, ChitUnitTypeMember).ptrUnitType.TransportCost
            End If
        Next
        maxCap = CInt(trancap)
        canBe = CInt(cancool)
        Me.availableTransport = maxCap
        Me.readyToBeTransported = cancool

    End Sub

    ''' <summary>
    ''' Recurses into nested battlegroups first so their values are current, then rebuilds this
    ''' group from its direct members. Size is the sum, and ZOC and LOSPower are maxima. LOS starts
    ''' as the largest member LOS and is widened as described below. An empty group exits before
    ''' resetting anything and keeps its previous values.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Private Sub CalculateLOSSizeZOC()
        Dim maxLOS As Single
        Dim maxLOSPower As Single
        Dim maxZOC As Single
        Dim LOS_Area_Added As Integer
        Dim ZOC_Area_Added As Integer
        Dim has_ZOC As Boolean
        Dim mem As ChitMember
        Dim mymem As ChitMember
        Dim mytype As UnitType
        Dim newarea As Long
        Dim myadd As Long
        Dim total As Long
        Try

            If Me.members.Count = 0 Then Exit Sub
            LOS_Area_Added = 0
            ZOC_Area_Added = 0
            Me.Size = 0

            For Each mem In Me.members
                If mem.UnitType = GroundChitClass_cgd.Battlegroup Then
                    CType(mem, BattlegroupChit).CalculateLOSSizeZOC()
                End If
            Next

            For Each mymem In Me.members
                If mymem.UnitType = GroundChitClass_cgd.Unit Then
                    mytype = CType(mymem, ChitUnitTypeMember).ptrUnitType
                    Me.Size = Me.Size + mytype.Size
                    If mytype.UsesZOC Then
                        If mytype.ZOCRange > maxZOC Then
                            maxZOC = mytype.ZOCRange
                        Else
                            ZOC_Area_Added = CInt(ZOC_Area_Added + Math.PI * (mytype.ZOCRange * mytype.ZOCRange) * 0.05)
                        End If
                        has_ZOC = True
                    End If
                    ' When a new maximum arrives, 5 percent of the old maximum's circle area is
                    ' kept; otherwise 5 percent of this member's circle area is added. CInt rounds
                    ' the running total at each step, so contributions below 0.5 are lost.
                    If mytype.LOS > maxLOS Then
                        LOS_Area_Added = CInt(LOS_Area_Added + Math.PI * (maxLOS * maxLOS) * 0.05)
                        maxLOS = mytype.LOS
                    Else
                        LOS_Area_Added = CInt(LOS_Area_Added + Math.PI * (mytype.LOS * mytype.LOS) * 0.05)
                    End If
                    If mytype.LOSPower > maxLOSPower Then
                        maxLOSPower = mytype.LOSPower
                    End If
                Else
                    ' Non-unit members supply their own Size, ZOC, LOS and LOSPower; nested groups
                    ' were just recalculated, and installation chits forward these values from
                    ' their objective type.
                    Me.Size = Me.Size + mymem.Size
                    If mymem.ZOC > 0 Then
                        If mymem.ZOC > maxZOC Then
                            maxZOC = mymem.ZOC
                        Else
                            ZOC_Area_Added = CInt(ZOC_Area_Added + Math.PI * (mymem.ZOC * mymem.ZOC) * 0.05)
                        End If
                        has_ZOC = True
                    End If
                    If mymem.LOS > maxLOS Then
                        LOS_Area_Added = CInt(LOS_Area_Added + Math.PI * (maxLOS * maxLOS) * 0.05)
                        maxLOS = mymem.LOS
                    Else
                        LOS_Area_Added = CInt(LOS_Area_Added + Math.PI * (mymem.LOS * mymem.LOS) * 0.05)
                    End If
                    If mymem.LOSPower > maxLOSPower Then
                        maxLOSPower = mymem.LOSPower
                    End If
                End If
            Next
            Me.LOS = maxLOS
            Me.LOSPower = maxLOSPower
            Me.ZOC = maxZOC
            ' Example: members with LOS 10 then 20 add CInt(pi x 100 x 0.05) = 16. newarea is 1257
            ' and the sum is 1273, so RadiusFromArea gives about 20.1, which is stored as 20. With
            ' a single member nothing is added and LOS keeps its value.
            If LOS_Area_Added > 0 Then
                newarea = CLng(Math.PI * (Me.LOS * Me.LOS))
                myadd = newarea + LOS_Area_Added
                total = CLng(Me.RadiusFromArea(myadd))
                Me.LOS = CInt(total)
            End If
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("BattlegroupChit.CalculateLOSSizeZOC", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inverts the circle-area formula with 3.14 instead of Math.PI, so a radius recovered from a
    ''' Math.PI area comes out slightly larger, for example about 20.005 for radius 20.
    ''' </summary>
    Private Function RadiusFromArea(ByVal area As Single) As Single
        Dim radius As Single

        radius = CType(Math.Sqrt(area / 3.14), Single)
        Return radius

    End Function

    ''' <summary>
    ''' Rebuilds this chit's rules as the concatenation of each direct member's ChitRules; a nested
    ''' group contributes the rules it gathered in its own last calculation. Any exception is
    ''' swallowed, leaving only the rules copied so far.
    ''' </summary>
    Private Sub CalculateRules()
        Dim mem As ChitMember
        Dim rule As Rule
        Try
            Me.ChitRules.Clear()

            For Each mem In Me.members
                For Each rule In mem.ChitRules
                    Me.ChitRules.add(rule)
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
