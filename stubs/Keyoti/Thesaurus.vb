' Stand-in for Keyoti.Thesaurus (Windows.Thesaurus, Windows.DefaultDialogFormProvider,
' Windows.DefaultThesaurusControlProvider, Model.Term and the ThesaurusEngine), a commercial
' library that can't be had here. It reads a MyThes thesaurus (.idx/.dat files, Debian's
' mythes-en-us) and shows a plain dialog of meanings and synonyms.
Imports System.IO
Imports System.Text

Namespace Keyoti.Thesaurus.Model

    ''' <summary>
    ''' One meaning of a word: Value names it, WordType is its part of speech (noun, verb, adj,
    ''' adv) and Synonyms are the words for it.
    ''' </summary>
    Public Class Term
        Public Property Value() As String
        Public Property WordType() As String
        Public Property Synonyms() As String()
    End Class

End Namespace

Namespace Keyoti.Thesaurus

    ''' <summary>
    ''' Looks words up in a MyThes thesaurus. The .idx file lists each word (in lower case) with
    ''' the byte offset of its entry in the .dat file; an entry is "word|count" followed by count
    ''' lines "(part of speech)|meaning|synonym|...".
    ''' </summary>
    Public Class ThesaurusEngine
        Private Shared ReadOnly Indexes As New Dictionary(Of String, Dictionary(Of String, Long))

        ''' <summary>
        ''' The thesaurus's .dat file; its .idx file lies beside it.
        ''' </summary>
        Public Property DataFilePath() As String = "/usr/share/mythes/th_en_US_v2.dat"

        ''' <summary>
        ''' The meanings of a word (any letter case), as Model.Term; an empty list when the word is
        ''' not in the thesaurus. Antonyms are left out, and the "(similar term)"-like notes dropped.
        ''' </summary>
        Public Function GetMatchingTerms(ByVal word As String) As ArrayList
            Dim terms As New ArrayList
            Dim offset As Long
            If String.IsNullOrEmpty(word) OrElse Not GetIndex().TryGetValue(word.ToLowerInvariant, offset) Then Return terms
            Using stream As New FileStream(DataFilePath, FileMode.Open, FileAccess.Read)
                Dim encoding As Encoding = Encoding.GetEncoding(ReadLine(stream, Encoding.ASCII).Trim)
                stream.Position = offset
                Dim count As Integer = CInt(ReadLine(stream, encoding).Split("|"c)(1))
                For i As Integer = 1 To count
                    Dim parts As String() = ReadLine(stream, encoding).Split("|"c)
                    Dim synonyms As String() = parts.Skip(1).Where(Function(p) Not p.EndsWith("(antonym)")) _
                        .Select(Function(p) If(p.EndsWith(" term)"), p.Substring(0, p.LastIndexOf(" (")), p)).Distinct().ToArray()
                    If synonyms.Length > 0 Then
                        terms.Add(New Model.Term With {.Value = synonyms(0), .WordType = parts(0).Trim("("c, ")"c), .Synonyms = synonyms})
                    End If
                Next
            End Using
            Return terms
        End Function

        Private Function GetIndex() As Dictionary(Of String, Long)
            Dim index As Dictionary(Of String, Long) = Nothing
            If Not Indexes.TryGetValue(DataFilePath, index) Then
                index = New Dictionary(Of String, Long)
                Dim idxPath As String = Path.ChangeExtension(DataFilePath, ".idx")
                Dim lines As String() = File.ReadAllLines(idxPath, Encoding.GetEncoding(File.ReadLines(idxPath).First.Trim))
                For Each line As String In lines.Skip(2)
                    Dim bar As Integer = line.LastIndexOf("|"c)
                    If bar > 0 Then index(line.Substring(0, bar)) = CLng(line.Substring(bar + 1))
                Next
                Indexes(DataFilePath) = index
            End If
            Return index
        End Function

        Private Shared Function ReadLine(ByVal stream As Stream, ByVal encoding As Encoding) As String
            Dim bytes As New List(Of Byte)
            Dim b As Integer = stream.ReadByte()
            While b >= 0 AndAlso b <> 10
                bytes.Add(CByte(b))
                b = stream.ReadByte()
            End While
            Return encoding.GetString(bytes.ToArray).TrimEnd(ChrW(13))
        End Function
    End Class

End Namespace

Namespace Keyoti.Thesaurus.Windows

    ''' <summary>
    ''' Kept for the designer; the dialog is always the stand-in's ThesaurusDialog.
    ''' </summary>
    Public Class DefaultDialogFormProvider
    End Class

    ''' <summary>
    ''' Kept for the designer; the dialog's controls are always the stand-in's.
    ''' </summary>
    Public Class DefaultThesaurusControlProvider
    End Class

    ''' <summary>
    ''' The thesaurus for a text box: ShowDialog looks up the word at its caret and puts the
    ''' chosen synonym in its place; GetSuggestionToolStripItems offers the synonyms as menu items.
    ''' </summary>
    Public Class Thesaurus
        Inherits ComponentModel.Component

        Private _dialogForm As ThesaurusDialog

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property TextBoxBase() As TextBoxBase
        Public Property TextBoxBases() As TextBoxBase()
        Public Property ThirdPartyTextComponent() As Object
        Public Property ThirdPartyTextComponents() As Object()
        Public Property DialogFormProvider() As DefaultDialogFormProvider
        Public Property ThesaurusControlProvider() As DefaultThesaurusControlProvider
        Public ReadOnly Property ThesaurusEngine() As New ThesaurusEngine

        ''' <summary>
        ''' The dialog ShowDialog shows (made on first use; set its StartPosition and Font before).
        ''' </summary>
        Public ReadOnly Property DialogForm() As ThesaurusDialog
            Get
                If _dialogForm Is Nothing OrElse _dialogForm.IsDisposed Then _dialogForm = New ThesaurusDialog(ThesaurusEngine)
                Return _dialogForm
            End Get
        End Property

        ''' <summary>
        ''' The word of a text at a position (also when the position is just after it): element 0
        ''' is the word (empty when there is none), element 1 its start.
        ''' </summary>
        Public Function GetWord(ByVal position As Integer, ByVal text As String) As Object()
            If position < 0 OrElse position > text.Length Then Throw New ArgumentOutOfRangeException("position")
            Dim start As Integer = position
            While start > 0 AndAlso IsWordChar(text(start - 1))
                start -= 1
            End While
            Dim finish As Integer = position
            While finish < text.Length AndAlso IsWordChar(text(finish))
                finish += 1
            End While
            Return New Object() {text.Substring(start, finish - start), start}
        End Function

        Private Shared Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetter(c) OrElse c = "'"c
        End Function

        ''' <summary>
        ''' Shows the dialog on the word at the text box's caret; when the user chooses Replace,
        ''' the chosen word takes its place.
        ''' </summary>
        Public Function ShowDialog() As DialogResult
            Dim word As Object() = GetWord(TextBoxBase.SelectionStart, TextBoxBase.Text)
            DialogForm.LookUp(CStr(word(0)))
            Dim result As DialogResult = DialogForm.ShowDialog(TextBoxBase.FindForm())
            If result = DialogResult.OK AndAlso DialogForm.TextBoxReplaceWith.Text <> String.Empty Then
                Replace(CStr(word(0)), CInt(word(1)), DialogForm.TextBoxReplaceWith.Text)
            End If
            Return result
        End Function

        ''' <summary>
        ''' A menu item for each synonym (at most 15) of the word at the text box's caret; a click
        ''' puts it in place of the word. Nothing when there is none.
        ''' </summary>
        Public Function GetSuggestionToolStripItems() As ToolStripItem()
            Dim word As Object() = GetWord(TextBoxBase.SelectionStart, TextBoxBase.Text)
            Dim synonyms As String() = ThesaurusEngine.GetMatchingTerms(CStr(word(0))).Cast(Of Model.Term) _
                .SelectMany(Function(t) t.Synonyms).Where(Function(s) Not s.Equals(CStr(word(0)), StringComparison.OrdinalIgnoreCase)) _
                .Distinct().Take(15).ToArray()
            If synonyms.Length = 0 Then Return Nothing
            Return synonyms.Select(Function(s) CType(New ToolStripMenuItem(s, Nothing, Sub() Replace(CStr(word(0)), CInt(word(1)), s)), ToolStripItem)).ToArray()
        End Function

        Private Sub Replace(ByVal word As String, ByVal start As Integer, ByVal replacement As String)
            TextBoxBase.Select(start, word.Length)
            TextBoxBase.SelectedText = replacement
        End Sub
    End Class

    ''' <summary>
    ''' The thesaurus dialog: the word looked up, its meanings, the synonyms of the chosen meaning,
    ''' and the word to replace it with (OK is Replace).
    ''' </summary>
    Public Class ThesaurusDialog
        Inherits Form

        Private ReadOnly _engine As ThesaurusEngine
        Private _terms As New List(Of Model.Term)
        Public ReadOnly TextBoxLookUp As New TextBox With {.Location = New Point(12, 12), .Width = 250}
        Public WithEvents ButtonLookUp As New Button With {.Text = "Look Up", .Location = New Point(272, 10), .Width = 90}
        Public WithEvents ListBoxMeanings As New ListBox With {.Location = New Point(12, 44), .Size = New Size(170, 160)}
        Public WithEvents ListBoxSynonyms As New ListBox With {.Location = New Point(192, 44), .Size = New Size(170, 160)}
        Public ReadOnly TextBoxReplaceWith As New TextBox With {.Location = New Point(12, 214), .Width = 170}
        Public ReadOnly ButtonReplace As New Button With {.Text = "Replace", .Location = New Point(192, 212), .Width = 80, .DialogResult = DialogResult.OK}
        Public ReadOnly ButtonCancel As New Button With {.Text = "Cancel", .Location = New Point(282, 212), .Width = 80, .DialogResult = DialogResult.Cancel}

        Public Sub New(ByVal engine As ThesaurusEngine)
            _engine = engine
            Text = "Thesaurus"
            ClientSize = New Size(374, 248)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            AcceptButton = ButtonReplace
            CancelButton = ButtonCancel
            Controls.AddRange(New Control() {TextBoxLookUp, ButtonLookUp, ListBoxMeanings, ListBoxSynonyms, TextBoxReplaceWith, ButtonReplace, ButtonCancel})
        End Sub

        ''' <summary>
        ''' Shows the meanings of a word, the first one chosen.
        ''' </summary>
        Public Sub LookUp(ByVal word As String)
            TextBoxLookUp.Text = word
            _terms = _engine.GetMatchingTerms(word).Cast(Of Model.Term).ToList
            ListBoxMeanings.Items.Clear()
            ListBoxSynonyms.Items.Clear()
            TextBoxReplaceWith.Text = String.Empty
            For Each term As Model.Term In _terms
                ListBoxMeanings.Items.Add(term.Value & " (" & term.WordType & ")")
            Next
            If _terms.Count > 0 Then ListBoxMeanings.SelectedIndex = 0
        End Sub

        Private Sub ButtonLookUpClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLookUp.Click
            LookUp(TextBoxLookUp.Text.Trim)
        End Sub

        Private Sub ListBoxMeaningsSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxMeanings.SelectedIndexChanged
            ListBoxSynonyms.Items.Clear()
            If ListBoxMeanings.SelectedIndex < 0 Then Return
            ListBoxSynonyms.Items.AddRange(_terms(ListBoxMeanings.SelectedIndex).Synonyms)
            ListBoxSynonyms.SelectedIndex = 0
        End Sub

        Private Sub ListBoxSynonymsSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxSynonyms.SelectedIndexChanged
            If ListBoxSynonyms.SelectedItem IsNot Nothing Then TextBoxReplaceWith.Text = CStr(ListBoxSynonyms.SelectedItem)
        End Sub
    End Class

End Namespace
