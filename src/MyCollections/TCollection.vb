Imports System.Collections.ObjectModel

Namespace MyCollections

    ''' <summary>
    ''' A typed list of items. Clone gives an independent copy: items that can be cloned are
    ''' cloned, others are shared.
    ''' </summary>
    Public Class TCollection(Of T)
        Inherits Collection(Of T)
        Implements ICloneable

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim copy As New TCollection(Of T)
            For Each item As T In Me
                Dim cloneable As ICloneable = TryCast(item, ICloneable)
                If cloneable IsNot Nothing Then
                    copy.Add(DirectCast(cloneable.Clone(), T))
                Else
                    copy.Add(item)
                End If
            Next
            Return copy
        End Function

    End Class

End Namespace
