''' <summary>
''' Shows a modal editor for one battlegroup's advantages, filling the embedded control before the
''' dialog opens.
''' </summary>
Public Class frmAdvantageEditor
    Private ptrBG As cmplib01.BattlegroupChit

    Public Overloads Sub showdialog(ByRef bg As cmplib01.BattlegroupChit)
        ptrBG = bg
        ' Must run before ShowDialog, which blocks until the form closes.
        CtlAdvantageEditor1.ListAdvantages(ptrBG)
        ShowDialog()
    End Sub

    Private Sub frmAdvantageEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
