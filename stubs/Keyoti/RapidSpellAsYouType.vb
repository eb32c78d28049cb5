' Stand-in for Keyoti.RapidSpell.RapidSpellAsYouType (a commercial library that can't be had
' here): while CheckAsYouType is on, the grid's spelling cells and their editing text box mark the
' misspelled words (see Grid.vb), and GetSuggestionsToolStripItems offers the suggestions for the
' word at the caret. The checking is a RapidSpellChecker (WeCantSpell.Hunspell).
Imports System.ComponentModel

Namespace Keyoti.RapidSpell

    Public Class RapidSpellAsYouType
        Inherits Component

        Private ReadOnly _checker As New RapidSpellChecker
        Private _checkAsYouType As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ' Settings the designer sets; the stand-in keeps them without acting on them.
        Public Property AddMenuText() As String = "Add"
        Public Property AllowAnyCase() As Boolean
        Public Property AllowMixedCase() As Boolean
        Public Property AutoCorrectEnabled() As Boolean
        Public Property CheckCompoundWords() As Boolean
        Public Property CheckDisabledTextBoxes() As Boolean
        Public Property CheckReadOnlyTextBoxes() As Boolean
        Public Property ConsiderationRange() As Integer
        Public Property ContextMenuStripEnabled() As Boolean
        Public Property FindCapitalizedSuggestions() As Boolean
        Public Property GUILanguage() As LanguageType
        Public Property IgnoreAllMenuText() As String = "Ignore All"
        Public Property IgnoreCapitalizedWords() As Boolean
        Public Property IgnoreIncorrectSentenceCapitalization() As Boolean
        Public Property IgnoreInEnglishLowerCaseI() As Boolean
        Public Property IgnoreMenuText() As String
        Public Property IgnoreURLsAndEmailAddresses() As Boolean
        Public Property IgnoreWordsWithDigits() As Boolean
        Public Property IgnoreXML() As Boolean
        Public Property IncludeUserDictionaryInSuggestions() As Boolean
        Public Property LookIntoHyphenatedText() As Boolean
        Public Property OptionsEnabled() As Boolean
        Public Property OptionsFileName() As String
        Public Property OptionsStorageLocation() As Options.UserOptions.StorageType
        Public Property RemoveDuplicateWordText() As String
        Public Property SeparateHyphenWords() As Boolean
        Public Property ShowAddMenuOption() As Boolean = True
        Public Property ShowCutCopyPasteMenuOnTextBoxBase() As Boolean
        Public Property ShowSuggestionsContextMenu() As Boolean
        Public Property ShowSuggestionsWhenTextIsSelected() As Boolean
        Public Property SuggestionsMethod() As SuggestionsMethodType
        Public Property SuggestSplitWords() As Boolean
        Public Property TextComponent() As Object
        Public Property UnderlineColor() As Color = Color.Red
        Public Property UnderlineStyle() As UnderlineStyle
        Public Property UpdateAllTextBoxes() As Boolean
        Public Property V2Parser() As Boolean
        Public Property WarnDuplicates() As Boolean

        ''' <summary>
        ''' The text box being edited (the grid manager sets it to the cell's editing control).
        ''' </summary>
        Public Property TextBoxBase() As TextBoxBase

        ''' <summary>
        ''' The grid whose cells are marked (set by Grid.DataGridView_AYT_Manager).
        ''' </summary>
        Public Property DataGridView() As DataGridView

        Public Property CheckAsYouType() As Boolean
            Get
                Return _checkAsYouType
            End Get
            Set(ByVal value As Boolean)
                _checkAsYouType = value
                ForceCheckAll()
            End Set
        End Property

        Public Property DictFilePath() As String
            Get
                Return _checker.DictFilePath
            End Get
            Set(ByVal value As String)
                _checker.DictFilePath = value
                ForceCheckAll()
            End Set
        End Property

        Public Property LanguageParser() As LanguageType
            Get
                Return _checker.LanguageParser
            End Get
            Set(ByVal value As LanguageType)
                _checker.LanguageParser = value
            End Set
        End Property

        Public Property UserDictionaryFile() As String
            Get
                Return _checker.UserDictionaryFile
            End Get
            Set(ByVal value As String)
                _checker.UserDictionaryFile = value
            End Set
        End Property

        ''' <summary>
        ''' The misspelled words of a text that are marked, none while CheckAsYouType is off.
        ''' </summary>
        Public Function FindBadWords(ByVal text As String) As List(Of BadWord)
            If Not CheckAsYouType OrElse String.IsNullOrEmpty(text) Then Return New List(Of BadWord)
            Return _checker.FindBadWords(text)
        End Function

        ''' <summary>
        ''' Marks again every word of the grid and the text box.
        ''' </summary>
        Public Sub ForceCheckAll()
            If DataGridView IsNot Nothing Then DataGridView.Invalidate()
            If TextBoxBase IsNot Nothing Then TextBoxBase.Invalidate()
        End Sub

        Public Sub ClearAllHighlights()
            ForceCheckAll()
        End Sub

        ''' <summary>
        ''' Lets go of the text box; its marks go.
        ''' </summary>
        Public Sub RemoveAllTextComponents()
            Dim box As TextBoxBase = TextBoxBase
            TextBoxBase = Nothing
            If box IsNot Nothing Then box.Invalidate()
        End Sub

        ''' <summary>
        ''' Menu items for the misspelled word at the text box's caret: its suggestions (a click
        ''' puts one in its place), then Ignore All and Add. Nothing when the word is not misspelled.
        ''' </summary>
        Public Function GetSuggestionsToolStripItems() As ToolStripItem()
            Dim box As TextBoxBase = TextBoxBase
            If box Is Nothing Then Return Nothing
            Dim caret As Integer = box.SelectionStart
            Dim badWord As BadWord = FindBadWords(box.Text).FirstOrDefault(Function(w) caret >= w.StartPosition AndAlso caret <= w.EndPosition)
            If badWord Is Nothing Then Return Nothing

            Dim word As String = badWord.GetWord
            Dim items As New List(Of ToolStripItem)
            For Each suggestion As String In _checker.FindSuggestions(word).Cast(Of String).Take(8)
                items.Add(New ToolStripMenuItem(suggestion, Nothing,
                    Sub()
                        box.Select(badWord.StartPosition, word.Length)
                        box.SelectedText = suggestion
                    End Sub))
            Next
            If items.Count = 0 Then items.Add(New ToolStripMenuItem("No suggestions") With {.Enabled = False})
            items.Add(New ToolStripSeparator)
            items.Add(New ToolStripMenuItem(IgnoreAllMenuText, Nothing,
                Sub()
                    _checker.IgnoreList.Add(word)
                    ForceCheckAll()
                End Sub))
            If ShowAddMenuOption Then
                items.Add(New ToolStripMenuItem(AddMenuText, Nothing,
                    Sub()
                        _checker.userDictionary.AddWord(word)
                        ForceCheckAll()
                    End Sub))
            End If
            Return items.ToArray
        End Function
    End Class

End Namespace
