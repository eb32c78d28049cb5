' Holds a single module-level clipart collection that the whole program shares, created once when
' the module is first used.
Imports System.Drawing.Drawing2D
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports System.Drawing.Imaging

Module ImageElementUtilities

    Private _clipartItems As New TCollection(Of ClipartItem)
    ''' <summary>The list of available clipart items. </summary>
    Public ReadOnly Property ClipartItems() As TCollection(Of ClipartItem)
        Get
            Return _clipartItems
        End Get
    End Property
 
End Module
