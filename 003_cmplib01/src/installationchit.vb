' Chit member for an installation built on an ObjectiveType, reporting Objective as its UnitType.
' Its LOS, Size, ZOC and LOSPower overrides read straight from the objective type and ignore
' assignments, so aggregating code such as BattlegroupChit sees the type's values.
' GenerateResources advances each resource pool by its accrual on each call and banks full
' Deployment Point pools into the owning faction's total.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> Public Class InstallationChit
    Inherits cmplib01.ChitMember
    Private _ptrInstallation As cmplib01.ObjectiveType
    Private _Resources As cmplib01.ResourcePool

    <System.ComponentModel.Browsable(False)> Public Property ptrInstallation() As ObjectiveType
        Get
            Return Me._ptrInstallation
        End Get
        Set(ByVal Value As ObjectiveType)
            Me._ptrInstallation = Value
        End Set
    End Property

    Public Property existingResources() As cmplib01.ResourcePool
        Get
            Return Me._Resources
        End Get
        Set(ByVal Value As cmplib01.ResourcePool)
            Me._Resources = Value
        End Set
    End Property

    Public Overrides ReadOnly Property UnitType() As cmplib01.GroundChitClass_cgd
        Get
            Return cmplib01.GroundChitClass_cgd.Objective
        End Get
    End Property


    ''' <summary>
    ''' Requires ptrInstallation to be set, since a Nothing reference makes the getter throw
    ''' NullReferenceException; the empty setter discards any value.
    ''' </summary>
    Public Overrides Property LOS() As Single
        Get
            Return Me._ptrInstallation.LOS
        End Get
        Set(ByVal Value As Single)
        End Set
    End Property

    Public Overrides Property Size() As Single
        Get
            Return Me._ptrInstallation.Size
        End Get
        Set(ByVal Value As Single)
        End Set
    End Property

    Public Overrides Property ZOC() As Single
        Get
            Return Me._ptrInstallation.ZOCRange
        End Get
        Set(ByVal Value As Single)
        End Set
    End Property

    Public Overrides Property LOSPower() As Single
        Get
            Return Me._ptrInstallation.LOSPower
        End Get
        Set(ByVal Value As Single)
        End Set
    End Property

    ''' <summary>
    ''' Example: local 8, accrue 5 and max 10 gives 10. If the resource is named Deployment Point,
    ''' 10 is added to FactionTotalPoints and the pool resets to 0; otherwise it stays full. CShort
    ''' overflows past 32767. Any exception stops the loop for the remaining pools.
    ''' </summary>
    Public Sub GenerateResources()
        Dim mypool As cmplib01.ResourcePoolItem
        Try
            For Each mypool In Me.Resources
                mypool.localAmount = mypool.localAmount + mypool.accrueAmount
                If mypool.localAmount > mypool.maxAmount Then
                    mypool.localAmount = mypool.maxAmount
                End If
                If mypool.localAmount = mypool.maxAmount AndAlso mypool.resourceTypeptr.ResourceName = "Deployment Point" Then
                    Me.OwningFaction.FactionTotalPoints = CShort(Me.OwningFaction.FactionTotalPoints + mypool.localAmount)
                    mypool.localAmount = 0
                End If
            Next
        Catch ex As Exception
            modUnexpectedExceptionHandler.HandleException("InstallationChit.GenerateResources", ex)
        End Try
    End Sub


End Class
