' Models elements that can be gathered into named groups. Elements is a typed list with
' Overridable members. GroupableElement adds a group name and a group-or-individual point value
' flag, and can be built from an ElementType. GroupableElements adds its own ElementGroup list and
' can turn a plain Elements list into groupable form. Membership is only the GroupName string on
' each element, and nothing here checks it against Groups.
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()> Public Class Elements
    Inherits CollectionBase
    Implements ICloneable

    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        MessageBox.Show("Fuckall")
    End Function
    Default Public Overridable Property Item(ByVal index As Integer) As Element

        Get
            Return CType(InnerList.Item(index), Element)
        End Get
        Set(ByVal Value As Element)
            InnerList.Item(index) = Value
        End Set

    End Property
    Public Overridable Sub Add(ByVal value As Element)
        InnerList.Add(value)
    End Sub
    ''' <summary>
    ''' ByRef has no effect here because the parameter is never reassigned. Removal matches by
    ''' reference equality.
    ''' </summary>
    Public Overridable Sub Remove(ByRef value As Element)
        InnerList.Remove(value)
    End Sub

End Class
<Serializable()> Public Class GroupableElement
    Inherits Element

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Count defaults to 1. The type's ElementTypeName fills both ElementName and ElementTypeName,
    ''' and ElementPointValue becomes the base cost. Options stays a fresh empty collection,
    ''' GroupName stays Nothing and UsesGroupPV stays False. A Nothing fromType throws
    ''' NullReferenceException at the first member read.
    ''' </summary>
    Public Sub New(ByVal fromType As ElementType, Optional ByVal count As Integer = 1)
        With Me
            .Count = count
            .Description = fromType.ElementDescription
            .ElementBaseCost = fromType.ElementPointValue
            .ElementName = fromType.ElementTypeName
            .ElementTypeName = fromType.ElementTypeName

        End With
    End Sub
    Private m_GroupName As String
    ''' <summary>
    ''' The element group this element object belongs to.
    ''' </summary>
    Public Property GroupName() As String
        Get
            Return m_GroupName
        End Get
        Set(ByVal Value As String)
            m_GroupName = Value
        End Set
    End Property
    Private m_UsesGroupPV As Boolean
    ''' <summary>
    ''' Calculate the PV value as a standalone element, or
    ''' use the group point value?
    ''' </summary>
    Public Property UsesGroupPV() As Boolean
        Get
            Return m_UsesGroupPV
        End Get
        Set(ByVal Value As Boolean)
            m_UsesGroupPV = Value
        End Set
    End Property
End Class
<Serializable()> Public Class GroupableElements
    Inherits Elements

    ''' <summary>
    ''' Group definitions owned by this collection. The list is created empty, so Groups is not
    ''' Nothing until a caller sets it.
    ''' </summary>
    Private m_Groups As New ElementGroups
    ''' <summary>
    ''' Shadows hides Elements.Clone only for calls made through a GroupableElements reference. It
    ''' returns the typed copy, including the Groups list.
    ''' </summary>
    Public Shadows Function Clone() As GroupableElements
        Dim X As New Elements
        Dim BF As BinaryFormatter 'declare the binary formater thing
        Dim MS As New IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, IO.SeekOrigin.Begin)
        ' The stream holds Me, so the deserialized object is a GroupableElements even though X is
        ' declared as Elements, and the final CType succeeds.
        X = BF.Deserialize(MS)
        MS.Close()
        Return CType(X, GroupableElements)

    End Function
    ''' <summary>
    ''' Convert the grouped element into something suitable for ComputeTotalPV.
    ''' </summary>
    ''' <param name="Eles">The elements to convert.</param>
    ''' <returns>A GroupableElements collection, containing generic GroupedElements with no group.</returns>
    Function ConvertToGroupable(ByVal Eles As Elements) As GroupableElements
        Dim result As New GroupableElements
        Dim eo As Element

        ' An empty Eles gives an empty result. The method reads nothing from Me, so the instance
        ' it is called on does not matter.
        For Each eo In Eles
            If TypeOf eo Is GroupableElement Then
                ' Existing GroupableElements are added as the same objects, not copies, and keep
                ' their own group names.
                result.Add(eo)
            Else
                ' A plain Element is copied field by field into a new GroupableElement marked with
                ' the <Ungrouped> group name and individual point value.
                Dim G As GroupableElement = New GroupableElement
                With G
                    .Count = eo.Count
                    .Description = eo.Description
                    .ElementBaseCost = eo.ElementBaseCost
                    .ElementName = eo.ElementName
                    .ElementTypeName = eo.ElementTypeName
                    .GroupName = "<Ungrouped>"
                    ' This assigns the reference, so the new element and the original share one
                    ' ElementOptions collection, and changes to either's options affect both.
                    .Options = eo.Options
                    .UsesGroupPV = False
                End With

                result.Add(G)
            End If
        Next

        Return result


    End Function
    Property Groups() As ElementGroups
        Get
            Return m_Groups
        End Get
        Set(ByVal Value As ElementGroups)
            m_Groups = Value
        End Set
    End Property

    ''' <summary>
    ''' This overload sits beside the inherited Add(Element), which still accepts any Element, so
    ''' the list can contain non-groupable entries.
    ''' </summary>
    Public Overloads Sub Add(ByRef GroupEle As GroupableElement)
        Me.InnerList.Add(GroupEle)
    End Sub
    Public Overloads Sub Remove(ByRef GroupEle As GroupableElement)
        Me.InnerList.Remove(GroupEle)
    End Sub
End Class

''' <summary>
''' Defines an element group, which contains multiple GroupedElements
''' which may be reported instead of individual PVs.
''' </summary>

<Serializable()> Public Class ElementGroup
    Private m_GroupName As String
    Property GroupName() As String
        Get
            Return m_GroupName
        End Get
        Set(ByVal Value As String)
            m_GroupName = Value
        End Set
    End Property
    Private m_UseGroupPV As Boolean
    Property UseGroupPV() As Boolean
        Get
            Return m_UseGroupPV
        End Get
        Set(ByVal Value As Boolean)
            m_UseGroupPV = Value
        End Set
    End Property
    Private m_GroupPV As Integer
    Property GroupPV() As Integer
        Get
            Return m_GroupPV

        End Get
        Set(ByVal Value As Integer)
            m_GroupPV = Value
        End Set
    End Property
    ''' <summary>
    ''' Created per group, so ExtendedProperties is not Nothing by default. Browsable(False) on the
    ''' property keeps it out of property grids.
    ''' </summary>
    Private m_ExtendedProperties As New GenericProperties

    Public Overrides Function ToString() As String
        Return m_GroupName
    End Function
    <System.ComponentModel.Browsable(False)> Property ExtendedProperties() As GenericProperties
        Get
            Return m_ExtendedProperties
        End Get
        Set(ByVal Value As GenericProperties)
            m_ExtendedProperties = Value
        End Set
    End Property

End Class

<Serializable()> Public Class ElementGroups
    Inherits CollectionBase
    Default Public Property Item(ByVal index As Integer) As ElementGroup
        Get
            Return CType(InnerList.Item(index), ElementGroup)
        End Get
        Set(ByVal Value As ElementGroup)
            InnerList.Item(index) = Value
        End Set

    End Property
    Public Sub Add(ByRef value As ElementGroup)
        InnerList.Add(value)
    End Sub
    Public Sub Remove(ByRef value As ElementGroup)
        InnerList.Remove(value)
    End Sub
End Class
