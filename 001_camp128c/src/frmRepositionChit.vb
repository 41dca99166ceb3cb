''' <summary>
''' Puts the given bitmap in the picture box background; doesn't display the form.
''' </summary>
Public Class frmRepositionChit

    Public Sub showdialog(ByVal bmp As Bitmap)
        Me.PictureBox1.BackgroundImage = bmp
    End Sub
End Class
