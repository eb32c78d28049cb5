''' <summary>
''' Builds a data set of 100 English plural-and-singular pairs for a game. AcquireData fills a
''' GameDataCollection with 100 blank GameDataItem objects, and LoadData then writes into each, by
''' position, a Clue holding a plural form and an Answer holding its singular. The direction
''' matters: the clue is the plural and the answer is the singular, not the other way round. The
''' pairs are not sorted, so an item's index says nothing about the word, and the loop bound in
''' AcquireData must equal the number of rows in LoadData.
''' </summary>
Module Plurals
    Public Function AcquireData() As GameDataCollection
        Dim pdc As New GameDataCollection()
        Dim pd As GameDataItem
        ' 0 To 99 is inclusive, so 100 items are created to match the 100 rows below. Adding a
        ' pair means raising this bound as well.
        For i As Integer = 0 To 99
            pd = New GameDataItem()
            pdc.Add(pd)
        Next
        pdc = LoadData(pdc)
        Return pdc
    End Function
    ''' <summary>
    ''' The rows follow no alphabetical or other order, so a pair can be inserted anywhere as long
    ''' as the count in AcquireData is kept equal to the number of rows.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' i starts at zero by default and each row advances it by one, so criteria/criterion is
        ' index 0 and churches/church is index 99.
        Dim i As Integer
        ' Latin and Greek forms are mixed in from the start, such as -ia back to -ion here and -es
        ' back to -is for crises and oases next. Because of these, no single suffix rule could
        ' rebuild the Answer from the Clue.
        datacollection(i).Clue = "criteria" : datacollection(i).Answer = "criterion" : i += 1
        datacollection(i).Clue = "crises" : datacollection(i).Answer = "crisis" : i += 1
        datacollection(i).Clue = "oases" : datacollection(i).Answer = "oasis" : i += 1
        datacollection(i).Clue = "data" : datacollection(i).Answer = "datum" : i += 1
        datacollection(i).Clue = "cacti" : datacollection(i).Answer = "cactus" : i += 1
        datacollection(i).Clue = "radii" : datacollection(i).Answer = "radius" : i += 1
        ' Regular -s plurals such as amoebas, kilos and pros sit right beside irregular ones, so
        ' both kinds run through the whole list.
        datacollection(i).Clue = "amoebas" : datacollection(i).Answer = "amoeba" : i += 1
        datacollection(i).Clue = "vertebrae" : datacollection(i).Answer = "vertebra" : i += 1
        datacollection(i).Clue = "kilos" : datacollection(i).Answer = "kilo" : i += 1
        datacollection(i).Clue = "tomatoes" : datacollection(i).Answer = "tomato" : i += 1
        datacollection(i).Clue = "pros" : datacollection(i).Answer = "pro" : i += 1
        datacollection(i).Clue = "videos" : datacollection(i).Answer = "video" : i += 1
        ' Vowel-change plurals such as feet and teeth have no suffix to remove at all; the whole
        ' word differs from its singular.
        datacollection(i).Clue = "feet" : datacollection(i).Answer = "foot" : i += 1
        datacollection(i).Clue = "teeth" : datacollection(i).Answer = "tooth" : i += 1
        ' Plurals ending in -ves map back to an f or fe singular, as in hooves to hoof, scarves to
        ' scarf and wives to wife. The Answer keeps that exact original ending.
        datacollection(i).Clue = "hooves" : datacollection(i).Answer = "hoof" : i += 1
        datacollection(i).Clue = "scarves" : datacollection(i).Answer = "scarf" : i += 1
        datacollection(i).Clue = "wives" : datacollection(i).Answer = "wife" : i += 1
        datacollection(i).Clue = "bays" : datacollection(i).Answer = "bay" : i += 1
        datacollection(i).Clue = "edges" : datacollection(i).Answer = "edge" : i += 1
        datacollection(i).Clue = "days" : datacollection(i).Answer = "day" : i += 1
        datacollection(i).Clue = "phenomena" : datacollection(i).Answer = "phenomenon" : i += 1
        datacollection(i).Clue = "diagnoses" : datacollection(i).Answer = "diagnosis" : i += 1
        datacollection(i).Clue = "parentheses" : datacollection(i).Answer = "parenthesis" : i += 1
        datacollection(i).Clue = "media" : datacollection(i).Answer = "medium" : i += 1
        ' Plurals in -i map back to -us, as in foci to focus and stimuli to stimulus.
        datacollection(i).Clue = "foci" : datacollection(i).Answer = "focus" : i += 1
        datacollection(i).Clue = "stimuli" : datacollection(i).Answer = "stimulus" : i += 1
        datacollection(i).Clue = "antennae" : datacollection(i).Answer = "antenna" : i += 1
        datacollection(i).Clue = "autos" : datacollection(i).Answer = "auto" : i += 1
        ' Words ending in o are split between -oes (heroes) and -os (pianos, solos), so each pair
        ' stores its exact spelling rather than following one pattern.
        datacollection(i).Clue = "heroes" : datacollection(i).Answer = "hero" : i += 1
        datacollection(i).Clue = "pianos" : datacollection(i).Answer = "piano" : i += 1
        datacollection(i).Clue = "solos" : datacollection(i).Answer = "solo" : i += 1
        datacollection(i).Clue = "zoos" : datacollection(i).Answer = "zoo" : i += 1
        datacollection(i).Clue = "geese" : datacollection(i).Answer = "goose" : i += 1
        datacollection(i).Clue = "women" : datacollection(i).Answer = "woman" : i += 1
        datacollection(i).Clue = "knives" : datacollection(i).Answer = "knife" : i += 1
        datacollection(i).Clue = "selves" : datacollection(i).Answer = "self" : i += 1
        datacollection(i).Clue = "wolves" : datacollection(i).Answer = "wolf" : i += 1
        ' Plurals in -ies return to -y, as in pennies to penny, while bays, days and boys keep the
        ' y and drop only the s.
        datacollection(i).Clue = "pennies" : datacollection(i).Answer = "penny" : i += 1
        datacollection(i).Clue = "books" : datacollection(i).Answer = "book" : i += 1
        datacollection(i).Clue = "boxes" : datacollection(i).Answer = "box" : i += 1
        datacollection(i).Clue = "analyses" : datacollection(i).Answer = "analysis" : i += 1
        datacollection(i).Clue = "emphases" : datacollection(i).Answer = "emphasis" : i += 1
        datacollection(i).Clue = "synopses" : datacollection(i).Answer = "synopsis" : i += 1
        datacollection(i).Clue = "memorandums" : datacollection(i).Answer = "memorandum" : i += 1
        datacollection(i).Clue = "fungi" : datacollection(i).Answer = "fungus" : i += 1
        datacollection(i).Clue = "syllabi" : datacollection(i).Answer = "syllabus" : i += 1
        datacollection(i).Clue = "formulas" : datacollection(i).Answer = "formula" : i += 1
        datacollection(i).Clue = "echoes" : datacollection(i).Answer = "echo" : i += 1
        datacollection(i).Clue = "memos" : datacollection(i).Answer = "memo" : i += 1
        datacollection(i).Clue = "torpedoes" : datacollection(i).Answer = "torpedo" : i += 1
        datacollection(i).Clue = "sopranos" : datacollection(i).Answer = "soprano" : i += 1
        ' Children and lice show two more irregular shapes: an added -ren, and a vowel change that
        ' also alters the ending.
        datacollection(i).Clue = "children" : datacollection(i).Answer = "child" : i += 1
        datacollection(i).Clue = "lice" : datacollection(i).Answer = "louse" : i += 1
        datacollection(i).Clue = "calves" : datacollection(i).Answer = "calf" : i += 1
        datacollection(i).Clue = "leaves" : datacollection(i).Answer = "leaf" : i += 1
        datacollection(i).Clue = "sheaves" : datacollection(i).Answer = "sheaf" : i += 1
        datacollection(i).Clue = "spies" : datacollection(i).Answer = "spy" : i += 1
        datacollection(i).Clue = "boys" : datacollection(i).Answer = "boy" : i += 1
        datacollection(i).Clue = "patches" : datacollection(i).Answer = "patch" : i += 1
        datacollection(i).Clue = "buildings" : datacollection(i).Answer = "building" : i += 1
        datacollection(i).Clue = "axes" : datacollection(i).Answer = "axis" : i += 1
        datacollection(i).Clue = "hypotheses" : datacollection(i).Answer = "hypothesis" : i += 1
        datacollection(i).Clue = "theses" : datacollection(i).Answer = "thesis" : i += 1
        datacollection(i).Clue = "alumni" : datacollection(i).Answer = "alumnus" : i += 1
        datacollection(i).Clue = "nuclei" : datacollection(i).Answer = "nucleus" : i += 1
        datacollection(i).Clue = "termini" : datacollection(i).Answer = "terminus" : i += 1
        datacollection(i).Clue = "larvae" : datacollection(i).Answer = "larva" : i += 1
        datacollection(i).Clue = "kangaroos" : datacollection(i).Answer = "kangaroo" : i += 1
        datacollection(i).Clue = "potatoes" : datacollection(i).Answer = "potato" : i += 1
        datacollection(i).Clue = "pimentos" : datacollection(i).Answer = "pimento" : i += 1
        datacollection(i).Clue = "studios" : datacollection(i).Answer = "studio" : i += 1
        ' Plurals in -en map back the same way, as in oxen to ox, and men and firemen to man and
        ' fireman.
        datacollection(i).Clue = "oxen" : datacollection(i).Answer = "ox" : i += 1
        datacollection(i).Clue = "men" : datacollection(i).Answer = "man" : i += 1
        datacollection(i).Clue = "elves" : datacollection(i).Answer = "elf" : i += 1
        datacollection(i).Clue = "lives" : datacollection(i).Answer = "life" : i += 1
        datacollection(i).Clue = "shelves" : datacollection(i).Answer = "shelf" : i += 1
        datacollection(i).Clue = "ospreys" : datacollection(i).Answer = "osprey" : i += 1
        datacollection(i).Clue = "horses" : datacollection(i).Answer = "horse" : i += 1
        datacollection(i).Clue = "pencils" : datacollection(i).Answer = "pencil" : i += 1
        datacollection(i).Clue = "foxes" : datacollection(i).Answer = "fox" : i += 1
        ' Every Clue and every Answer is a single lowercase word, with no capitals, spaces or
        ' hyphens anywhere in this list.
        datacollection(i).Clue = "bases" : datacollection(i).Answer = "basis" : i += 1
        datacollection(i).Clue = "neuroses" : datacollection(i).Answer = "neurosis" : i += 1
        datacollection(i).Clue = "bacteria" : datacollection(i).Answer = "bacterium" : i += 1
        datacollection(i).Clue = "bacilli" : datacollection(i).Answer = "bacillus" : i += 1
        datacollection(i).Clue = "octopi" : datacollection(i).Answer = "octopus" : i += 1
        datacollection(i).Clue = "algae" : datacollection(i).Answer = "alga" : i += 1
        datacollection(i).Clue = "nebulas" : datacollection(i).Answer = "nebula" : i += 1
        datacollection(i).Clue = "embargoes" : datacollection(i).Answer = "embargo" : i += 1
        datacollection(i).Clue = "photos" : datacollection(i).Answer = "photo" : i += 1
        datacollection(i).Clue = "vetoes" : datacollection(i).Answer = "veto" : i += 1
        datacollection(i).Clue = "tattoos" : datacollection(i).Answer = "tattoo" : i += 1
        datacollection(i).Clue = "firemen" : datacollection(i).Answer = "fireman" : i += 1
        datacollection(i).Clue = "mice" : datacollection(i).Answer = "mouse" : i += 1
        datacollection(i).Clue = "halves" : datacollection(i).Answer = "half" : i += 1
        datacollection(i).Clue = "loaves" : datacollection(i).Answer = "loaf" : i += 1
        datacollection(i).Clue = "thieves" : datacollection(i).Answer = "thief" : i += 1
        datacollection(i).Clue = "poppies" : datacollection(i).Answer = "poppy" : i += 1
        datacollection(i).Clue = "beds" : datacollection(i).Answer = "bed" : i += 1
        datacollection(i).Clue = "prizes" : datacollection(i).Answer = "prize" : i += 1
        ' The last row has no increment, which leaves i at 99, the last index created.
        datacollection(i).Clue = "churches" : datacollection(i).Answer = "church"

        ' Returns the datacollection parameter once all 100 rows have been written.
        Return datacollection
    End Function
End Module
