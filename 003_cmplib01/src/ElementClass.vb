''' <summary>
''' Describes a named class of elements with a free-text description. ToString returns the name, or
''' Nothing while it is unset, so list controls show it. Clone makes an independent deep copy by
''' writing the object to an in-memory stream with BinaryFormatter and reading it back.
''' </summary>
<Serializable()> _
Public Class ElementClass
    Implements ICloneable

    Private Shared mCID As Int32
    Private m_ID As Int32
    Private m_ElementClassName As String
    Private m_ElementClassDescription As String


    Private m_Properties As String

  

    ' Support cloning of an ElementClass
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim X As New ElementClass
        Dim BF As Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declare the binary formater thing
        Dim MS As New System.IO.MemoryStream(1000)
        Dim defContext As Runtime.Serialization.StreamingContext = New Runtime.Serialization.StreamingContext( _
                                Runtime.Serialization.StreamingContextStates.Clone)
        BF = New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, defContext)
        BF.Serialize(MS, Me)
        ' Serialize leaves the stream positioned at its end. Without this rewind, Deserialize
        ' finds no data and throws.
        MS.Seek(0, System.IO.SeekOrigin.Begin)
        ' Replaces the placeholder X with the deserialized copy.
        X = BF.Deserialize(MS)
        MS.Close()
        Return X

    End Function

    Public Overrides Function ToString() As String
        Return m_ElementClassName
    End Function

    Public Property ElementClassName() As String
        Get
            Return m_ElementClassName
        End Get
        Set(ByVal Value As String)
            m_ElementClassName = Value
        End Set
    End Property

    Public Property ElementClassDescription() As String
        Get
            Return m_ElementClassDescription
        End Get
        Set(ByVal Value As String)
            m_ElementClassDescription = Value
        End Set
    End Property
End Class
