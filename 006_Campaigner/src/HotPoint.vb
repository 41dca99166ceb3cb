''' <summary>
''' A data holder with public fields. Nothing here sets or checks them. reg is the drop area and obj
''' is the target.
''' </summary>
Class HotPoint
    '
    ' a class to display the "hotpoints" for a chit being dragged from one area of the power director to another.
    ' these are places where you can drop the chit to cause some change to happen
    '
    Public location As System.Drawing.Point
    Public reg As System.Drawing.Region
    Public obj As Object
    Public name As String
    Public forecolor As System.Drawing.Color
    Public backcolor As System.Drawing.Color
End Class

Class line
    '
    ' a class used to draw colored lines between objects. will be used in the power director to draw lines from
    ' various objects to the drop zones for chit purchase and allocation
    '
    Public startLocation As System.Drawing.Point
    Public endLocation As System.Drawing.Point
    Public lineColor As System.Drawing.Color

    ''' <summary>
    ''' Stores the endpoints and colour as given. Drawing is left to whatever reads these fields.
    ''' </summary>
    Public Sub New(ByVal linestart As System.Drawing.Point, ByVal lineend As System.Drawing.Point, ByVal linecol As System.Drawing.Color)
        startLocation = linestart
        endLocation = lineend
        lineColor = linecol
    End Sub
End Class
