' Stand-in for Keyoti.RapidSpell.RapidSpellChecker and the small types around it (BadWord,
' WordOccurrence, NoCurrentBadWordException, LanguageType, SuggestionsMethodType, UnderlineStyle,
' Options.UserOptions.StorageType), a commercial library that can't be had here. The checking is
' handed on to WeCantSpell.Hunspell with Hunspell .dic/.aff files (Debian's hunspell-* packages).
Imports System.IO
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace Keyoti.RapidSpell

    ''' <summary>
    ''' The language of a dictionary. Words are found the same way for each.
    ''' </summary>
    Public Enum LanguageType
        English
    End Enum

    Public Enum SuggestionsMethodType
        PhoneticSuggestions
    End Enum

    Public Enum UnderlineStyle
        Solid
    End Enum

    ''' <summary>
    ''' A word of a text with its place: EndPosition is the index just after the word.
    ''' </summary>
    Public Class WordOccurrence
        Private ReadOnly _word As String
        Private ReadOnly _startPosition As Integer

        Public Sub New(ByVal word As String, ByVal startPosition As Integer)
            _word = word
            _startPosition = startPosition
        End Sub

        Public Function GetWord() As String
            Return _word
        End Function

        Public ReadOnly Property StartPosition() As Integer
            Get
                Return _startPosition
            End Get
        End Property

        Public ReadOnly Property EndPosition() As Integer
            Get
                Return _startPosition + _word.Length
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A misspelled word of the checked text.
    ''' </summary>
    Public Class BadWord
        Inherits WordOccurrence

        Public Sub New(ByVal word As String, ByVal startPosition As Integer)
            MyBase.New(word, startPosition)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when a member needs the current bad word and there is none.
    ''' </summary>
    Public Class NoCurrentBadWordException
        Inherits Exception

        Public Sub New()
            MyBase.New("There is no current bad word.")
        End Sub
    End Class

    ''' <summary>
    ''' The words a user added, kept one a line in a text file (or in memory when there is no
    ''' file). Every checker using the same file sees the same words.
    ''' </summary>
    Public Class UserDictionary
        Private Shared ReadOnly WordSets As New Dictionary(Of String, HashSet(Of String))
        Private ReadOnly _filePath As String

        Public Sub New(ByVal filePath As String)
            _filePath = If(filePath, String.Empty)
        End Sub

        Friend ReadOnly Property Words() As HashSet(Of String)
            Get
                Dim wordSet As HashSet(Of String) = Nothing
                If Not WordSets.TryGetValue(_filePath, wordSet) Then
                    wordSet = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    If _filePath <> String.Empty AndAlso File.Exists(_filePath) Then
                        wordSet.UnionWith(File.ReadAllLines(_filePath).Where(Function(w) w.Trim <> String.Empty))
                    End If
                    WordSets(_filePath) = wordSet
                End If
                Return wordSet
            End Get
        End Property

        ''' <summary>
        ''' Adds the word and appends it to the file.
        ''' </summary>
        Public Sub AddWord(ByVal word As String)
            If Words.Add(word) AndAlso _filePath <> String.Empty Then
                File.AppendAllText(_filePath, word & Environment.NewLine)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Finds the misspelled words of a text in order. Check reads the text, SetPosition moves the
    ''' place from which NextBadWord looks for the next word starting there or later.
    ''' </summary>
    Public Class RapidSpellChecker
        ''' <summary>
        ''' The dictionary used when DictFilePath is not set.
        ''' </summary>
        Public Const DefaultDictFilePath As String = "/usr/share/hunspell/en_US.dic"

        Private Shared ReadOnly WordLists As New Dictionary(Of String, WordList)
        Private Shared ReadOnly WordPattern As New Regex("[\p{L}\p{M}\d]+(?:['’][\p{L}\p{M}\d]+)*")

        Private _text As String = String.Empty
        Private _position As Integer
        Private _currentBadWord As BadWord
        Private _userDictionaryFile As String
        Private _userDictionary As New UserDictionary(Nothing)

        Public Property DictFilePath() As String
        Public Property LanguageParser() As LanguageType = LanguageType.English
        Public Property IgnoreList() As ArrayList = New ArrayList

        ''' <summary>
        ''' The file of the user's own words; setting it loads them.
        ''' </summary>
        Public Property UserDictionaryFile() As String
            Get
                Return _userDictionaryFile
            End Get
            Set(ByVal value As String)
                _userDictionaryFile = value
                _userDictionary = New UserDictionary(value)
            End Set
        End Property

        Public ReadOnly Property userDictionary() As UserDictionary
            Get
                Return _userDictionary
            End Get
        End Property

        ''' <summary>
        ''' Reads a text to check and starts again at its beginning.
        ''' </summary>
        Public Sub Check(ByVal text As String)
            _text = If(text, String.Empty)
            _position = 0
            _currentBadWord = Nothing
            GetWordList()
        End Sub

        Public Sub SetPosition(ByVal position As Integer)
            _position = position
        End Sub

        ''' <summary>
        ''' The first bad word starting at or after the position, or Nothing when there is none.
        ''' The position then moves past it.
        ''' </summary>
        Public Function NextBadWord() As BadWord
            _currentBadWord = FindBadWords(_text).FirstOrDefault(Function(w) w.StartPosition >= _position)
            If _currentBadWord IsNot Nothing Then _position = _currentBadWord.EndPosition
            Return _currentBadWord
        End Function

        Public Function CurrentBadWord() As BadWord
            If _currentBadWord Is Nothing Then Throw New NoCurrentBadWordException()
            Return _currentBadWord
        End Function

        ''' <summary>
        ''' The dictionary's suggestions for the current bad word.
        ''' </summary>
        Public Function FindSuggestions() As ArrayList
            Return FindSuggestions(CurrentBadWord().GetWord)
        End Function

        Friend Function FindSuggestions(ByVal word As String) As ArrayList
            Return New ArrayList(GetWordList().Suggest(word.Replace("’"c, "'"c)).ToArray())
        End Function

        ''' <summary>
        ''' Every misspelled word of a text in order. Words with digits, words of the ignore list
        ''' and of the user dictionary pass.
        ''' </summary>
        Public Function FindBadWords(ByVal text As String) As List(Of BadWord)
            Dim words As WordList = GetWordList()
            Dim badWords As New List(Of BadWord)
            For Each found As Match In WordPattern.Matches(If(text, String.Empty))
                Dim word As String = found.Value
                If Not word.Any(AddressOf Char.IsDigit) AndAlso Not IgnoreList.Contains(word) _
                    AndAlso Not _userDictionary.Words.Contains(word) AndAlso Not words.Check(word.Replace("’"c, "'"c)) Then
                    badWords.Add(New BadWord(word, found.Index))
                End If
            Next
            Return badWords
        End Function

        Private Function GetWordList() As WordList
            Dim path As String = If(String.IsNullOrEmpty(DictFilePath), DefaultDictFilePath, DictFilePath)
            Dim words As WordList = Nothing
            If Not WordLists.TryGetValue(path, words) Then
                words = WordList.CreateFromFiles(path, IO.Path.ChangeExtension(path, ".aff"))
                WordLists(path) = words
            End If
            Return words
        End Function
    End Class

End Namespace

Namespace Keyoti.RapidSpell.Options
    Public Class UserOptions
        Public Enum StorageType
            Xml
        End Enum
    End Class
End Namespace
