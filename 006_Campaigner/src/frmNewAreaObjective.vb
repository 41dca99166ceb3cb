Imports cmplib01
Public Class frmNewAreaObjective
    Inherits System.Windows.Forms.Form
    Dim m_Cancelled As Boolean = True
    Private ptrAO As cmplib01.AreaObjective
    Private ptrFacts As Factions

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' SaveProperties needs ptrAO and ptrFacts, which only this constructor sets.
    ''' </summary>
    Public Sub New(ByRef AO As AreaObjective, ByRef Facts As Factions)
        Me.New()
        cboFactions.Items.Clear()
        ptrAO = AO
        ptrFacts = Facts
        Dim ThisFact As cmplib01.Faction
        cboFactions.Items.Add("<none>")
        Dim strKey As String
        For Each strKey In ptrFacts.HT.Keys
            ThisFact = ptrFacts.HT.Item(strKey)
            cboFactions.Items.Add(ThisFact.FactionName)
            ' The loop does not stop on a match, so the whole list is still filled.
            If ThisFact.FactionID = AO.OwningFaction Then
                cboFactions.Text = ThisFact.FactionName
            End If
        Next
        txtAreaObjectiveName.Text = ptrAO.BoundaryName
        txtDescription.Text = ptrAO.BoundaryDescription
        chkContested.Checked = ptrAO.IsContested
    End Sub
    Public Sub SaveProperties()
        ptrAO.BoundaryName = txtAreaObjectiveName.Text
        ptrAO.BoundaryDescription = txtDescription.Text
        ptrAO.IsContested = chkContested.Checked
        Dim ThisFact As cmplib01.Faction
        Dim strKey As String
        If cboFactions.Text = "<none>" Then
            ptrAO.OwningFaction = -1
        Else
            ' The first faction in key order whose name matches wins; if no name matches, the
            ' owner is left unchanged.
            For Each strKey In ptrFacts.HT.Keys
                ThisFact = ptrFacts.Item(strKey)
                If cboFactions.Text = ThisFact.FactionName Then
                    ptrAO.OwningFaction = ThisFact.FactionID
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SaveProperties()
        m_Cancelled = False
        ' Closing a modal form leaves it undisposed.
        Me.Close()
    End Sub


End Class
