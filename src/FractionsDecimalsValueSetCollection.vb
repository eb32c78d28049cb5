''' <summary>
''' Holds the generated question sets in order, one FractionsDecimalsValueSet per question, and adds
''' disposal. The first Dispose call disposes each non-null set, clears the list and sets the flag,
''' so repeated calls skip the work. GenerateData fills it, and AcquireData reads each item's
''' Question and Answer.
''' </summary>
Public Class FractionsDecimalsValueSetCollection
  Inherits ObjectModel.Collection(Of FractionsDecimalsValueSet)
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
        For Each item As FractionsDecimalsValueSet In Me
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
