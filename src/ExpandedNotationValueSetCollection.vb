''' <summary>
''' The items of one expanded notation generation, in generation order.
''' </summary>
Public Class ExpandedNotationValueSetCollection
    Inherits ObjectModel.Collection(Of ExpandedNotationValueSet)
End Class
