Public Class frmChitSpreadsheet

  '/ the module name used in trace messages
  Private Const c_MODULE As String = "frmChitSpreadsheet"

  '/ our reference to the game data
  Private _ptrGame As cmplib01.CampaignerGameData

  '/
  '/ inner class that defines a view into an ObjectiveType
  '/
  Private Class InstallationDisplay
    Public Property Name() As String
    Public Property Zoc() As Single
    Public Property Los() As Single
  End Class

  '/
  '/ inner class that defines a view into a UnitType
  '/
  Private Class UnitDisplay
    Public Property Suggested_PV() As Integer
    Public Property Unit_Name() As String
    Public Property Zone_Of_Control() As Single
    Public Property Detection_Range() As Single
    Public Property Move_Speed() As Single
    Public Property Move_Type() As String
  End Class

  '/
  '/ the view mode that will be displayed
  '/
  Private Enum viewMode
    installation = 0
    unit = 1
  End Enum

  '/ our current view
  Private _view As viewMode = viewMode.unit

  '/ the movement types
  Private _moveTypes As String()

  '/
  '/ initialize and display the dialog
  '/
  Public Overloads Sub ShowDialog(ByRef game As cmplib01.CampaignerGameData, _
                                  ByVal moveTypes() As String)
    _ptrGame = game
    _moveTypes = moveTypes

    '/ populate the view
    Populate()

    '/ show our modal dialog
    MyBase.ShowDialog()
  End Sub

  Private Sub Populate()
    Try
      If _view = viewMode.installation Then
        '/ we are populating installations
        If _ptrGame.ObjectiveTypes.Count = 0 Then
          Exit Sub
        End If
        Dim displays(_ptrGame.ObjectiveTypes.Count - 1) As InstallationDisplay
        Dim iPos As Integer = 0
        For Each type As cmplib01.ObjectiveType In _ptrGame.ObjectiveTypes
          Dim display As New InstallationDisplay
          With display
            .Name = type.TypeName
            .Los = type.LOS
            .Zoc = type.ZOCRange
          End With
          displays(iPos) = display
          iPos += 1
        Next
        dgdSpreadsheet.DataSource = displays
        ' These column names must match the InstallationDisplay property names, since the grid
        ' builds its columns from those properties.
        dgdSpreadsheet.Columns("Name").DisplayIndex = 0
        dgdSpreadsheet.Columns("Name").HeaderText = "Installation Name"
        dgdSpreadsheet.Columns("los").DisplayIndex = 1
        dgdSpreadsheet.Columns("los").HeaderText = "Detection Range"
        dgdSpreadsheet.Columns("zoc").DisplayIndex = 2
        dgdSpreadsheet.Columns("zoc").HeaderText = "Zone Of Control"
      Else
        If _ptrGame.UnitTypes.Count = 0 Then
          Exit Sub
        End If
        Dim displays(_ptrGame.UnitTypes.Count - 1) As UnitDisplay
        Dim iPos As Integer = 0
        For Each unit As cmplib01.UnitType In _ptrGame.UnitTypes
          Dim display As New UnitDisplay
          With display
            .Unit_Name = unit.TypeName
            .Zone_Of_Control = unit.ZOCRange
            .Move_Speed = unit.MovementSpeed
            ' Every MovementClassID in use must index into the moveTypes array. An out-of-range ID
            ' throws, which ends population and is reported through HandleException.
            .Move_Type = _moveTypes(CInt(unit.MovementClassID))
            .Detection_Range = unit.LOS
            .Suggested_PV = CInt(unit.SuggestedPointValue)
          End With
          displays(iPos) = display
          iPos += 1
        Next
        dgdSpreadsheet.DataSource = displays
        '/ place all the column headers
        For iPos = 0 To dgdSpreadsheet.Columns.Count - 1
          dgdSpreadsheet.Columns(iPos).HeaderText = dgdSpreadsheet.Columns(iPos).Name.Replace("_", " ")
        Next
        dgdSpreadsheet.Columns("Unit_Name").DisplayIndex = 0
        dgdSpreadsheet.Columns("Move_Speed").DisplayIndex = 1
        dgdSpreadsheet.Columns("Move_Type").DisplayIndex = 2
        dgdSpreadsheet.Columns("Detection_Range").DisplayIndex = 3
        dgdSpreadsheet.Columns("Zone_Of_Control").DisplayIndex = 4
        dgdSpreadsheet.Columns("Suggested_PV").DisplayIndex = 5
      End If
    Catch ex As Exception
      HandleException(c_MODULE, ex)
    End Try
  End Sub

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
    ' Closing ends the modal ShowDialog call without disposing the form.
    Me.Close()
  End Sub
End Class
