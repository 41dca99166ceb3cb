' Serializable map label data (text, colours and a position) plus CampaignerLabels, a typed list
' of such labels. The label's properties only store and return values, and ToString yields the
' text so list controls and string conversions show it. The list's index, Add and Remove work
' directly on CollectionBase's inner list.
Imports System.Drawing

<Serializable()> Public Class CampaignerLabel
    Private _backcolor As Color
    Private _forecolor As Color
    Private _text As String
    Private _location As Point

    ''' <summary>
    ''' Returns Nothing when no text has been set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me._text
    End Function

    Public Property BackColor() As Color
        Get
            Return Me._backcolor
        End Get
        Set(ByVal Value As Color)
            Me._backcolor = Value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return Me._forecolor
        End Get
        Set(ByVal Value As Color)
            Me._forecolor = Value
        End Set
    End Property

    Public Property location() As Point
        Get
            Return Me._location
        End Get
        Set(ByVal Value As Point)
            Me._location = Value
        End Set
    End Property

    Public Property text() As String
        Get
            Return Me._text
        End Get
        Set(ByVal Value As String)
            Me._text = Value
        End Set
    End Property
End Class

<Serializable()> Public Class CampaignerLabels
    Inherits System.Collections.CollectionBase

    Default Public Property item(ByVal index As Integer) As CampaignerLabel
        Get
            Return CType(Me.InnerList(index), cmplib01.CampaignerLabel)
        End Get
        Set(ByVal Value As CampaignerLabel)
            Me.InnerList(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal value As CampaignerLabel)
        Me.InnerList.Add(value)
    End Sub

    Public Sub Remove(ByVal obj As CampaignerLabel)
        ' Remove goes through the inner ArrayList, so it drops the first entry equal to the
        ' argument and does nothing when none matches.
        Me.InnerList.Remove(obj)
    End Sub
End Class
