' Shows a battlegroup chit's six advantage slots as labels, each with an edit button.
' ListAdvantages stores the chit in ptrBG, maps the designer controls into the adv and edit
' arrays, and fills in the names. It must run before any button click, because the click reads
' ptrBG. A click opens frmAdvantage on that button's slot and then lists again to refresh the
' labels.
Option Explicit On 
Option Strict On

Imports cmplib01

Public Class ctlAdvantageEditor
    Dim adv(5) As Label
    Dim edit(5) As Button
    Dim ptrBG As BattlegroupChit




    Private Sub ctlAdvantageEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      
    End Sub

    Private Sub initLabels()
        Dim n As Byte

        adv(0) = a0
        adv(1) = a1
        adv(2) = a2
        adv(3) = a3
        adv(4) = a4
        adv(5) = a5

        edit(0) = btnedit0
        edit(1) = btnedit1
        edit(2) = btnedit2
        edit(3) = btnedit3
        edit(4) = btnedit4
        edit(5) = btnedit5


        ' Each button's Tag holds its slot index, so one shared click handler can tell which
        ' advantage to open.
        For n = 0 To CByte(edit.GetUpperBound(0))
            edit(n).Tag = n
        Next

    End Sub


    Public Sub ListAdvantages(ByRef bg As BattlegroupChit)
        Try
            Dim i As Integer
            ptrBG = bg

            initLabels()

            Dim newAdv() As Advantage

            ' A chit with no advantages gets six new empty Advantage objects, so every button has
            ' an object to edit.
            If ptrBG.Advantages Is Nothing Then
                ReDim newAdv(5)
                ptrBG.Advantages = newAdv
                For i = 0 To 5
                    ptrBG.Advantages(i) = New Advantage
                Next
            End If

            With ptrBG
                ' Labels are cleared first so that slots holding Nothing show no stale name.
                For i = 0 To adv.GetUpperBound(0)
                    Me.adv(i).Text = ""
                Next
                For i = 0 To .Advantages.GetUpperBound(0)
                    If Not .Advantages(i) Is Nothing Then
                        Me.adv(i).Text = .Advantages(i).name
                    End If
                Next
            End With

            For i = 0 To ptrBG.Advantages.GetUpperBound(0)
                If Not ptrBG.Advantages(i) Is Nothing Then
                    adv(i).Text = ptrBG.Advantages(i).name
                End If
            Next

        Catch ex As Exception
            HandleException("frmAdvantageEditor", ex)
        End Try

    End Sub


    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit0.Click, btnedit1.Click, btnedit2.Click, btnedit3.Click, btnedit4.Click, btnedit5.Click
        Try
            Dim ae As New frmAdvantage
            ' The Byte index stored in Tag is converted back to an Integer array index.
            ae.showdialog(ptrBG.Advantages(CInt(CType(sender, Button).Tag)))
            ListAdvantages(ptrBG)
        Catch ex As Exception
            HandleException("frmAdvantageEditor", ex)
        End Try


    End Sub

End Class
