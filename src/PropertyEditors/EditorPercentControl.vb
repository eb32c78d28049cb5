Imports System.Windows.Forms.Design

Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the percents the percent-of-numbers game draws from. The ticked percents are
''' kept as one pipe-separated string, for example "10|25|50".
    ''' </summary>
    Public Class EditorPercentControl

        Private Const Choices As String = "1|2|5|10|15|20|25|30|40|50|60|70|75|80|90|100"
        Private _editorService As IWindowsFormsEditorService
        Private _percents As String = "10"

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
        Public Property Percents() As String
            Get
                Return _percents
            End Get
            Set(ByVal value As String)
                _percents = value
            End Set
        End Property

        ''' <summary>
        ''' Fills the list with the choices, ticking those in the current value.
        ''' </summary>
        Public Sub Setup()
            Dim current As New List(Of String)(Split(_percents, "|"))
            checkList.Items.Clear()
            For Each choice As String In Split(Choices, "|")
                checkList.Items.Add(choice, current.Contains(choice))
            Next
        End Sub

        Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
            If checkList.CheckedItems.Count > 0 Then
                Dim values As New List(Of String)
                For Each item As Object In checkList.CheckedItems
                    values.Add(CStr(item))
                Next
                _percents = String.Join("|", values.ToArray())
            End If
            If EditorService IsNot Nothing Then EditorService.CloseDropDown()
        End Sub

    End Class

End Namespace
