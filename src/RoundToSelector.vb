' Dialog that lists each pattern item's value in a checked list, pre-checked when the item is
' active, and will not close with OK until at least one box is checked.
Imports ZallaLor.SchoolhouseBingo3.MyCollections

Public Class RoundToSelector
    Public Sub New(ByVal items As TCollection(Of PatternItem))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim mFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New System.Drawing.Font(mFont.Name, 9, mFont.Style)

        ' Items are added in collection order, so checklist index i matches item i of the passed
        ' collection, which lets the caller copy check states back by index.
        For Each pItem As PatternItem In items
            checkList.Items.Add(pItem.Value, pItem.Active)
        Next

    End Sub

    Private Sub PolygonSelector_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = DialogResult.OK Then
            Dim hasChecked As Boolean
            Dim counter As Integer
            For counter = 0 To checkList.Items.Count - 1
                If checkList.GetItemCheckState(counter) = Windows.Forms.CheckState.Checked Then
                    hasChecked = True
                    Exit For
                End If
            Next

            If hasChecked = False Then
                Utilities.ShowWarningMessage("Select at least one item.")
                e.Cancel = True
            End If
        End If
    End Sub
End Class
