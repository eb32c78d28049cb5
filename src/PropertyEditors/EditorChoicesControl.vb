Imports System.Windows.Forms.Design

Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of choices for an option kept as one pipe-separated string, for example "2|4".
    ''' Each editor control gives its choices and names the string after its option.
    ''' </summary>
    Public Class EditorChoicesControl

        Private ReadOnly _choices As String
        Private _editorService As IWindowsFormsEditorService
        Private _value As String

        Protected Sub New(ByVal choices As String, ByVal value As String)
            InitializeComponent()
            _choices = choices
            _value = value
        End Sub

        Public Property EditorService() As IWindowsFormsEditorService
            Get
                Return _editorService
            End Get
            Set(ByVal value As IWindowsFormsEditorService)
                _editorService = value
            End Set
        End Property

        ''' <summary>
        ''' Set before Setup to tick the current choices; read after the drop-down closes. It is
        ''' changed only by OK with at least one choice ticked.
        ''' </summary>
        Protected Property Value() As String
            Get
                Return _value
            End Get
            Set(ByVal value As String)
                _value = value
            End Set
        End Property

        ''' <summary>
        ''' Fills the list with the choices, ticking those in the current value.
        ''' </summary>
        Public Sub Setup()
            Dim current As New List(Of String)(Split(_value, "|"))
            checkList.Items.Clear()
            For Each choice As String In Split(_choices, "|")
                checkList.Items.Add(choice, current.Contains(choice))
            Next
        End Sub

        Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
            If checkList.CheckedItems.Count > 0 Then
                Dim values As New List(Of String)
                For Each item As Object In checkList.CheckedItems
                    values.Add(CStr(item))
                Next
                _value = String.Join("|", values.ToArray())
            End If
            If EditorService IsNot Nothing Then EditorService.CloseDropDown()
        End Sub

    End Class

End Namespace
