Imports ZallaLor.SchoolhouseBingo3.Enumerations

Public Class ClassicBingoGame
    Inherits Game

    Sub New()
        MyBase.New()

    End Sub


    Public Overrides Function AcquireData() As GameDataCollection
        'get numbers
        Dim dc As New GameDataCollection

        Dim col As Integer = 1 'column # (first column = 1, 2nd, 3, etc)
        Dim iter As Integer    'counter for columns

        ' Columns hold 15 numbers each: 1-15 go to column 1, 16-30 to column 2, through 61-75 in
        ' column 5.
        for x As Integer = 1 To 75
            Dim di As New GameDataItem
            di.Answer = x
            ' In the classic game the clue and the answer are the same number.
            di.Clue = x

            ' iter starts at 0, so the column advances after every 15th number.
            If iter > 14 Then
                iter = 0
                col += 1
            End If

            iter += 1
            
            'set destination column
            di.SelectedColumn = col

            'add to collection
            dc.Add(di)

        Next

        Return dc

    End Function


End Class
