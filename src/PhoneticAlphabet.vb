''' <summary>
''' Builds a data set that pairs each phonetic alphabet code word with its letter. AcquireData
''' creates 26 blank GameDataItem objects, and LoadData then writes a Clue (the code word) and an
''' Answer (the capital letter) into them by index, from Alpha/A at 0 to Zulu/Z at 25.
''' </summary>
Module PhoneticAlphabet
    Public Function AcquireData() As GameDataCollection
        Dim padc As New GameDataCollection()
        Dim pad As GameDataItem
        ' 0 To 25 gives 26 items, one per letter. The bound and the number of rows in LoadData
        ' must change together.
        For i As Integer = 0 To 25
            pad = New GameDataItem()
            padc.Add(pad)
        Next
        padc = LoadData(padc)
        Return padc
    End Function
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' i begins at 0 and advances by one per row, so slot i holds letter number i + 1 of the
        ' alphabet. For example, Hotel, the eighth row, lands at index 7 with Answer H.
        Dim i As Integer
        datacollection(i).Clue = "Alpha" : datacollection(i).Answer = "A" : i += 1
        datacollection(i).Clue = "Bravo" : datacollection(i).Answer = "B" : i += 1
        datacollection(i).Clue = "Charlie" : datacollection(i).Answer = "C" : i += 1
        datacollection(i).Clue = "Delta" : datacollection(i).Answer = "D" : i += 1
        datacollection(i).Clue = "Echo" : datacollection(i).Answer = "E" : i += 1
        datacollection(i).Clue = "Foxtrot" : datacollection(i).Answer = "F" : i += 1
        datacollection(i).Clue = "Golf" : datacollection(i).Answer = "G" : i += 1
        datacollection(i).Clue = "Hotel" : datacollection(i).Answer = "H" : i += 1
        datacollection(i).Clue = "India" : datacollection(i).Answer = "I" : i += 1
        datacollection(i).Clue = "Juliet" : datacollection(i).Answer = "J" : i += 1
        datacollection(i).Clue = "Kilo" : datacollection(i).Answer = "K" : i += 1
        datacollection(i).Clue = "Lima" : datacollection(i).Answer = "L" : i += 1
        datacollection(i).Clue = "Mike" : datacollection(i).Answer = "M" : i += 1
        datacollection(i).Clue = "November" : datacollection(i).Answer = "N" : i += 1
        datacollection(i).Clue = "Oscar" : datacollection(i).Answer = "O" : i += 1
        datacollection(i).Clue = "Papa" : datacollection(i).Answer = "P" : i += 1
        datacollection(i).Clue = "Quebec" : datacollection(i).Answer = "Q" : i += 1
        datacollection(i).Clue = "Romeo" : datacollection(i).Answer = "R" : i += 1
        datacollection(i).Clue = "Sierra" : datacollection(i).Answer = "S" : i += 1
        datacollection(i).Clue = "Tango" : datacollection(i).Answer = "T" : i += 1
        datacollection(i).Clue = "Uniform" : datacollection(i).Answer = "U" : i += 1
        datacollection(i).Clue = "Victor" : datacollection(i).Answer = "V" : i += 1
        datacollection(i).Clue = "Whiskey" : datacollection(i).Answer = "W" : i += 1
        ' The Clue keeps its hyphen and mixed case exactly as written, so X-ray is stored with the
        ' hyphen.
        datacollection(i).Clue = "X-ray" : datacollection(i).Answer = "X" : i += 1
        datacollection(i).Clue = "Yankee" : datacollection(i).Answer = "Y" : i += 1
        ' There is no increment after the last row, which leaves i at 25, the last index created.
        datacollection(i).Clue = "Zulu" : datacollection(i).Answer = "Z"

        Return datacollection
    End Function
End Module
