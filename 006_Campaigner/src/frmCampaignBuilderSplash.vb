' Draws the running assembly's four-part version onto a blank bitmap in the picture box, and hides
' the splash when its timer ticks or the picture is clicked.
Imports System.Drawing.Imaging

Public Class frmCampaignBuilderSplash

    Private Sub frmCampaignBuilderSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mObjBitmap As Drawing.Image = New Bitmap(picMapDisplay.Width, picMapDisplay.Height)
        Dim mObjGraphics As Graphics = Graphics.FromImage(mObjBitmap)

        Dim mStrVersion As String = "Version: " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Revision

        mObjGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The y position uses the form's height, not the bitmap's, so a 300-pixel-high form draws
        ' the text at y=260.
        mObjGraphics.DrawString(mStrVersion, Me.Font, Brushes.WhiteSmoke, 10, Me.Height - 40)
        picMapDisplay.Image = mObjBitmap
        ' Only the Graphics is disposed, because the picture box still displays the bitmap.
        mObjGraphics.Dispose()
    End Sub

    Private Sub tmrGoAway_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrGoAway.Tick
        Me.Hide()
    End Sub

    Private Sub picMapDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMapDisplay.Click
        Me.Hide()
    End Sub
End Class
