''' <summary>
''' Lets the user edit the name, point total and description of two factions in a dialog. The
''' constructor takes the first two entries of the factions table, fills the text boxes and keeps
''' references to both factions. When OK is clicked, the text boxes are written back into those same
''' faction objects. The form closes only if every field was accepted.
''' </summary>
Public Class frmEditFactions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private ptrFactions As cmplib01.Factions
    Private ptrFactOne, ptrFactTwo As cmplib01.Faction

    ''' <summary>
    ''' facType starts at zero, so the first enumerated entry becomes faction one and the second
    ''' becomes faction two. The loop exits after the second, so any further entries are ignored.
    ''' </summary>
    Public Sub New(ByRef facts As cmplib01.Factions)
        Me.New()
        ptrFactions = facts
        Dim factName As String
        Dim facType As Short
        Dim entries As DictionaryEntry
        For Each entries In ptrFactions.HT
            factName = entries.Key.ToString
            If facType = 0 Then
                ptrFactOne = CType(ptrFactions.HT.Item(factName), cmplib01.Faction)
                facType = 1
            Else
                ptrFactTwo = CType(ptrFactions.HT.Item(factName), cmplib01.Faction)
                Exit For
            End If
        Next
        PopulateProperties()
    End Sub

    Private Sub PopulateProperties()
        txtFactionOneName.Text = ptrFactOne.FactionName
        txtFactionOnePoints.Text = ptrFactOne.FactionTotalPoints.ToString
        txtFactionOneDescription.Text = ptrFactOne.FactionDescription
        txtFactionTwoName.Text = ptrFactTwo.FactionName
        txtFactionTwoPoints.Text = ptrFactTwo.FactionTotalPoints.ToString
        txtFactionTwoDescription.Text = ptrFactTwo.FactionDescription
    End Sub

    ''' <summary>
    ''' Each field has its own Try block, so one bad value doesn't stop the rest from being saved. A
    ''' failed field gets a default value, and the function returns False.
    ''' </summary>
    Private Function SaveProperties() As Boolean
        Dim retval As Boolean = True
        Try
            ' An empty name is routed through the Catch, which stores "Side One" instead of
            ' leaving the name blank.
            If txtFactionOneName.Text = "" Then
                Throw (New ApplicationException)
            Else
                ptrFactOne.FactionName = txtFactionOneName.Text
            End If
        Catch
            retval = False
            ptrFactOne.FactionName = "Side One"
        End Try

        Try
            ' CShort throws on text that isn't a number, or on values outside the Short range such
            ' as "40000". The total is then reset to 0, and the text box is reset to match.
            ptrFactOne.FactionTotalPoints = CShort(txtFactionOnePoints.Text)
        Catch
            ptrFactOne.FactionTotalPoints = 0
            txtFactionOnePoints.Text = "0"
            retval = False
        End Try

        Try
            ptrFactOne.FactionDescription = txtFactionOneDescription.Text
        Catch
            ptrFactOne.FactionDescription = "Side One"
            retval = False
        End Try

        Try
            If txtFactionTwoName.Text = "" Then
                Throw (New ApplicationException)
            Else
                ptrFactTwo.FactionName = txtFactionTwoName.Text
            End If
        Catch
            retval = False
            ptrFactTwo.FactionName = "Side Two"
        End Try

        Try
            ptrFactTwo.FactionTotalPoints = CShort(txtFactionTwoPoints.Text)
        Catch
            ptrFactTwo.FactionTotalPoints = 0
            txtFactionTwoPoints.Text = "0"
            retval = False
        End Try

        Try
            ptrFactTwo.FactionDescription = txtFactionTwoDescription.Text
        Catch
            ptrFactTwo.FactionDescription = "Side Two"
            retval = False
        End Try

        Return retval
    End Function


    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Values that were accepted, and any defaults, are already stored before the message
        ' shows. The dialog stays open so the user can correct the fields.
        If SaveProperties() Then
            ' Closing a modal form does not dispose it.
            Me.Close()
        Else
            MsgBox("Some data is incorrect. Make sure all fields have appropriate data.", MsgBoxStyle.Exclamation, "Invalid Property")
            Return
        End If
    End Sub

End Class
