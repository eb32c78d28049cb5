' A thesaurus window: a search from the button or the Enter key fetches matching terms from the
' thesaurus engine and lists each meaning with its word type. Selecting a meaning binds that
' term's synonyms to the second list. Selecting a synonym puts it in the selection box for
' copying, and double-clicking one searches for it. Meaning lookups rely on myTerms holding the
' terms in the same order as the meaning rows.
Imports Keyoti.Thesaurus.Windows
Imports Keyoti.Thesaurus.Model

Public Class FormThesaurus
    Dim myThesaurus As New Thesaurus()
    ''' <summary>
    ''' Holds one Term per meaning row, in row order, so a row index finds its Term.
    ''' </summary>
    Dim myTerms As New ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of Term)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim f As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' The form starts at 9 points in the system message-box font, but Load then replaces this
        ' with the workspace form's font.
        Me.Font = New Font(f.Name, 9, f.Style)
    End Sub

    Private Sub FormThesaurus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = My.Forms.FormWorkspace.Font
    End Sub

    Private Sub ButtonSearchClick(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        Dim offsetIndex As Integer

        Dim myArray As System.Collections.ArrayList = myThesaurus.ThesaurusEngine.GetMatchingTerms(TextBoxSearch.Text.Trim)
        Dim meaning As String = String.Empty

        ' Both are cleared together so that the indexes stay aligned.
        myTerms.Clear()
        ListBoxMeanings.Items.Clear()
        For i As Integer = 0 To myArray.Count - 1
            Dim newTerm As Term = CType(myArray(i), Term)
            myTerms.Add(newTerm)

            If newTerm.Value.IndexOf("]", StringComparison.OrdinalIgnoreCase) > -1 Then
                ' The offset skips the bracket and the one character after it, so "[x] big" gives
                ' 2 + 2 = 4 and the meaning "big". If nothing follows, only the word type is
                ' shown.
                offsetIndex = newTerm.Value.IndexOf("]", StringComparison.OrdinalIgnoreCase) + 2
                If offsetIndex < newTerm.Value.Length() Then
                    meaning = newTerm.Value.Substring(offsetIndex) + " (" + newTerm.WordType.ToLower(System.Globalization.CultureInfo.CurrentCulture) + ")"
                Else
                    meaning = "(" + newTerm.WordType.ToLower(System.Globalization.CultureInfo.CurrentCulture) + ")"
                End If
            Else
                meaning = newTerm.Value + " (" + newTerm.WordType.ToLower(System.Globalization.CultureInfo.CurrentCulture) + ")"
            End If
            ListBoxMeanings.Items.Add(meaning)
        Next
    End Sub

    Private Sub ListBoxMeaningsSelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxMeanings.SelectedIndexChanged
        Dim selectedMeaningIndex As Integer = ListBoxMeanings.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, for example after the list is cleared.
        If selectedMeaningIndex < 0 Then Return
        Dim selectedTerm As Term = myTerms.Item(selectedMeaningIndex)

        ' A bound list's Items cannot be cleared, so the binding is removed first.
        ListBoxSynonyms.DataSource = Nothing
        ListBoxSynonyms.Items.Clear()
        ListBoxSynonyms.DataSource = selectedTerm.Synonyms
    End Sub

    Private Sub ListBoxSynonymsSelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxSynonyms.SelectedIndexChanged
        TextBoxSelection.Text = CStr(ListBoxSynonyms.SelectedValue)
    End Sub

    Private Sub ListBoxSynonymsDoubleClick(sender As Object, e As EventArgs) Handles ListBoxSynonyms.DoubleClick
        TextBoxSearch.Text = CStr(ListBoxSynonyms.SelectedValue)
        ButtonSearchClick(Me, e)
    End Sub

    Private Sub ButtonCopyClick(sender As Object, e As EventArgs) Handles ButtonCopy.Click
        Clipboard.SetDataObject(TextBoxSelection.Text.Trim)
    End Sub

    Private Sub TextBoxSearchKeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxSearch.KeyUp
        If e.KeyCode = Keys.Enter Then
            ButtonSearchClick(Me, e)
        End If
    End Sub
End Class
