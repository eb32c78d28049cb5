''' <summary>
''' Word-list game. AcquireData(gameName) returns the built-in word list of that name; any other name
''' gives an empty collection, the blank list that a user types or imports into. The lists have no
''' options.
''' </summary>
Public Class VocabularyGame
    Inherits Game

    ''' <summary>
    ''' The names of the built-in word lists, in the order a new-game list shows them.
    ''' </summary>
    Public Shared ReadOnly WordListNames() As String = {"Alphabet", "Antonyms", "Synonyms", "French", "Periodic Table", _
        "States and Capitals", "Countries and Capitals", "Plurals", "Past Tense", "Literary Terms", "Rhyming Words", _
        "Phonetic Alphabet"}

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each list module has its own AcquireData, so every call names its module.
    ''' </summary>
    Public Overrides Function AcquireData(ByVal gameName As String) As GameDataCollection
        Select Case gameName
            Case "Alphabet"
                Return Alphabet1.AcquireData()
            Case "Antonyms"
                Return Antonyms.AcquireData()
            Case "Synonyms"
                Return Synonyms.AcquireData()
            Case "French"
                Return French.AcquireData()
            Case "Periodic Table"
                Return PeriodicTable.AcquireData()
            Case "States and Capitals"
                Return StatesCapitals.AcquireData()
            Case "Countries and Capitals"
                Return CountriesCapitals.AcquireData()
            Case "Plurals"
                Return Plurals.AcquireData()
            Case "Past Tense"
                Return PastTense.AcquireData()
            Case "Literary Terms"
                Return LiteraryTerms.AcquireData()
            Case "Rhyming Words"
                Return RhymingWords.AcquireData()
            Case "Phonetic Alphabet"
                Return PhoneticAlphabet.AcquireData()
            Case Else
                Return MyBase.AcquireData(gameName)
        End Select
    End Function

End Class
