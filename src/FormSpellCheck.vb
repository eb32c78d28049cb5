Imports Keyoti.RapidSpell

''' <summary>
''' Spelling dialog that edits TextBoxCheck in place. Each action clears the current highlight,
''' moves m_StartPosition and calls CheckString again. When no misspelled word is left, CheckedText
''' holds the final text and DialogResult is OK.
''' </summary>
Public Class FormSpellCheck

#Region "variables"
    Private m_BadWord As Keyoti.RapidSpell.BadWord
    Private m_NewWord As String
    Private m_StartPosition As Integer
#End Region

#Region "properties"
    Public Property Spellchecker() As Keyoti.RapidSpell.RapidSpellChecker
        Get
            Return Me._spellchecker
        End Get
        Set(ByVal value As Keyoti.RapidSpell.RapidSpellChecker)
            Me._spellchecker = value
        End Set
    End Property
    ''' <summary>
    ''' A default checker exists from construction, so CheckString works even if the caller never
    ''' sets Spellchecker.
    ''' </summary>
    Private _spellchecker As New Keyoti.RapidSpell.RapidSpellChecker
    Private _checkedText As String
    Public Property CheckedText() As String
        Get
            Return Me._checkedText
        End Get
        Set(ByVal value As String)
            Me._checkedText = value
        End Set
    End Property
    Private _dataGrid As DataGridView
    Public Property DataGrid() As DataGridView
        Get
            Return _dataGrid
        End Get
        Set(ByVal value As DataGridView)
            _dataGrid = value
        End Set
    End Property
#End Region

#Region "constructor"
    Public Sub New(ByVal textToBeChecked As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Font = FormWorkspace.Font
        ' The text box is what gets checked and edited. CheckedText keeps the untouched input
        ' until the check completes.
        Me.TextBoxCheck.Text = textToBeChecked
        Me.CheckedText = textToBeChecked

    End Sub
#End Region

#Region "form events"
    Private Sub FormSpellCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'start checking the text
        CheckString()
    End Sub
#End Region

#Region "method to check the string"
    ''' <summary>
    ''' The whole text is checked again on every call, and SetPosition skips what was already
    ''' handled. So m_StartPosition is the only thing that stops a word from being flagged twice.
    ''' </summary>
    Private Sub CheckString()
        'set up list
        Dim myList As New ArrayList()
        'clear the new word
        m_NewWord = String.Empty

        'use the shared ignore list
        Spellchecker.IgnoreList = SpellingUtilities.IgnoreList

        'check the text
        Spellchecker.Check(Me.TextBoxCheck.Text)

        'set the position to the start position
        Spellchecker.SetPosition(Me.m_StartPosition)

        'now get the next bad word
        Me.m_BadWord = Spellchecker.NextBadWord()

        'see if nothing more to check
        If Me.m_BadWord Is Nothing Then
            'spell check is completed so send the results back and exit
            Me.CheckedText = Me.TextBoxCheck.Text
            ' Setting DialogResult on a form shown with ShowDialog closes it, even when this runs
            ' from Load on text with no errors.
            Me.DialogResult = DialogResult.OK

        Else
            'see if the change all collection can help
            Dim item As ChangeAllItem
            ' A remembered Change All entry replaces the word without asking. Each hit recurses
            ' once, so many automatic replacements mean many nested calls.
            For Each item In SpellingUtilities.ChangeAllList
                'does the new spell collection have this misspelled
                If item.BadWord = CType(Me.m_BadWord, WordOccurrence).GetWord Then
                    'then we get to change all and we can continue with the next check
                    ChangeSelectionColor(Color.Black)
                    ' ChangeSelectionColor has just selected exactly the misspelled word, so this
                    ' replaces only that word.
                    Me.TextBoxCheck.SelectedText = item.NewWord

                    'now compute the new start postion
                    Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).StartPosition + item.NewWord.Length - 1

                    'we are done return and go on
                    Me.CheckString()
                    ' The text and the current bad word changed in the nested call, so this pass
                    ' must not go on to show suggestions.
                    Return

                End If
            Next

            'set the focus on the text box
            Me.TextBoxCheck.Focus()

            'we have a bad word, highlight it
            ChangeSelectionColor(Color.Red)

            'get the suggestions
            Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).EndPosition
            ' The caret is left after the word with nothing selected, so typing inserts text
            ' instead of overwriting the red word.
            Me.TextBoxCheck.SelectionLength = 0
            Me.TextBoxCheck.Focus()
            Try
                myList.Clear()
                ' FindSuggestions returns a new list, so the Clear above only empties the old one.
                myList = Me.Spellchecker.FindSuggestions()
                Me.ListBoxSuggestions.Enabled = True
                Me.ListBoxSuggestions.Items.Clear()
                If myList.Count > 0 Then
                    Dim index As Integer
                    For index = 0 To myList.Count - 1
                        Me.ListBoxSuggestions.Items.Add(myList(index))
                    Next
                End If

                'make the first one the selected one
                If Me.ListBoxSuggestions.Items.Count > 0 Then Me.ListBoxSuggestions.SelectedIndex = 0

            Catch ex As NoCurrentBadWordException
                ' If there is no current bad word, the list has already been emptied and stays
                ' that way.
                Exceptions.Handle(ex)
            End Try
            'set the focus on the text box
            Me.TextBoxCheck.Focus()

        End If

    End Sub
#End Region

#Region "change the color"
    Private Sub ChangeSelectionColor(ByVal color As Color)

        'we have a bad word, highlight it
        Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
        ' The start comes from the checker's current word and the length from m_BadWord. Both
        ' refer to the word last returned by NextBadWord.
        Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
        Me.TextBoxCheck.SelectionColor = color

    End Sub
#End Region

#Region "button ignore once clcik"
    Private Sub ButtonIgnoreClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIgnore.Click
        'do not do anything but check again
        'so change the color of the selcted word back to black
        Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
        Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
        Me.TextBoxCheck.SelectionColor = Color.Black

        ' Resuming at EndPosition steps past the ignored word. Only this run of the dialog skips
        ' it.
        Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).EndPosition

        'now look again
        CheckString()
    End Sub
#End Region

#Region "button ignore all clcik"
    Private Sub ButtonIgnoreAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIgnoreAll.Click
        'do not do anything but check again
        'so change the color of the selcted word back to black
        Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
        Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
        Me.TextBoxCheck.SelectionColor = Color.Black

        'add the name to the ignore all list so that will not do that again
        Me.Spellchecker.IgnoreList.Add(CType(m_BadWord, WordOccurrence).GetWord)
        ' CheckString reassigns IgnoreList from this shared list on every pass, so the shared list
        ' is what keeps the word ignored.
        SpellingUtilities.IgnoreList.Add(CType(m_BadWord, WordOccurrence).GetWord)

        'compute new start position
        Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).EndPosition

        'now look again
        CheckString()
    End Sub
#End Region

#Region "button change click"
    Private Sub ButtonChangeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChange.Click
        'get the text from the suggestion box
        Me.m_NewWord = Me.ListBoxSuggestions.Text

        'see if a selection is made if so change it okay
        If Me.m_NewWord <> String.Empty Then
            ' Nothing is replaced when no suggestion is selected, because ListBoxSuggestions.Text
            ' is then empty.
            Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
            Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
            Me.TextBoxCheck.SelectionColor = Color.Black
            Me.TextBoxCheck.SelectedText = Me.m_NewWord
        End If

        'now compute the new start postion
        Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).StartPosition + m_NewWord.Length - 1

        'now look again
        CheckString()
    End Sub
#End Region

#Region "button change all click"
    Private Sub ButtonChangeAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChangeAll.Click
        'get the text from the suggestion box
        Me.m_NewWord = Me.ListBoxSuggestions.Text

        'see if a selection is made if so change it okay
        If Me.m_NewWord <> String.Empty Then
            Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
            Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
            Me.TextBoxCheck.SelectionColor = Color.Black
            Me.TextBoxCheck.SelectedText = Me.m_NewWord

            'add the name to the change all collection so get the collection and continue to add so we can
            Dim changeall As New ChangeAllItem
            ' Entries are never checked for duplicates. CheckString uses the first entry whose
            ' BadWord equals the misspelled word.
            changeall.BadWord = CType(Me.m_BadWord, WordOccurrence).GetWord
            changeall.NewWord = Me.m_NewWord
            ' The shared list outlives this dialog, so later checks replace this word
            ' automatically.
            SpellingUtilities.ChangeAllList.Add(changeall)
        End If

        'now compute the new start postion
        Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).StartPosition + m_NewWord.Length - 1

        'now look again
        CheckString()

    End Sub
#End Region

#Region "changed the selected item in the list"
    Private Sub ListBoxSuggestionsSelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxSuggestions.SelectedValueChanged
        ' This keeps m_NewWord in step with the selection. The Change handlers still read the list
        ' again themselves.
        Me.m_NewWord = Me.ListBoxSuggestions.Text
    End Sub
#End Region

#Region "cancel button click"
    Private Sub ButtonCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
#End Region

#Region "text box key was pressed"
    ''' <summary>
    ''' Once the user types, the checker's positions no longer match the text. The highlight is
    ''' cleared, and every action that needs the current bad word stays off until Resume.
    ''' </summary>
    Private Sub TextBoxCheckKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxCheck.KeyDown
        Dim currentposition As Integer
        'get the current position
        currentposition = Me.TextBoxCheck.SelectionStart

        'change the text box all back to back and rechange that last word to back
        Me.TextBoxCheck.SelectionStart = 0
        Me.TextBoxCheck.SelectionLength = Me.TextBoxCheck.Text.Length
        Me.TextBoxCheck.SelectionColor = Color.Black
        Me.TextBoxCheck.SelectionLength = 0
        Me.TextBoxCheck.SelectionStart = currentposition

        Me.ButtonIgnore.Enabled = False
        Me.ButtonIgnoreAll.Enabled = False
        Me.ButtonAdd.Enabled = False
        Me.ButtonChange.Enabled = False
        Me.ButtonChangeAll.Enabled = False
        ' Resume starts again from position 0, because the earlier offsets are no longer valid.
        Me.ButtonResume.Enabled = True

    End Sub
#End Region

#Region "button add click"
    Private Sub ButtonAddClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        'do not do anything but check again and add to the dictionary
        Dim mybadWord As String = CType(m_BadWord, WordOccurrence).GetWord

        'add it to the dictionary
        Me.Spellchecker.userDictionary.AddWord(mybadWord)

        'always ignore it so change the color of the selcted word back to black
        Me.TextBoxCheck.SelectionStart = CType(Spellchecker.CurrentBadWord(), WordOccurrence).StartPosition
        Me.TextBoxCheck.SelectionLength = CType(m_BadWord, WordOccurrence).GetWord.Length
        Me.TextBoxCheck.SelectionColor = Color.Black

        'compute new start position
        Me.m_StartPosition = CType(Me.Spellchecker.CurrentBadWord, WordOccurrence).EndPosition

        'now look again
        CheckString()

    End Sub
#End Region

#Region "resume button"
    Private Sub ButtonResumeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResume.Click
        ' change all the buttons back
        Me.ButtonIgnore.Enabled = True
        Me.ButtonIgnoreAll.Enabled = True
        Me.ButtonAdd.Enabled = True
        Me.ButtonChange.Enabled = True
        Me.ButtonChangeAll.Enabled = True
        Me.ButtonResume.Enabled = False

        'recheck everything
        m_StartPosition = 0
        CheckString()
    End Sub
#End Region

#Region "option button"
    Private Sub ButtonOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOptions.Click
        ' The old name is read before the preferences dialog, so a dictionary change can be
        ' detected afterwards.
        Dim oldDictionary As String = FormWorkspace.AppSettings.SpellingDictionaryName
        ' shows the preference dialog
        Dim result As DialogResult = FormWorkspace.ShowPreferences

        If result = Windows.Forms.DialogResult.OK Then
            ' any change to spell checker dictionary?
            If oldDictionary <> FormWorkspace.AppSettings.SpellingDictionaryName Then
                ' yes, then reload the dictionary
                Spellchecker.DictFilePath = SpellingUtilities.DictionaryFilePath
                ' The checker is reloaded only when the dictionary name changed, and only if the
                ' dialog returned OK.
                Spellchecker.LanguageParser = SpellingUtilities.LanguageType

                'change the color to black
                ChangeSelectionColor(Color.Black)

                'recheck the text
                Me.CheckString()
            End If
        End If
    End Sub
#End Region
End Class
