''' <summary>
''' Very basic class that holds the name, id, point cost and element class info for an element option.
''' </summary>
<Serializable()> Public Class ElementOptionType
    Implements ICloneable

    ''' <summary>
    ''' Stored as given; nothing in this class assigns it or checks it for uniqueness.
    ''' </summary>
    Private m_ElementOptionTypeID As Integer
    Private m_ElementOptionTypeName As String
    Private m_ElementClassName As String
    ''' <summary>
    ''' Point cost of the option type. ElementOption carries its own separate
    ''' ElementOptionPointCost, and that is the value Element.TotalCost sums.
    ''' </summary>
    Private m_ElementPointCost As Integer

    ' Support cloning of an ElementOptionType
    Function Clone() As Object Implements System.ICloneable.Clone
        ' Deep copy made by serializing Me to a memory stream and deserializing it. The new object
        ' made here is only overwritten.
        Dim X As New ElementOptionType
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        ' Passing Nothing as the surrogate selector means every type in the graph must itself be
        ' marked Serializable, or Serialize throws SerializationException.
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X

    End Function

    Public Overrides Function ToString() As String
        ' Lets lists and combo boxes bound to option types show the name.
        Return m_ElementOptionTypeName
    End Function


    Public Property ElementOptionTypeID() As Int32
        Get
            Return m_ElementOptionTypeID
        End Get
        Set(ByVal Value As Int32)
            m_ElementOptionTypeID = Value
        End Set
    End Property

    Public Property ElementOptionTypeName() As String
        Get
            Return m_ElementOptionTypeName
        End Get
        Set(ByVal Value As String)
            m_ElementOptionTypeName = Value
        End Set
    End Property

    ''' <summary>
    ''' Class name kept as plain text; this class never compares it against any ElementClass.
    ''' </summary>
    Public Property ElementClassName() As String
        Get
            Return m_ElementClassName
        End Get
        Set(ByVal Value As String)
            m_ElementClassName = Value
        End Set
    End Property


    Public Property ElementPointCost() As Integer
        Get
            Return m_ElementPointCost
        End Get
        Set(ByVal Value As Integer)
            m_ElementPointCost = Value
        End Set
    End Property
End Class
''' <summary>
''' Defines a collection of ElementOptionTypes.
''' </summary>
<Serializable()> Public Class ElementOptionTypes
    Inherits CollectionBase
    Implements ICloneable

    ' Support cloning of an ElementOptionTypes collection
    Function Clone() As Object Implements System.ICloneable.Clone
        ' Each contained ElementOptionType is copied as a new object, so edits to the clone's
        ' entries leave the original intact.
        Dim X As New ElementOptionTypes
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function

    Sub Add(ByVal value As ElementOptionType)

        ' Added straight to InnerList, bypassing CollectionBase validation hooks, so Nothing and
        ' duplicates are stored as given.
        InnerList.Add(value)
    End Sub


    Default Public Property Item(ByVal index As Integer) As ElementOptionType
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal Value As ElementOptionType)
            InnerList(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Removes the first entry that is the same instance as value. An absent value leaves the list
    ''' unchanged.
    ''' </summary>
    Sub remove(ByVal value As ElementOptionType)
        InnerList.Remove(value)
    End Sub
End Class
''' <summary>
''' Defines an option instance - A type with an added count.
''' Extension of elementOptionType class.
''' </summary>
<Serializable()> Public Class ElementOption
    Implements ICloneable

    Private m_ElementOptionTypeName As String
    ''' <summary>
    ''' Separate text copy of a class name; no link to an ElementOptionType object is kept.
    ''' </summary>
    Private m_ElementOptionClassName As String
    ''' <summary>
    ''' Per-unit price of the option. Element.TotalCost multiplies it by the element's Count, so a
    ''' cost of 5 on an element with Count 4 adds 20.
    ''' </summary>
    Private m_ElementOptionPointCost As Integer
    ''' <summary>
    ''' Starts at 1 rather than 0, so a new option counts once. Element.TotalCost does not read this
    ''' count.
    ''' </summary>
    Private m_ElementOptionCount As Integer = 1

    ' Support cloning of an ElementOption
    Function Clone() As Object Implements System.ICloneable.Clone
        ' Same serialization round trip as the other Clone methods. An ElementOption holds only
        ' strings and integers, so its copy shares no mutable state with the source.
        Dim X As New ElementOption
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X

    End Function

    Public Overrides Function ToString() As String
        ' Shows the option type name, or Nothing for an option whose name was never set.
        Return m_ElementOptionTypeName
    End Function

    Public Property ElementOptionTypeName() As String
        Get
            Return m_ElementOptionTypeName
        End Get
        Set(ByVal Value As String)
            m_ElementOptionTypeName = Value
        End Set
    End Property

    Public Property ElementOptionClassName() As String
        Get
            Return m_ElementOptionClassName
        End Get
        Set(ByVal Value As String)
            m_ElementOptionClassName = Value
        End Set
    End Property

    Public Property ElementOptionPointCost() As Integer
        Get
            Return m_ElementOptionPointCost
        End Get
        Set(ByVal Value As Integer)
            m_ElementOptionPointCost = Value
        End Set
    End Property

    Public Property ElementOptionCount() As Integer
        Get
            Return m_ElementOptionCount
        End Get
        Set(ByVal Value As Integer)
            m_ElementOptionCount = Value
        End Set
    End Property
   
End Class

''' <summary>
''' Defines a collection of ElementOptions.
''' </summary>
<Serializable()> Public Class ElementOptions
    Inherits CollectionBase
    Implements ICloneable

    ' Support cloning of an ElementOptions collection
    Function Clone() As Object Implements System.ICloneable.Clone
        ' Element.Options holds one of these. Cloning it gives an element-independent list whose
        ' ElementOption entries are also new objects.
        Dim X As New ElementOptions
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        X = BF.Deserialize(MS)
        MS.Close()
        Return X
    End Function


    ''' <summary>
    ''' Returns the stored object itself, so editing it changes the option inside the element that
    ''' owns this list.
    ''' </summary>
    Default Public Property item(ByVal index As Integer) As ElementOption
        Get
            Return InnerList.Item(index)
        End Get
        Set(ByVal Value As ElementOption)
            InnerList(index) = Value
        End Set
    End Property
    Sub Add(ByVal Value As ElementOption)

        ' When this list is an element's Options, adding here changes that element's TotalCost at
        ' once, because TotalCost iterates this same list on each call.
        InnerList.Add(Value)
    End Sub
    Sub remove(ByVal Value As ElementOption)
        ' Removes the first reference-equal match; an option not in the list is ignored.
        InnerList.Remove(Value)
    End Sub
End Class
