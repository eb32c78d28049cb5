''' <summary>
''' Holds the data for one telling-time item: a number, question and answer text, a tag,
''' clock-related integers and a clock type. No logic works on these values; every property simply
''' stores what callers assign. Clone gives an independent copy, and Dispose only records that it
''' ran.
''' </summary>
Public Class TellingTimeValueSet
    Implements ICloneable, IDisposable
    Private _numericValue As Integer
    Private _question As String
    Private _answer As String
    ''' <summary>
    ''' Tag starts as String.Empty, while Question and Answer start as Nothing, so callers can use
    ''' Tag without a null check.
    ''' </summary>
    Private _tag As String = String.Empty
    Private _minutes As Integer
    Private _hour As Integer
    Private _conversion As Integer
    Private _clockFace As Integer
    Private _clockType As TimeClockEnumeration

#Region "Properties"
    Public Property NumericValue() As Integer
        Get
            Return _numericValue
        End Get
        Set(ByVal value As Integer)
            _numericValue = value
        End Set
    End Property
    Public Property Question() As String
        Get
            Return _question
        End Get
        Set(ByVal value As String)
            _question = value
        End Set
    End Property
    Public Property Answer() As String
        Get
            Return _answer
        End Get
        Set(ByVal value As String)
            _answer = value
        End Set
    End Property
    Public Property Tag() As String
        Get
            Return _tag
        End Get
        Set(ByVal value As String)
            _tag = value
        End Set
    End Property

    Public Property Minutes() As Integer
        Get
            Return _minutes
        End Get
        Set(ByVal value As Integer)
            _minutes = value
        End Set
    End Property
    Public Property Hour() As Integer
        Get
            Return _hour
        End Get
        Set(ByVal value As Integer)
            _hour = value
        End Set
    End Property
    Public Property Conversion() As Integer
        Get
            Return _conversion
        End Get
        Set(ByVal value As Integer)
            _conversion = value
        End Set
    End Property
    Public Property ClockFace() As Integer
        Get
            Return _clockFace
        End Get
        Set(ByVal value As Integer)
            _clockFace = value
        End Set
    End Property
    Public Property ClockType() As TimeClockEnumeration
        Get
            Return _clockType
        End Get
        Set(ByVal value As TimeClockEnumeration)
            _clockType = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' MemberwiseClone copies every field. All fields are value types, enums or immutable Strings,
    ''' so changing the clone never changes the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Copy As TellingTimeValueSet = DirectCast(Me.MemberwiseClone, TellingTimeValueSet)
        Return Copy
    End Function

    ''' <summary>
    ''' Dispose only sets this flag, because the disposing branch is empty. Repeated calls have no
    ''' further effect.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls
    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' Calls the shared disposal path with disposing True, then stops the garbage collector
        ' from finalizing the object.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
