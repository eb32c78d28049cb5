Imports System.IO
Imports Keyoti.RapidSpell

    ''' <summary>
''' The spelling check of the word lists: which dictionary is used (the Hunspell dictionaries in
''' DictionaryFolder, named as AppSettings.SpellingDictionaryName names them), the lists shared by
''' every spelling dialog (Ignore All, Change All), and the check of one text through FormSpellCheck.
''' </summary>
Public Module SpellingUtilities

    ''' <summary>
    ''' Where the Hunspell dictionaries (name.dic with name.aff) are installed.
    ''' </summary>
    Public Const DictionaryFolder As String = "/usr/share/hunspell"
    Public Const DefaultDictionaryName As String = "English (U.S.)"

    ' The dictionaries on offer: the name shown and its Hunspell file name (language_COUNTRY).
    Private ReadOnly DictionaryNames As String() = {"English (U.S.)", "English (U.K.)"}
    Private ReadOnly DictionaryFiles As String() = {"en_US", "en_GB"}

    ''' <summary>
    ''' Words the user chose Ignore All for, for the rest of the session.
    ''' </summary>
    Public Property IgnoreList() As New ArrayList

    ''' <summary>
    ''' Replacements the user chose Change All for, for the rest of the session.
    ''' </summary>
    Public Property ChangeAllList() As New List(Of ChangeAllItem)

    ''' <summary>
    ''' The .dic file of the dictionary chosen in the options.
    ''' </summary>
    Public ReadOnly Property DictionaryFilePath() As String
        Get
            Return GetDictionaryFilePath(FormWorkspace.AppSettings.SpellingDictionaryName)
        End Get
    End Property

    Public ReadOnly Property LanguageType() As Keyoti.RapidSpell.LanguageType
        Get
            Return GetLanguageParser(FormWorkspace.AppSettings.SpellingDictionaryName)
        End Get
    End Property

    ''' <summary>
    ''' The file of the words the user added, in the application data folder.
    ''' </summary>
    Public ReadOnly Property UserDictionaryFilePath() As String
        Get
            Return Path.Combine(FileUtilities.AcquireApplicationDataPath, "UserDictionary.txt")
        End Get
    End Property

    ''' <summary>
    ''' The names of the dictionaries whose files are installed.
    ''' </summary>
    Public Function GetAvailableSpellCheckDictionaries() As ArrayList
        Dim dictionaries As New ArrayList
        For i As Integer = 0 To DictionaryNames.Length - 1
            If File.Exists(Path.Combine(DictionaryFolder, DictionaryFiles(i) & ".dic")) Then dictionaries.Add(DictionaryNames(i))
        Next
        Return dictionaries
    End Function

    Public Function IsValidDictionary(ByVal dictionaryName As String) As Boolean
        Return GetAvailableSpellCheckDictionaries.Contains(dictionaryName)
    End Function

    ''' <summary>
    ''' The .dic file of a dictionary; the default dictionary's for a name not installed.
    ''' </summary>
    Public Function GetDictionaryFilePath(ByVal dictionaryName As String) As String
        If Not IsValidDictionary(dictionaryName) Then dictionaryName = DefaultDictionaryName
        Return Path.Combine(DictionaryFolder, DictionaryFiles(Array.IndexOf(DictionaryNames, dictionaryName)) & ".dic")
    End Function

    ''' <summary>
    ''' Every dictionary on offer is an English one.
    ''' </summary>
    Public Function GetLanguageParser(ByVal dictionaryName As String) As Keyoti.RapidSpell.LanguageType
        Return Keyoti.RapidSpell.LanguageType.English
    End Function

    ''' <summary>
    ''' Loads the dictionary chosen in the options (AppSettings.SpellingDictionaryName), so the
    ''' first check does not wait for it.
    ''' </summary>
    Public Sub LoadSpellCheckDictionary()
        NewSpellChecker().Check(String.Empty)
    End Sub

    ''' <summary>
    ''' A checker on the chosen dictionary, the user dictionary and the ignore list.
    ''' </summary>
    Private Function NewSpellChecker() As RapidSpellChecker
        Dim checker As New RapidSpellChecker
        checker.DictFilePath = DictionaryFilePath
        checker.LanguageParser = LanguageType
        checker.UserDictionaryFile = UserDictionaryFilePath
        checker.IgnoreList = IgnoreList
        Return checker
    End Function

    ''' <summary>
    ''' A text is worth checking when it has a misspelled word.
    ''' </summary>
    Public Function PreSpellCheck(ByVal text As String) As Boolean
        If String.IsNullOrEmpty(text) Then Return False
        Dim checker As RapidSpellChecker = NewSpellChecker()
        checker.Check(text)
        Return checker.NextBadWord() IsNot Nothing
    End Function

    ''' <summary>
    ''' Walks the user through the misspelled words of a text in FormSpellCheck (shown only when
    ''' there is one). Returns the corrected text, or Canceled when the user cancelled.
    ''' </summary>
    Public Function SpellCheckItem(ByVal text As String) As SpellCheckResult
        Dim result As New SpellCheckResult
        result.CheckedText = text
        If PreSpellCheck(text) Then
            Using form As New FormSpellCheck(text)
                form.Spellchecker = NewSpellChecker()
                If form.ShowDialog() = DialogResult.OK Then
                    result.CheckedText = form.CheckedText
                Else
                    result.Canceled = True
                End If
            End Using
        End If
        Return result
    End Function

End Module
