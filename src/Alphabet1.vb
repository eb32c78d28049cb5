''' <summary>
''' Builds the data for a 26-item alphabet game, one entry per letter from A to Z. AcquireData first
''' fills a collection with 26 blank items, then passes it to LoadData. LoadData writes a clue
''' sentence, a lowercase answer word and a picture resource into each position in alphabetical
''' order, and the filled collection is returned to the caller.
''' </summary>
Module Alphabet1

    ''' <summary>
    ''' Creates the blank items before loading, because LoadData only assigns through the indexer
    ''' and never adds items, so it relies on positions 0 through 25 already existing.
    ''' </summary>
    Public Function AcquireData() As GameDataCollection
        Dim gdc As New GameDataCollection()

        ' The bounds are inclusive, so the loop runs 26 times, giving exactly one item for each
        ' letter LoadData writes.
        For n As Integer = 0 To 25
            Dim gdi As New GameDataItem()
            gdc.Add(gdi)
        Next

        ' LoadData returns the collection it was given, so this reassignment leaves gdc referring
        ' to the filled data.
        gdc = LoadData(gdc)

        Return gdc
    End Function

    ''' <summary>
    ''' Fills the items by a running index rather than a loop, so each letter's position is fixed by
    ''' the order of the blocks below.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' n is never assigned here, so it starts at the Integer default of 0, and the first block
        ' writes to item 0.
        Dim n As Integer
        ' Each block sets the clue text, the answer word and the picture resource named after the
        ' letter, then increments n. The index is therefore the letter's alphabet position minus
        ' one.
        datacollection(n).Clue = "A is for apple."
        datacollection(n).Answer = "apple"
        datacollection(n).Picture = My.Resources.letterA
        n += 1
        datacollection(n).Clue = "B is for butterfly."
        datacollection(n).Answer = "butterfly"
        datacollection(n).Picture = My.Resources.letterB
        n += 1
        datacollection(n).Clue = "C is for car."
        datacollection(n).Answer = "car"
        datacollection(n).Picture = My.Resources.letterC
        n += 1
        datacollection(n).Clue = "D is for dog."
        datacollection(n).Answer = "dog"
        datacollection(n).Picture = My.Resources.letterD
        n += 1
        datacollection(n).Clue = "E is for egg."
        datacollection(n).Answer = "egg"
        datacollection(n).Picture = My.Resources.letterE
        n += 1
        datacollection(n).Clue = "F is for flower."
        datacollection(n).Answer = "flower"
        datacollection(n).Picture = My.Resources.letterF
        n += 1
        datacollection(n).Clue = "G is for goat."
        datacollection(n).Answer = "goat"
        datacollection(n).Picture = My.Resources.letterG
        n += 1
        datacollection(n).Clue = "H is for house."
        datacollection(n).Answer = "house"
        datacollection(n).Picture = My.Resources.letterH
        n += 1
        datacollection(n).Clue = "I is for ice."
        datacollection(n).Answer = "ice"
        datacollection(n).Picture = My.Resources.letterI
        n += 1
        datacollection(n).Clue = "J is for jar."
        datacollection(n).Answer = "jar"
        datacollection(n).Picture = My.Resources.letterJ
        n += 1
        ' After ten increments n is 10 here, so K lands in item 10.
        datacollection(n).Clue = "K is for kangaroo."
        datacollection(n).Answer = "kangaroo"
        datacollection(n).Picture = My.Resources.letterK
        n += 1
        datacollection(n).Clue = "L is for leg."
        datacollection(n).Answer = "leg"
        datacollection(n).Picture = My.Resources.letterL
        n += 1
        datacollection(n).Clue = "M is for mug."
        datacollection(n).Answer = "mug"
        datacollection(n).Picture = My.Resources.letterM
        n += 1
        datacollection(n).Clue = "N is for notebook."
        datacollection(n).Answer = "notebook"
        datacollection(n).Picture = My.Resources.letterN
        n += 1
        datacollection(n).Clue = "O is for owl."
        datacollection(n).Answer = "owl"
        datacollection(n).Picture = My.Resources.letterO
        n += 1
        datacollection(n).Clue = "P is for pick."
        datacollection(n).Answer = "pick"
        datacollection(n).Picture = My.Resources.letterP
        n += 1
        datacollection(n).Clue = "Q is for queen."
        datacollection(n).Answer = "queen"
        datacollection(n).Picture = My.Resources.letterQ
        n += 1
        datacollection(n).Clue = "R is for rainbow."
        datacollection(n).Answer = "rainbow"
        datacollection(n).Picture = My.Resources.letterR
        n += 1
        datacollection(n).Clue = "S is for stool."
        datacollection(n).Answer = "stool"
        datacollection(n).Picture = My.Resources.letterS
        n += 1
        datacollection(n).Clue = "T is for teapot."
        datacollection(n).Answer = "teapot"
        datacollection(n).Picture = My.Resources.letterT
        n += 1
        datacollection(n).Clue = "U is for umbrella."
        datacollection(n).Answer = "umbrella"
        datacollection(n).Picture = My.Resources.letterU
        n += 1
        datacollection(n).Clue = "V is for vest."
        datacollection(n).Answer = "vest"
        datacollection(n).Picture = My.Resources.letterV
        n += 1
        datacollection(n).Clue = "W is for wagon."
        datacollection(n).Answer = "wagon"
        datacollection(n).Picture = My.Resources.letterW
        n += 1
        datacollection(n).Clue = "X is for xylophone."
        datacollection(n).Answer = "xylophone"
        datacollection(n).Picture = My.Resources.letterX
        n += 1
        datacollection(n).Clue = "Y is for yarn."
        datacollection(n).Answer = "yarn"
        datacollection(n).Picture = My.Resources.letterY
        n += 1
        ' n reaches 25 on this block, the last index created by AcquireData. No increment follows,
        ' so no write goes past the 26 items.
        datacollection(n).Clue = "Z is for zeppelin"
        datacollection(n).Answer = "zeppelin"
        datacollection(n).Picture = My.Resources.letterZ

        ' Hands back the same collection that was passed in, now with all 26 positions filled.
        Return datacollection
    End Function

End Module
