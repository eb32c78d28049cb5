''' <summary>
''' Holds two small spell-check data types: SpellCheckResult carries a canceled flag and the
''' resulting text, and ChangeAllItem pairs a misspelled word with its replacement. The spell-check
''' form adds a ChangeAllItem to the shared change-all list when the user picks Change All. Later
''' checks compare each new bad word with BadWord and put NewWord in its place without asking the
''' user.
''' </summary>
Public Class SpellCheckResult
    Public Property Canceled() As Boolean
        Get
            Return Me._canceled
        End Get
        Set(ByVal value As Boolean)
            Me._canceled = value
        End Set
    End Property
    Private _canceled As Boolean
    Public Property CheckedText() As String
        Get
            Return Me._checkedText
        End Get
        Set(ByVal value As String)
            Me._checkedText = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so reading it before any assignment yields
    ''' empty text.
    ''' </summary>
    Private _checkedText As String = String.Empty
End Class

Public Class ChangeAllItem
    Implements IDisposable

    ''' <summary>
    ''' Every string field starts empty so that BadWord comparisons never see Nothing, and Index
    ''' stays 0 until set.
    ''' </summary>
    Public Sub New()
        m_strBadWord = String.Empty
        m_strNewWord = String.Empty
        m_strKey = String.Empty
    End Sub

    Public Property Index() As Integer
        Get
            Return m_intIndex
        End Get
        Set(ByVal Value As Integer)
            m_intIndex = Value
        End Set
    End Property
    Public Property Key() As String
        Get
            Return m_strKey
        End Get
        Set(ByVal Value As String)
            m_strKey = Value
        End Set
    End Property

    Private m_strBadWord As String
    Public Property BadWord() As String
        Get
            Return m_strBadWord
        End Get
        Set(ByVal Value As String)
            m_strBadWord = Value
        End Set
    End Property
    Private m_strNewWord As String
    Public Property NewWord() As String
        Get
            Return m_strNewWord
        End Get
        Set(ByVal Value As String)
            m_strNewWord = Value
        End Set
    End Property
    Private m_intIndex As Integer
    Private m_strKey As String

    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Nothing is released here; only the flag is set, so repeated calls do no further work.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
