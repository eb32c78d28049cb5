''' <summary>
''' Holds one entry's answer, clue, optional picture, position index and requested column, all
''' filled in by the constructor. The column request arrives as text. "Any", or any text that does
''' not parse as an integer, leaves Column at its default of 0, while "3" gives Column 3.
''' </summary>
Public Class CallItem


    Private _index As Integer
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(value As Integer)
            _index = value
        End Set
    End Property


    ''' <summary>
    ''' Starts empty rather than Nothing, but the constructor then replaces it with whatever is
    ''' passed, including Nothing.
    ''' </summary>
    Private _answer As String = System.String.Empty
    Public Property Answer() As String
        Get
            Return _answer
        End Get
        Set(value As String)
            _answer = value
        End Set
    End Property

    Private _clue As String = System.String.Empty
    Public Property Clue() As String
        Get
            Return _clue
        End Get
        Set(value As String)
            _clue = value
        End Set
    End Property

    Private _picture As Image
    Public Property Picture() As Image
        Get
            Return _picture
        End Get
        Set(value As Image)
            _picture = value
        End Set
    End Property


    Private _column As Integer
    Public Property Column() As Integer
        Get
            Return _column
        End Get
        Set(value As Integer)
            _column = value
        End Set
    End Property

    Public Sub New(ByVal answer As String, ByVal clue As String, ByVal picture As Image, ByVal selectedColumn As String, ByVal index As Integer)
        Me.Index = index
        Me.Answer = answer
        Me.Clue = clue
        Me.Picture = picture

        Dim columnValue As Integer
        ' AndAlso skips the parse for "Any", and a failed TryParse leaves Column untouched.
        If selectedColumn <> "Any" AndAlso Integer.TryParse(selectedColumn, columnValue) Then
            Me.Column = columnValue
        End If
    End Sub


End Class
