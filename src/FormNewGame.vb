''' <summary>
''' Lets the user pick the game for a new document: the classic game, a word list (a built-in one,
''' or a blank list to type or import into) or one of the math games. GameName and GameType are
''' what UGameDoc and UDataView.AddGameGenerator take.
''' </summary>
Public Class FormNewGame

    Public Const BlankWordList As String = "Blank Word List"

    Public Shared ReadOnly MathGameNames() As String = {"Basic Addition", "Doubles Addition", "Basic Subtraction", _
        "Basic Multiplication", "Basic Division", "Quick Facts", "Advanced Addition", "Advanced Subtraction", _
        "Advanced Multiplication", "Advanced Division", "Roman Numerals", "Expanded Notation", "Telling Time", _
        "Fractions and Decimals", "Metric Measures", "Percent of Numbers", "Rounding Numbers"}

    Public Property GameName As String = String.Empty
    Public Property GameType As String = String.Empty

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim mbFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(mbFont.Name, 9.0!, mbFont.Style)

        TreeViewGames.Nodes.Add("classic", "Classic Bingo (1-75)").Tag = "classic"
        Dim wordLists As TreeNode = TreeViewGames.Nodes.Add("Word Lists")
        wordLists.Nodes.Add(BlankWordList).Tag = "vocab"
        For Each name As String In VocabularyGame.WordListNames
            wordLists.Nodes.Add(name).Tag = "vocab"
        Next
        Dim mathGames As TreeNode = TreeViewGames.Nodes.Add("Math Games")
        For Each name As String In MathGameNames
            mathGames.Nodes.Add(name).Tag = "math"
        Next
        TreeViewGames.ExpandAll()
        TreeViewGames.SelectedNode = TreeViewGames.Nodes(0)
    End Sub

    Private Sub TreeViewGames_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewGames.AfterSelect
        ButtonOk.Enabled = e.Node.Tag IsNot Nothing
    End Sub

    Private Sub TreeViewGames_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeViewGames.NodeMouseDoubleClick
        If e.Node.Tag IsNot Nothing Then ButtonOk.PerformClick()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
        GameType = CStr(TreeViewGames.SelectedNode.Tag)
        GameName = If(GameType = "classic", "Classic Bingo", TreeViewGames.SelectedNode.Text)
    End Sub

End Class
