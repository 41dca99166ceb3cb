Imports System.Reflection

''' <summary>
''' Friend, so this module can be called only from inside this library.
''' </summary>
Friend Module resourceConsumptionModule


    ''' <summary>
    ''' ByRef lets this routine replace the caller's game reference, not just change its contents.
    ''' </summary>
    Public Sub DoConsumption(ByRef game As CampaignerGameData)
        Try
        Catch ex As Exception
            ' Exceptions go to HandleException, tagged with this routine's qualified name, and are
            ' not passed on to the caller.
            HandleException("resourceConsumptionModule.DoConsumption", ex)
        End Try
    End Sub

    ' this next routine handles the consumption process ptn by ptn for one member in one ptn
    Private Sub ConsumptionJunction(ByRef game As CampaignerGameData, ByRef member As ChitMember)

        ' for now, no consumption takes place at all. It will work as follows:
        ' each turn, each force will need to consume food and drink to remain
        ' active. If it does not consume enough food and drink, the ROE will be forced to Retreat
        ' and the status will be moved to Disarrayed. If the required amount of food and drink cannot
        ' be found, the ROE will be forced to Halt, the status will be set to Scattered, and reaction
        ' and activity levels will be set to 0.
        ' The allocated amount of food -10 / acativity level -25 will be the normal amount of consumption,
        ' each turn. 

    End Sub


    ' this function actually does the consumption given a set of resources required. It consumes
    '   from singular and multiple supply points, if need be
    ' If adequate resources cannot be found, it returns the amount by which the requirement is short
    Private Function ConsumeLocally(ByVal requiredamount As Long, ByVal name As String, ByVal member As ChitMember) As Long

    End Function
End Module
