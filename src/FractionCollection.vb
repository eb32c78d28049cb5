''' <summary>
''' Holds Fraction objects in a standard collection and adds disposal. The first Dispose call
''' disposes every non-null item, empties the collection and then sets the flag, so later calls do
''' nothing. GenerateData uses it to keep the fractions already picked.
''' </summary>
Public Class FractionCollection
  Inherits ObjectModel.Collection(Of Fraction)
  Implements IDisposable

#  Region "Declarations"
#  End Region

#  Region "Public Enumerations"
#  End Region

#  Region "Public Properties"
#  End Region

#  Region "Construction and Destruction"
#  End Region

#  Region "Public Methods"
#  End Region

#  Region "Private Methods"
#  End Region

#  Region "Dispose Methods"
  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        For Each item As Fraction In Me
          If Not item Is Nothing Then
            item.Dispose()
          End If
        Next
        Me.Clear()
      End If
    End If
    Me.disposedValue = True
  End Sub
  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#  End Region

End Class
