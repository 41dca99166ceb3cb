Imports cmplib01

Public Class frmLog


    ''' <summary>
    ''' Shows event log.
    ''' </summary>
    ''' <param name="game"></param>
    ''' <remarks></remarks>
    Public Overloads Sub showdialog(ByVal game As CampaignerGameData)
        ' Items are appended, not cleared, so a second call on the same form lists every event
        ' again.
        For Each evnt As CampaignerLogEvent In game.LogEvents
            'create a new listviewitem for this event
            '============================
            Dim x As New ListViewItem(evnt.logMessage)
            x.SubItems.Add(evnt.logSource)
            x.SubItems.Add(evnt.timeStamp.ToString)

            'add to the listview
            '=======================
            Me.ListView1.Items.Add(x)
        Next

        'show the dialog
        '================
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' "/" divides as a Double and the result rounds into the Integer. For example, 572 / 3 =
    ''' 190.67, which rounds to 191, minus 10 gives 181.
    ''' </summary>
    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize

        'set column width
        '========================

        'work out column width
        Dim w As Integer = Me.ListView1.Width / Me.ListView1.Columns.Count

        'add a little allowance for margins
        w -= 10

        'set width
        For Each col As ColumnHeader In Me.ListView1.Columns
            col.Width = w
        Next
    End Sub
End Class
