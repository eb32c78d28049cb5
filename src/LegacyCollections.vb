Imports System.Collections.ObjectModel

''' <summary>
''' The data columns of a file from before 2.5.0.520, in file order.
''' </summary>
Public Class LegacyDataColumnCollection
    Inherits Collection(Of LegacyDataColumn)
End Class

''' <summary>
''' The document properties of a file from before 2.5.0.520, in file order.
''' </summary>
Public Class LegacyPropertyCollection
    Inherits Collection(Of LegacyPropertyItem)
End Class
