''' <summary>
''' Builds the rhyming-words game data. AcquireData first creates 100 empty GameDataItem objects in
''' a GameDataCollection, then passes the collection to LoadData. LoadData walks a counter x upward
''' from 0 and writes a Clue word and its matching Answer word into each slot in turn. LoadData
''' never adds items; it only sets properties on items that already exist, so the number of blanks
''' made in AcquireData and the number of entries written here must agree. Picture is never assigned
''' for these items, and the filled collection is what AcquireData returns.
''' </summary>
Module RhymingWords
    ''' <summary>
    ''' Each call starts from a New GameDataCollection with new items, so two calls give two
    ''' separate collections rather than sharing one.
    ''' </summary>
    Public Function AcquireData() As GameDataCollection
        Dim data As New GameDataCollection
        Dim datum As GameDataItem
        ' 0 To 99 is inclusive, so this makes 100 blank items at indices 0 through 99. LoadData
        ' writes exactly 100 pairs, the last at index 99, so every slot ends up filled and none
        ' stays blank.
        For i = 0 To 99 'make blank items
            datum = New GameDataItem
            data.Add(datum)
        Next
        ' Filling must come after the loop, because LoadData assigns Clue and Answer through the
        ' index on existing items rather than adding new ones; with fewer blanks, the later
        ' indices would refer to items that do not exist.
        data = LoadData(data)
        Return data
    End Function
    ''' <summary>
    ''' Takes the blank collection, fills it in place entry by entry, and returns the collection it
    ''' was given so AcquireData can pass it on.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' x is never assigned before use, so it starts at 0 as every VB Integer local does. Each
        ' pair is written at x before x is incremented, so the nth pair listed lands at index n-1:
        ' bat/cat at 0, coat/boat at 9.
        Dim x As Integer

        ' Every entry follows the same three steps: set Clue, set Answer, advance x. Inserting or
        ' removing an entry shifts the index of every entry after it, and an entry beyond index 99
        ' also needs another blank item in AcquireData.
        datacollection(x).Clue = "bat"
        datacollection(x).Answer = "cat"
        x += 1
        datacollection(x).Clue = "see"
        datacollection(x).Answer = "me"
        x += 1
        datacollection(x).Clue = "tote"
        datacollection(x).Answer = "note"
        x += 1
        datacollection(x).Clue = "tree"
        datacollection(x).Answer = "three"
        x += 1
        datacollection(x).Clue = "gale"
        datacollection(x).Answer = "male"
        x += 1
        datacollection(x).Clue = "nap"
        datacollection(x).Answer = "cap"
        x += 1
        datacollection(x).Clue = "pen"
        datacollection(x).Answer = "men"
        x += 1
        datacollection(x).Clue = "claw"
        datacollection(x).Answer = "saw"
        x += 1
        datacollection(x).Clue = "thin"
        datacollection(x).Answer = "spin"
        x += 1
        datacollection(x).Clue = "coat"
        datacollection(x).Answer = "boat"
        x += 1
        datacollection(x).Clue = "proof"
        datacollection(x).Answer = "roof"
        x += 1
        datacollection(x).Clue = "spice"
        datacollection(x).Answer = "ice"
        x += 1
        datacollection(x).Clue = "about"
        ' The answer "out" at index 12 appears again as the answer at index 15 (shout), so Answer
        ' values are not unique across items.
        datacollection(x).Answer = "out"
        x += 1
        datacollection(x).Clue = "fiddle"
        datacollection(x).Answer = "diddle"
        x += 1
        datacollection(x).Clue = "thorn"
        datacollection(x).Answer = "corn"
        x += 1
        datacollection(x).Clue = "shout"
        datacollection(x).Answer = "out"
        x += 1
        datacollection(x).Clue = "mug"
        datacollection(x).Answer = "bug"
        x += 1
        datacollection(x).Clue = "tails"
        datacollection(x).Answer = "snails"
        x += 1
        datacollection(x).Clue = "money"
        datacollection(x).Answer = "honey"
        x += 1
        datacollection(x).Clue = "living"
        datacollection(x).Answer = "giving"
        x += 1
        datacollection(x).Clue = "ring"
        datacollection(x).Answer = "sing"
        x += 1
        datacollection(x).Clue = "dad"
        datacollection(x).Answer = "sad"
        x += 1
        datacollection(x).Clue = "stream"
        datacollection(x).Answer = "dream"
        x += 1
        datacollection(x).Clue = "back"
        datacollection(x).Answer = "track"
        x += 1
        datacollection(x).Clue = "tall"
        datacollection(x).Answer = "wall"
        x += 1
        datacollection(x).Clue = "cash"
        datacollection(x).Answer = "rash"
        x += 1
        datacollection(x).Clue = "spell"
        datacollection(x).Answer = "dwell"
        x += 1
        datacollection(x).Clue = "plate"
        datacollection(x).Answer = "mate"
        x += 1
        datacollection(x).Clue = "nine"
        datacollection(x).Answer = "mine"
        x += 1
        datacollection(x).Clue = "oil"
        datacollection(x).Answer = "boil"
        x += 1
        datacollection(x).Clue = "took"
        datacollection(x).Answer = "book"
        x += 1
        datacollection(x).Clue = "five"
        datacollection(x).Answer = "alive"
        x += 1
        datacollection(x).Clue = "peep"
        datacollection(x).Answer = "creep"
        x += 1
        datacollection(x).Clue = "noon"
        datacollection(x).Answer = "soon"
        x += 1
        datacollection(x).Clue = "shot"
        datacollection(x).Answer = "not"
        x += 1
        datacollection(x).Clue = "how"
        datacollection(x).Answer = "cow"
        x += 1
        datacollection(x).Clue = "jump"
        datacollection(x).Answer = "bump"
        x += 1
        datacollection(x).Clue = "nice"
        ' "spice" was the Clue at index 11 and is the Answer here at index 37, so the same word
        ' can play either role in different items.
        datacollection(x).Answer = "spice"
        x += 1
        datacollection(x).Clue = "tub"
        datacollection(x).Answer = "dub"
        x += 1
        datacollection(x).Clue = "knee"
        datacollection(x).Answer = "key"
        x += 1
        datacollection(x).Clue = "block"
        datacollection(x).Answer = "lock"
        x += 1
        datacollection(x).Clue = "hall"
        datacollection(x).Answer = "fall"
        x += 1
        datacollection(x).Clue = "sink"
        datacollection(x).Answer = "drink"
        x += 1
        datacollection(x).Clue = "mail"
        datacollection(x).Answer = "jail"
        x += 1
        datacollection(x).Clue = "ham"
        datacollection(x).Answer = "jam"
        x += 1
        datacollection(x).Clue = "wide"
        datacollection(x).Answer = "ride"
        x += 1
        datacollection(x).Clue = "sheep"
        datacollection(x).Answer = "steep"
        x += 1
        datacollection(x).Clue = "wife"
        datacollection(x).Answer = "life"
        x += 1
        datacollection(x).Clue = "swing"
        datacollection(x).Answer = "cling"
        x += 1
        datacollection(x).Clue = "stroke"
        datacollection(x).Answer = "joke"
        x += 1
        datacollection(x).Clue = "room"
        datacollection(x).Answer = "bloom"
        x += 1
        datacollection(x).Clue = "hen"
        datacollection(x).Answer = "ten"
        x += 1
        datacollection(x).Clue = "best"
        datacollection(x).Answer = "west"
        x += 1
        datacollection(x).Clue = "shoot"
        datacollection(x).Answer = "boot"
        x += 1
        datacollection(x).Clue = "fought"
        datacollection(x).Answer = "brought"
        x += 1
        datacollection(x).Clue = "throw"
        datacollection(x).Answer = "row"
        x += 1
        datacollection(x).Clue = "trunk"
        datacollection(x).Answer = "sunk"
        x += 1
        datacollection(x).Clue = "rattle"
        datacollection(x).Answer = "battle"
        x += 1
        datacollection(x).Clue = "well"
        datacollection(x).Answer = "shell"
        x += 1
        datacollection(x).Clue = "mellow"
        datacollection(x).Answer = "yellow"
        x += 1
        datacollection(x).Clue = "beat"
        datacollection(x).Answer = "eat"
        x += 1
        datacollection(x).Clue = "fad"
        datacollection(x).Answer = "glad"
        x += 1
        datacollection(x).Clue = "need"
        datacollection(x).Answer = "lead"
        x += 1
        datacollection(x).Clue = "train"
        datacollection(x).Answer = "brain"
        x += 1
        datacollection(x).Clue = "game"
        datacollection(x).Answer = "came"
        x += 1
        datacollection(x).Clue = "trick"
        datacollection(x).Answer = "kick"
        x += 1
        datacollection(x).Clue = "heel"
        datacollection(x).Answer = "wheel"
        x += 1
        datacollection(x).Clue = "light"
        datacollection(x).Answer = "bright"
        x += 1
        datacollection(x).Clue = "ink"
        datacollection(x).Answer = "blink"
        x += 1
        datacollection(x).Clue = "boo"
        datacollection(x).Answer = "zoo"
        x += 1
        datacollection(x).Clue = "mood"
        datacollection(x).Answer = "food"
        x += 1
        datacollection(x).Clue = "snow"
        ' "blow" is the Answer at index 71 and comes back as the Clue at index 81, paired there
        ' with "glow".
        datacollection(x).Answer = "blow"
        x += 1
        datacollection(x).Clue = "stick"
        datacollection(x).Answer = "quick"
        x += 1
        datacollection(x).Clue = "top"
        datacollection(x).Answer = "crop"
        x += 1
        datacollection(x).Clue = "would"
        datacollection(x).Answer = "could"
        x += 1
        datacollection(x).Clue = "crown"
        datacollection(x).Answer = "brown"
        x += 1
        ' The Clue "away" at index 76 is repeated at index 86 with the answer "tray", and "away"
        ' is also the Answer at index 91, so neither field alone identifies an item.
        datacollection(x).Clue = "away"
        datacollection(x).Answer = "may"
        x += 1
        datacollection(x).Clue = "mitten"
        datacollection(x).Answer = "kitten"
        x += 1
        datacollection(x).Clue = "twelve"
        datacollection(x).Answer = "delve"
        x += 1
        datacollection(x).Clue = "pioneer"
        datacollection(x).Answer = "engineer"
        x += 1
        datacollection(x).Clue = "risk"
        datacollection(x).Answer = "disk"
        x += 1
        datacollection(x).Clue = "blow"
        datacollection(x).Answer = "glow"
        x += 1
        datacollection(x).Clue = "head"
        datacollection(x).Answer = "dead"
        x += 1
        datacollection(x).Clue = "lake"
        datacollection(x).Answer = "cake"
        x += 1
        datacollection(x).Clue = "tan"
        datacollection(x).Answer = "ran"
        x += 1
        datacollection(x).Clue = "quest"
        ' "best" is the Answer here at index 85 after being a Clue at index 52, another word used
        ' in both fields.
        datacollection(x).Answer = "best"
        x += 1
        datacollection(x).Clue = "away"
        datacollection(x).Answer = "tray"
        x += 1
        datacollection(x).Clue = "smile"
        datacollection(x).Answer = "mile"
        x += 1
        datacollection(x).Clue = "pit"
        datacollection(x).Answer = "sit"
        x += 1
        datacollection(x).Clue = "good"
        datacollection(x).Answer = "wood"
        x += 1
        datacollection(x).Clue = "pool"
        datacollection(x).Answer = "cool"
        x += 1
        datacollection(x).Clue = "day"
        datacollection(x).Answer = "away"
        x += 1
        datacollection(x).Clue = "log"
        datacollection(x).Answer = "frog"
        x += 1
        datacollection(x).Clue = "more"
        datacollection(x).Answer = "bore"
        x += 1
        datacollection(x).Clue = "mouse"
        datacollection(x).Answer = "house"
        x += 1
        datacollection(x).Clue = "puck"
        datacollection(x).Answer = "duck"
        x += 1
        datacollection(x).Clue = "dandy"
        datacollection(x).Answer = "handy"
        x += 1
        datacollection(x).Clue = "fear"
        datacollection(x).Answer = "dear"
        x += 1
        datacollection(x).Clue = "glass"
        datacollection(x).Answer = "brass"
        x += 1
        ' This is the hundredth pair, at index 99, the last slot AcquireData created. No increment
        ' follows it, so x ends at 99 and the filled collection is returned.
        datacollection(x).Clue = "meter"
        datacollection(x).Answer = "liter"
        Return datacollection
    End Function
End Module
