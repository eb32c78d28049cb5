''' <summary>
''' Plain data holders with no validation or conversion. LegacyDataItem pairs a question with an
''' answer under an index. LegacyDataColumn groups such items under a header and an index.
''' LegacyPropertyItem keeps a name, a type and a value, all as strings.
''' </summary>
Public Class LegacyDataItem

    Private _index As Integer


    ''' <summary>
    ''' Initialised to empty so readers get an empty string, not Nothing, before any assignment.
    ''' </summary>
    Private _question As String = String.Empty
    Private _answer As String = String.Empty

    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property


    Public Property Question() As String
        Get
            Return _question
        End Get
        Set(ByVal Value As String)
            _question = Value
        End Set
    End Property


    Public Property Answer() As String
        Get
            Return _answer
        End Get
        Set(ByVal Value As String)
            _answer = Value
        End Set
    End Property

End Class

Public Class LegacyDataColumn

    Private _index As Integer
    ''' <summary>
    ''' Has no initialiser, so Header returns Nothing until set. The string fields of the other two
    ''' classes start empty instead.
    ''' </summary>
    Private _header As String


    ''' <summary>
    ''' Created with the column and exposed read-only, so callers can add items but cannot swap in
    ''' another collection.
    ''' </summary>
    Private _dataItems As New ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of LegacyDataItem)

    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property


    Public Property Header() As String
        Get
            Return _header
        End Get
        Set(ByVal Value As String)
            _header = Value
        End Set
    End Property


    Public ReadOnly Property DataItems() As ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of LegacyDataItem)
        Get
            Return _dataItems
        End Get
    End Property

End Class


Public Class LegacyPropertyItem

    ''' <summary>
    ''' All three fields start empty rather than Nothing.
    ''' </summary>
    Private _name As String = String.Empty
    Private _propertyType As String = String.Empty
    ''' <summary>
    ''' Stored as text. PropertyType is just a string beside it, and nothing here converts the value
    ''' to that type.
    ''' </summary>
    Private _propertyValue As String = String.Empty

    Public Property PropertyName() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property


    Public Property PropertyType() As String
        Get
            Return _propertyType
        End Get
        Set(ByVal Value As String)
            _propertyType = Value
        End Set
    End Property


    Public Property PropertyValue() As String
        Get
            Return _propertyValue
        End Get
        Set(ByVal Value As String)
            _propertyValue = Value
        End Set
    End Property

End Class
