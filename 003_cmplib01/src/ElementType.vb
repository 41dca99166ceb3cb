''' <summary>
''' Defines a kind of element: its class name, point value, move speed and move class, name and
''' description. GroupableElement's constructor copies the name, description and point value from
''' one of these, so an ElementType serves as the template for element instances. Clone produces an
''' independent deep copy through a BinaryFormatter round trip in memory.
''' </summary>
<Serializable()> Public Class ElementType
    Implements ICloneable

    Private Shared mCID As Int32
    Private m_ID As Int32
    Private m_ElementClassName As String
    Private m_ElementPointValue As Int32
    Private m_ElementTypeName As String
    Private m_ElementMoveSpeed As Int32
    Private m_ElementMoveClassID As Int32
    Private m_ElementDescription As String


    Private m_Properties As String

    ' Support cloning of an ElementType
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New ElementType
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        ' BinaryFormatter rebuilds the copy without running a constructor, so the copy holds
        ' exactly the serialized field values.
        X = BF.Deserialize(MS)
        MS.Close()
        Return X

    End Function

    Public Overrides Function ToString() As String
        ' Returns Nothing for a type whose name was never set.
        Return m_ElementTypeName
    End Function

    Public Property ElementClassName() As String
        Get
            Return m_ElementClassName
        End Get
        Set(ByVal Value As String)
            m_ElementClassName = Value
        End Set
    End Property

    ''' <summary>
    ''' Copied into Description of elements built from this type.
    ''' </summary>
    Public Property ElementDescription() As String
        Get
            Return m_ElementDescription
        End Get
        Set(ByVal Value As String)
            m_ElementDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' GroupableElement copies this into both the instance's ElementName and its ElementTypeName.
    ''' </summary>
    Public Property ElementTypeName() As String
        Get
            Return m_ElementTypeName
        End Get
        Set(ByVal Value As String)
            m_ElementTypeName = Value
        End Set
    End Property

    Public Property ElementMoveSpeed() As Int32
        Get
            Return m_ElementMoveSpeed
        End Get
        Set(ByVal Value As Int32)
            m_ElementMoveSpeed = Value
        End Set
    End Property

    ''' <summary>
    ''' Becomes ElementBaseCost of a GroupableElement built from this type, and so the per-unit base
    ''' in Element.TotalCost.
    ''' </summary>
    Public Property ElementPointValue() As Int32
        Get
            Return m_ElementPointValue
        End Get
        Set(ByVal Value As Int32)
            m_ElementPointValue = Value
        End Set
    End Property

    Public Property ElementMoveClassID() As Int32
        Get
            Return m_ElementMoveClassID
        End Get
        Set(ByVal Value As Int32)
            m_ElementMoveClassID = Value
        End Set
    End Property
End Class
