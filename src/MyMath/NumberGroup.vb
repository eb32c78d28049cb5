' Bundles the Numbers of one problem with its Solution and an orientation flag. Numbers is created
' once and only exposed read-only, so callers fill it in place. NumberSet's generators read
' Numbers(0) and Numbers(1) and compare whole groups. Solution starts as a fresh instance and may
' be replaced.
Imports ZallaLor.SchoolhouseBingo3.MyCollections

Namespace MyMath
    Public Class NumberGroup
#Region "Declarations"
        Private _numbers As New TCollection(Of Number)
        Private _solution As New Solution
        Private _verticalOrientation As Boolean
#End Region

#Region " Public Properties "

        Public ReadOnly Property Numbers() As TCollection(Of Number)
            Get
                Return _numbers
            End Get
        End Property

        Public Property Solution() As Solution
            Get
                Return _solution
            End Get
            Set(ByVal value As Solution)
                _solution = value
            End Set
        End Property

        Public Property VerticalOrientation() As Boolean
            Get
                Return _verticalOrientation
            End Get
            Set(ByVal value As Boolean)
                _verticalOrientation = value
            End Set
        End Property

#End Region

    End Class
End Namespace
