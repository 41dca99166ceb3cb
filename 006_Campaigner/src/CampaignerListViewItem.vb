''' <summary>
''' A ListView row that records which kind of campaigner object it shows and holds a reference to
''' that object, both set freely with no checks.
''' </summary>
Public Class CampaignerListViewItem
Inherits System.Windows.Forms.ListViewItem

    ''' <summary>
    ''' Starts as noItem, so a row whose kind is never set reports noItem.
    ''' </summary>
    Private _type As cmplib01.CampaignerObjectType_cot = cmplib01.CampaignerObjectType_cot.noItem
    Private _obj As Object

    Public Property CampaignerObjectType() As cmplib01.CampaignerObjectType_cot
        Get
            Return Me._type
        End Get
        Set(ByVal Value As cmplib01.CampaignerObjectType_cot)
            Me._type = Value
        End Set
    End Property

    Public Property obj() As Object
        Get
            Return Me._obj
        End Get
        Set(ByVal Value As Object)
            ' Accepts any object, and nothing here ties its runtime type to CampaignerObjectType.
            Me._obj = Value
        End Set
    End Property

End Class
