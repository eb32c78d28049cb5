' Dialog that shows metric measure categories as a checkable tree, one parent node per category
' and one child per unit, copying check and expand states from the passed collection. On closing
' with OK it requires at least one checked unit under a checked category, and otherwise warns and
' cancels the close.
Imports System.Windows.Forms

Public Class MetricMeasuresSelector

    Public Sub New( _
       ByVal measures As MyCollections.TCollection(Of MetricMeasuresCategory))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With SystemFonts.MessageBoxFont
            ' Takes the system message-box font face and style but fixes the size at 9 points.
            Me.Font = New Font(.Name, 9, .Style)
        End With

        'Initialize nodes
        Dim myCategory As MetricMeasuresCategory
        Dim myUnit As MetricMeasuresUnit
        Dim myParent As Windows.Forms.TreeNode
        Dim myChildNode As Windows.Forms.TreeNode

        Me.TreeView1.BackColor = Color.White
        ' Layout is suspended during the bulk node adds and resumed before a single refresh.
        Me.TreeView1.SuspendLayout()
        For Each myCategory In measures
            myParent = New Windows.Forms.TreeNode(myCategory.Name)
            myParent.Checked = myCategory.Checked
            If myCategory.IsExpanded Then myParent.Expand()
            Me.TreeView1.Nodes.Add(myParent)
            For Each myUnit In myCategory.Units
                myChildNode = New Windows.Forms.TreeNode(myUnit.Name)
                myChildNode.Checked = myUnit.Checked
                myParent.Nodes.Add(myChildNode)
            Next
        Next
        Me.TreeView1.ResumeLayout()
        Me.TreeView1.Refresh()

    End Sub

    Private Sub MeasuresSelector_FormClosing( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim isAtLeastOneChecked As Boolean
        ' Only an OK result is validated; any other result closes without checks.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim i As Integer
            Dim j As Integer
            Dim myNodeParent As Windows.Forms.TreeNode
            Dim myNodeChild As Windows.Forms.TreeNode

            For i = 0 To Me.TreeView1.Nodes.Count - 1
                myNodeParent = Me.TreeView1.Nodes(i)
                ' Checked units under an unchecked category do not count, so a category whose
                ' units are all checked but whose own box is clear still fails the check.
                If myNodeParent.Checked Then
                    For j = 0 To myNodeParent.Nodes.Count - 1
                        myNodeChild = myNodeParent.Nodes(j)
                        If myNodeChild.Checked Then
                            isAtLeastOneChecked = True
                            Exit For
                        End If
                    Next
                End If
                If isAtLeastOneChecked Then Exit For
            Next
            If isAtLeastOneChecked = False Then
                Utilities.ShowWarningMessage("Select at least one item.")
                e.Cancel = True
            End If
        End If

    End Sub

End Class
