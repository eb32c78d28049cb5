''' <summary>
''' Holds the antonym word set. Each entry pairs a clue with its opposite word as the answer, and
''' each entry sits at a fixed index given by its position in LoadData.
''' </summary>
Module Antonyms
    'this sub should do two things:
    '1) add 600 items [0-599] to the collection.
    '2) load any data you want automatically added
    Public Function AcquireData() As GameDataCollection

        ' arr is the collection that ends up being returned. The 600 Add calls in the loop create
        ' the slots that LoadData writes through, so AcquireData does not rely on the collection
        ' starting with any items of its own. LoadData's indexes 0 to 599 refer to the items added
        ' here.
        Dim arr As New GameDataCollection
        ' item is declared once, outside the loop, but gets a fresh object on every pass. When the
        ' loop ends it refers only to the last of the 600 items, and nothing after the loop reads
        ' it.
        Dim item As GameDataItem
        ' The upper bound 599 must agree with the number of pairs LoadData writes, which is
        ' exactly 600 (indexes 0 to 599). Adding a pair there without raising this bound leaves
        ' that pair with no slot to be written into. Removing pairs leaves the trailing items
        ' holding whatever a new GameDataItem starts with.
        For i As Integer = 0 To 599
            ' A new item is created on every pass so each index gets its own object. Reusing a
            ' single instance would put the same object in all 600 slots, and every slot would
            ' then show the last pair LoadData wrote.
            item = New GameDataItem
            ' The slots have to exist before LoadData runs, because LoadData only assigns through
            ' the indexer and never calls Add.
            arr.Add(item)
        Next
        ' LoadData fills the collection it is given and returns that same reference, so this
        ' reassignment leaves arr pointing at the now-filled collection.
        arr = LoadData(arr)


        ' Each call creates a new collection and 600 new items, then fills them again. Two calls
        ' therefore return separate collections, and editing the clue or answer of one result
        ' leaves the other unchanged. The entries come back at the same fixed indexes every time,
        ' for example "abrupt" at 100.
        Return arr
    End Function

    ''' <summary>
    ''' Writes a clue and an answer into slots 0 to 599, strictly in source order. It requires
    ''' datacollection to already hold at least 600 items. An entry's position in this list is its
    ''' index: the first pair is index 0, "abrupt" is 100 and "wonderful" is 599.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' i is the only cursor, and every pair after the first must be preceded by exactly one "i
        ' = i + 1". If one increment is dropped, the next pair overwrites the slot before it and
        ' the final slot keeps whatever it held. If one is doubled, a slot is skipped and the last
        ' pair lands at 600. Inserting a pair anywhere shifts every later pair up by one index.
        Dim i As Integer = 0

        ' Index 0. Each later pair sits exactly one index above the one before it.
        datacollection(i).Clue = "ability"
        ' Every entry is two assignments to the same slot, Clue first and then Answer, both using
        ' the current value of i, so a pair always lands together. Here the answer is the clue
        ' with a prefix added, as with "able" and "unable" at index 1 just below.
        datacollection(i).Answer = "inability"

        ' This first increment moves i from 0 to 1. There are 599 of these lines in all, which is
        ' why the final pair lands at 599. Where each pair goes is set by how many increments come
        ' before it, not by counting the pairs themselves.
        i = i + 1
        datacollection(i).Clue = "able"
        datacollection(i).Answer = "unable"

        i = i + 1
        datacollection(i).Clue = "black"
        datacollection(i).Answer = "white"

        i = i + 1
        datacollection(i).Clue = "up"
        datacollection(i).Answer = "down"

        i = i + 1
        datacollection(i).Clue = "near"
        datacollection(i).Answer = "far"

        i = i + 1
        datacollection(i).Clue = "past"
        datacollection(i).Answer = "future"

        i = i + 1
        datacollection(i).Clue = "previous"
        datacollection(i).Answer = "next"

        i = i + 1
        datacollection(i).Clue = "backward"
        datacollection(i).Answer = "forward"

        i = i + 1
        datacollection(i).Clue = "big"
        datacollection(i).Answer = "small"

        i = i + 1
        ' "tall" with "short" at index 9 is repeated exactly at index 543. "short" is also the
        ' answer for "long" at index 58. So neither the clue text nor the answer text picks out a
        ' single entry.
        datacollection(i).Clue = "tall"
        datacollection(i).Answer = "short"

        i = i + 1
        ' "happy" with "sad" at index 10 appears again at 308, and the reverse, "sad" with
        ' "happy", sits at 472. Both directions are stored as separate entries; neither is derived
        ' from the other.
        datacollection(i).Clue = "happy"
        datacollection(i).Answer = "sad"

        i = i + 1
        ' Related entries can use different word forms: "subtraction" here at index 11, against
        ' "subtract" with "add" at 534. A comparison by exact text treats these as unrelated
        ' entries.
        datacollection(i).Clue = "subtraction"
        datacollection(i).Answer = "addition"

        i = i + 1
        datacollection(i).Clue = "horizontal"
        datacollection(i).Answer = "vertical"

        i = i + 1
        datacollection(i).Clue = "lack"
        datacollection(i).Answer = "have"

        i = i + 1
        datacollection(i).Clue = "in"
        datacollection(i).Answer = "out"

        i = i + 1
        datacollection(i).Clue = "open"
        datacollection(i).Answer = "close"

        i = i + 1
        datacollection(i).Clue = "day"
        datacollection(i).Answer = "night"

        i = i + 1
        datacollection(i).Clue = "man"
        datacollection(i).Answer = "woman"

        i = i + 1
        datacollection(i).Clue = "wife"
        datacollection(i).Answer = "husband"

        i = i + 1
        ' "pass" with "fail" is index 19. "fail" is also the answer for "accomplish" at 103 and
        ' for "succeed" at 535, and it is the clue for "succeed" at 263. One word can take part in
        ' several entries, on either side.
        datacollection(i).Clue = "pass"
        datacollection(i).Answer = "fail"

        i = i + 1
        datacollection(i).Clue = "fast"
        datacollection(i).Answer = "slow"

        i = i + 1
        datacollection(i).Clue = "strong"
        datacollection(i).Answer = "weak"

        i = i + 1
        datacollection(i).Clue = "awake"
        datacollection(i).Answer = "asleep"

        i = i + 1
        datacollection(i).Clue = "conscious"
        datacollection(i).Answer = "unconscious"

        i = i + 1
        datacollection(i).Clue = "quiet"
        datacollection(i).Answer = "loud"

        i = i + 1
        datacollection(i).Clue = "float"
        datacollection(i).Answer = "sink"

        i = i + 1
        ' "hot" with "cold" at index 26 is repeated at 320, and "cold" with "hot" appears at 175.
        ' "wintry" at 598 also has "hot" as its answer, so "hot" is reached from more than one
        ' clue.
        datacollection(i).Clue = "hot"
        datacollection(i).Answer = "cold"

        i = i + 1
        datacollection(i).Clue = "dirty"
        datacollection(i).Answer = "clean"

        i = i + 1
        datacollection(i).Clue = "impure"
        datacollection(i).Answer = "pure"

        i = i + 1
        datacollection(i).Clue = "sit"
        datacollection(i).Answer = "stand"

        i = i + 1
        datacollection(i).Clue = "run"
        datacollection(i).Answer = "walk"

        i = i + 1
        datacollection(i).Clue = "on"
        datacollection(i).Answer = "off"

        i = i + 1
        datacollection(i).Clue = "punish"
        datacollection(i).Answer = "reward"

        i = i + 1
        ' "right" is index 33 here, with "wrong" as its answer. At index 34, just below, the same
        ' word is the answer to "left". The text alone does not record which sense is meant.
        ' "left" with "right" is repeated at 368.
        datacollection(i).Clue = "right"
        datacollection(i).Answer = "wrong"

        i = i + 1
        datacollection(i).Clue = "left"
        datacollection(i).Answer = "right"

        i = i + 1
        datacollection(i).Clue = "upper"
        datacollection(i).Answer = "lower"

        i = i + 1
        datacollection(i).Clue = "exciting"
        datacollection(i).Answer = "boring"

        i = i + 1
        datacollection(i).Clue = "mine"
        datacollection(i).Answer = "yours"

        i = i + 1
        datacollection(i).Clue = "skinny"
        datacollection(i).Answer = "fat"

        i = i + 1
        datacollection(i).Clue = "round"
        datacollection(i).Answer = "square"

        i = i + 1
        datacollection(i).Clue = "print"
        datacollection(i).Answer = "write"

        i = i + 1
        datacollection(i).Clue = "moon"
        datacollection(i).Answer = "sun"

        i = i + 1
        datacollection(i).Clue = "son"
        datacollection(i).Answer = "daughter"

        i = i + 1
        ' "old" with "young" is index 43. Two entries later, at 45, "old" is the answer to "new".
        ' "old" with "new" appears at 411, and "new" with "old" is repeated at 404. "adult" at 109
        ' also has "young" as its answer.
        datacollection(i).Clue = "old"
        datacollection(i).Answer = "young"

        i = i + 1
        ' "bad" with "good" is index 44, while "bad" at 134 has "nice" as its answer, and "good"
        ' with "bad" sits at 300. The same clue can therefore expect a different answer depending
        ' on which index is read.
        datacollection(i).Clue = "bad"
        datacollection(i).Answer = "good"

        i = i + 1
        datacollection(i).Clue = "new"
        datacollection(i).Answer = "old"

        i = i + 1
        datacollection(i).Clue = "late"
        datacollection(i).Answer = "early"

        i = i + 1
        datacollection(i).Clue = "below"
        datacollection(i).Answer = "above"

        i = i + 1
        ' "dry" with "wet" at index 48 is repeated exactly at 237, and the reverse, "wet" with
        ' "dry", is at 594.
        datacollection(i).Clue = "dry"
        datacollection(i).Answer = "wet"

        i = i + 1
        datacollection(i).Clue = "common"
        datacollection(i).Answer = "rare"

        i = i + 1
        datacollection(i).Clue = "come"
        datacollection(i).Answer = "go"

        i = i + 1
        ' "rich" with "poor" is index 51. "excellent" at 254 has the same answer, "poor", so two
        ' quite different clues share one answer string.
        datacollection(i).Clue = "rich"
        datacollection(i).Answer = "poor"

        i = i + 1
        datacollection(i).Clue = "healthy"
        datacollection(i).Answer = "sick"

        i = i + 1
        datacollection(i).Clue = "boy"
        datacollection(i).Answer = "girl"

        i = i + 1
        datacollection(i).Clue = "always"
        datacollection(i).Answer = "never"

        i = i + 1
        datacollection(i).Clue = "she"
        datacollection(i).Answer = "he"

        i = i + 1
        datacollection(i).Clue = "light"
        datacollection(i).Answer = "dark"

        i = i + 1
        datacollection(i).Clue = "pull"
        datacollection(i).Answer = "push"

        i = i + 1
        datacollection(i).Clue = "long"
        datacollection(i).Answer = "short"

        i = i + 1
        datacollection(i).Clue = "lost"
        datacollection(i).Answer = "found"

        i = i + 1
        ' "yes" with "no" is index 60. Values include two-letter words, such as "no" here and
        ' "up", "in", "on" and "he" elsewhere in this first block of 100.
        datacollection(i).Clue = "yes"
        datacollection(i).Answer = "no"

        i = i + 1
        datacollection(i).Clue = "first"
        datacollection(i).Answer = "last"

        i = i + 1
        datacollection(i).Clue = "full"
        datacollection(i).Answer = "empty"

        i = i + 1
        datacollection(i).Clue = "south"
        datacollection(i).Answer = "north"

        i = i + 1
        datacollection(i).Clue = "east"
        datacollection(i).Answer = "west"

        i = i + 1
        ' "dead" with "alive" at index 65 is repeated exactly at 204.
        datacollection(i).Clue = "dead"
        datacollection(i).Answer = "alive"

        i = i + 1
        datacollection(i).Clue = "thick"
        datacollection(i).Answer = "thin"

        i = i + 1
        datacollection(i).Clue = "ceiling"
        datacollection(i).Answer = "floor"

        i = i + 1
        ' "love" with "hate" is index 68 and is repeated at 377. "like" at 371 has the same
        ' answer, and "hate" with "love" is at 312.
        datacollection(i).Clue = "love"
        datacollection(i).Answer = "hate"

        i = i + 1
        datacollection(i).Clue = "work"
        datacollection(i).Answer = "play"

        i = i + 1
        ' "buy" with "sell" at index 70 is repeated exactly at 154, and "sell" with "buy" is at
        ' 486. "buyer" and "seller", at 155 and 487, form a separate pair of entries with their
        ' own text.
        datacollection(i).Clue = "buy"
        datacollection(i).Answer = "sell"

        i = i + 1
        datacollection(i).Clue = "frown"
        datacollection(i).Answer = "smile"

        i = i + 1
        datacollection(i).Clue = "sunrise"
        datacollection(i).Answer = "sunset"

        i = i + 1
        datacollection(i).Clue = "truths"
        datacollection(i).Answer = "lies"

        i = i + 1
        datacollection(i).Clue = "soft"
        datacollection(i).Answer = "hard"

        i = i + 1
        datacollection(i).Clue = "bride"
        datacollection(i).Answer = "groom"

        i = i + 1
        datacollection(i).Clue = "dumb"
        datacollection(i).Answer = "smart"

        i = i + 1
        datacollection(i).Clue = "tame"
        datacollection(i).Answer = "wild"

        i = i + 1
        datacollection(i).Clue = "con"
        datacollection(i).Answer = "pro"

        i = i + 1
        datacollection(i).Clue = "rough"
        datacollection(i).Answer = "smooth"

        i = i + 1
        datacollection(i).Clue = "most"
        datacollection(i).Answer = "least"

        i = i + 1
        ' "question" with "answer" at index 81 is repeated at 449. "answer" with "question" is at
        ' 123, and "ask" at 130 also takes "answer". The word "answer" here is just stored text;
        ' it has nothing to do with the Answer property that holds it.
        datacollection(i).Clue = "question"
        datacollection(i).Answer = "answer"

        i = i + 1
        datacollection(i).Clue = "positive"
        datacollection(i).Answer = "negative"

        i = i + 1
        datacollection(i).Clue = "suffix"
        datacollection(i).Answer = "prefix"

        i = i + 1
        datacollection(i).Clue = "stationary"
        datacollection(i).Answer = "moving"

        i = i + 1
        datacollection(i).Clue = "do"
        datacollection(i).Answer = "don't"

        i = i + 1
        datacollection(i).Clue = "high"
        datacollection(i).Answer = "low"

        i = i + 1
        datacollection(i).Clue = "murky"
        datacollection(i).Answer = "clear"

        i = i + 1
        ' "even" with "odd" is index 88, and "odd" with "normal" is 89. The answer of one entry is
        ' the clue of the very next entry, which pairs it with a different opposite.
        datacollection(i).Clue = "even"
        datacollection(i).Answer = "odd"

        i = i + 1
        datacollection(i).Clue = "odd"
        datacollection(i).Answer = "normal"

        i = i + 1
        ' "foul" with "fair" is index 90. "fair" becomes a clue at 265 with "unfair", and "unfair"
        ' with "fair" is at 568.
        datacollection(i).Clue = "foul"
        datacollection(i).Answer = "fair"

        i = i + 1
        datacollection(i).Clue = "sane"
        datacollection(i).Answer = "crazy"

        i = i + 1
        datacollection(i).Clue = "summer"
        datacollection(i).Answer = "winter"

        i = i + 1
        datacollection(i).Clue = "rise"
        datacollection(i).Answer = "fall"

        i = i + 1
        datacollection(i).Clue = "dusk"
        datacollection(i).Answer = "dawn"

        i = i + 1
        ' "war" with "peace" at index 95 is repeated exactly at 587.
        datacollection(i).Clue = "war"
        datacollection(i).Answer = "peace"

        i = i + 1
        ' "whisper" has "shout" as its answer here at index 96 but "scream" at 595. Meanwhile
        ' "shout" with "shriek" is at 494 and "shriek" with "shout" is at 497.
        datacollection(i).Clue = "whisper"
        datacollection(i).Answer = "shout"

        i = i + 1
        datacollection(i).Clue = "back"
        datacollection(i).Answer = "front"

        i = i + 1
        datacollection(i).Clue = "mountain"
        datacollection(i).Answer = "valley"

        i = i + 1
        ' "break" with "fix" is index 99, the last of the first 100 entries. The increment that
        ' follows sets i to 100 for "abrupt".
        datacollection(i).Clue = "break"
        datacollection(i).Answer = "fix"

        i = i + 1
        ' Index 100. From here on the clues run mostly in alphabetical order, while indexes 0 to
        ' 99 hold common opposites in no set order. Nothing in this module depends on that order;
        ' only the count of 600 matters here.
        datacollection(i).Clue = "abrupt"
        ' "polite" is the answer here at index 100, and also for "bossy" at 146 and "vulgar" at
        ' 584. It is a clue with "rude" at 432, and "rude" with "polite" is at 470.
        datacollection(i).Answer = "polite"

        i = i + 1
        ' "abundant" with "insufficient" is index 101, and the reverse is at 346. "insufficient"
        ' is also the answer for "extra" at 262 and "sufficient" at 536.
        datacollection(i).Clue = "abundant"
        datacollection(i).Answer = "insufficient"

        i = i + 1
        datacollection(i).Clue = "accidental"
        datacollection(i).Answer = "deliberate"

        i = i + 1
        datacollection(i).Clue = "accomplish"
        datacollection(i).Answer = "fail"

        i = i + 1
        datacollection(i).Clue = "accuse"
        datacollection(i).Answer = "forgive"

        i = i + 1
        datacollection(i).Clue = "achievement"
        datacollection(i).Answer = "failure"

        i = i + 1
        datacollection(i).Clue = "actual"
        datacollection(i).Answer = "fake"

        i = i + 1
        datacollection(i).Clue = "add"
        datacollection(i).Answer = "remove"

        i = i + 1
        datacollection(i).Clue = "admit"
        datacollection(i).Answer = "hide"

        i = i + 1
        datacollection(i).Clue = "adult"
        datacollection(i).Answer = "young"

        i = i + 1
        datacollection(i).Clue = "advance"
        datacollection(i).Answer = "leave"

        i = i + 1
        datacollection(i).Clue = "aggressive"
        datacollection(i).Answer = "submissive"

        i = i + 1
        datacollection(i).Clue = "agile"
        datacollection(i).Answer = "clumsy"

        i = i + 1
        ' "agree" with "disagree" is index 113, and "disagree" with "agree" is 219. "argue" at 127
        ' also has "agree" as its answer.
        datacollection(i).Clue = "agree"
        datacollection(i).Answer = "disagree"

        i = i + 1
        datacollection(i).Clue = "agreeable"
        datacollection(i).Answer = "unfriendly"

        i = i + 1
        datacollection(i).Clue = "alert"
        datacollection(i).Answer = "careless"

        i = i + 1
        datacollection(i).Clue = "allow"
        datacollection(i).Answer = "prevent"

        i = i + 1
        datacollection(i).Clue = "ancestor"
        datacollection(i).Answer = "offspring"

        i = i + 1
        datacollection(i).Clue = "anger"
        datacollection(i).Answer = "pacify"

        i = i + 1
        ' "angry" with "happy" is index 119. "happy" is the answer for many clues, among them
        ' "glum" at 299, "grumpy" at 306, "miserable" at 389, "sad" at 472 and "solemn" at 514.
        datacollection(i).Clue = "angry"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "annoy"
        datacollection(i).Answer = "please"

        i = i + 1
        datacollection(i).Clue = "annoyed"
        datacollection(i).Answer = "glad"

        i = i + 1
        datacollection(i).Clue = "annoying"
        datacollection(i).Answer = "nice"

        i = i + 1
        datacollection(i).Clue = "answer"
        datacollection(i).Answer = "question"

        i = i + 1
        datacollection(i).Clue = "apathetic"
        datacollection(i).Answer = "enthusiastic"

        i = i + 1
        datacollection(i).Clue = "appear"
        datacollection(i).Answer = "disappear"

        i = i + 1
        datacollection(i).Clue = "approve"
        datacollection(i).Answer = "disapprove"

        i = i + 1
        datacollection(i).Clue = "argue"
        datacollection(i).Answer = "agree"

        i = i + 1
        datacollection(i).Clue = "argumentative"
        datacollection(i).Answer = "submissive"

        i = i + 1
        datacollection(i).Clue = "arrange"
        datacollection(i).Answer = "disorganize"

        i = i + 1
        datacollection(i).Clue = "ask"
        datacollection(i).Answer = "answer"

        i = i + 1
        datacollection(i).Clue = "attack"
        datacollection(i).Answer = "protect"

        i = i + 1
        datacollection(i).Clue = "attract"
        datacollection(i).Answer = "repel"

        i = i + 1
        datacollection(i).Clue = "avoid"
        datacollection(i).Answer = "seek"

        i = i + 1
        ' "nice" is the answer for "bad" here at 134, and also for "annoying" at 122, "horrible"
        ' at 319, "nasty" at 398 and "pathetic" at 422. "nice" with "nasty" is at 405.
        datacollection(i).Clue = "bad"
        datacollection(i).Answer = "nice"

        i = i + 1
        datacollection(i).Clue = "ban"
        datacollection(i).Answer = "allow"

        i = i + 1
        datacollection(i).Clue = "beautiful"
        datacollection(i).Answer = "ugly"

        i = i + 1
        ' "befriend" with "help" is index 137. "help" becomes a clue at 315 with "hinder", and
        ' "hinder" with "further" and "further" with "hinder" appear at 317 and 290.
        datacollection(i).Clue = "befriend"
        datacollection(i).Answer = "help"

        i = i + 1
        datacollection(i).Clue = "begin"
        datacollection(i).Answer = "finish"

        i = i + 1
        datacollection(i).Clue = "believable"
        datacollection(i).Answer = "unbelievable"

        i = i + 1
        datacollection(i).Clue = "believe"
        datacollection(i).Answer = "doubt"

        i = i + 1
        ' "big" with "small" repeats the pair at index 8; this one is index 141. Clues are not
        ' unique across the set, so anything that counts or looks up entries by clue text sees
        ' both.
        datacollection(i).Clue = "big"
        datacollection(i).Answer = "small"

        i = i + 1
        ' "block" with "approve" is index 142. "fault" at 270 also has "approve" as its answer,
        ' while "approve" itself is a clue with "disapprove" at 126.
        datacollection(i).Clue = "block"
        datacollection(i).Answer = "approve"

        i = i + 1
        datacollection(i).Clue = "bold"
        datacollection(i).Answer = "shy"

        i = i + 1
        datacollection(i).Clue = "bored"
        datacollection(i).Answer = "excited"

        i = i + 1
        datacollection(i).Clue = "boring"
        datacollection(i).Answer = "exciting"

        i = i + 1
        datacollection(i).Clue = "bossy"
        datacollection(i).Answer = "polite"

        i = i + 1
        datacollection(i).Clue = "bottom"
        datacollection(i).Answer = "top"

        i = i + 1
        datacollection(i).Clue = "brave"
        datacollection(i).Answer = "fearful"

        i = i + 1
        datacollection(i).Clue = "brief"
        datacollection(i).Answer = "lengthy"

        i = i + 1
        datacollection(i).Clue = "bright"
        datacollection(i).Answer = "dark"

        i = i + 1
        ' "broad-minded" with "strict" is index 151. "narrow-minded" at 397 has "broad-minded" as
        ' its answer, and "strict" with "lenient" is at 529, so hyphenated words appear as both
        ' clues and answers.
        datacollection(i).Clue = "broad-minded"
        datacollection(i).Answer = "strict"

        i = i + 1
        ' "affluent" is index 152, between "broad-minded" and "busy", so the alphabetical run is
        ' not strict. "destitute" at 434 likewise sits among clues that begin with p. A search
        ' that relied on sorted clue text would not find these where it expects them.
        datacollection(i).Clue = "affluent"
        datacollection(i).Answer = "indigent"

        i = i + 1
        datacollection(i).Clue = "busy"
        datacollection(i).Answer = "lethargic"

        i = i + 1
        ' "buy" with "sell" here at index 154 repeats the entry at index 70 exactly.
        datacollection(i).Clue = "buy"
        datacollection(i).Answer = "sell"

        i = i + 1
        datacollection(i).Clue = "buyer"
        datacollection(i).Answer = "seller"

        i = i + 1
        datacollection(i).Clue = "callous"
        datacollection(i).Answer = "kind"

        i = i + 1
        datacollection(i).Clue = "calm"
        datacollection(i).Answer = "excited"

        i = i + 1
        datacollection(i).Clue = "cancel"
        datacollection(i).Answer = "initiate"

        i = i + 1
        datacollection(i).Clue = "capture"
        datacollection(i).Answer = "free"

        i = i + 1
        datacollection(i).Clue = "careful"
        datacollection(i).Answer = "careless"

        i = i + 1
        ' Many pairs appear in both directions, as here: careful to careless at index 160, then
        ' careless to careful at 161. A word can therefore be a clue in one entry and an answer in
        ' another.
        datacollection(i).Clue = "careless"
        datacollection(i).Answer = "careful"

        i = i + 1
        datacollection(i).Clue = "center"
        datacollection(i).Answer = "edge"

        i = i + 1
        datacollection(i).Clue = "change"
        datacollection(i).Answer = "keep"

        i = i + 1
        datacollection(i).Clue = "charm"
        datacollection(i).Answer = "repel"

        i = i + 1
        datacollection(i).Clue = "cheap"
        datacollection(i).Answer = "expensive"

        i = i + 1
        datacollection(i).Clue = "chic"
        datacollection(i).Answer = "old-fashioned"

        i = i + 1
        ' "city" with "country" is index 167, and "civic" with "country" is 168. "country" with
        ' "civic" at 194 points back to only the second of these two clues.
        datacollection(i).Clue = "city"
        datacollection(i).Answer = "country"

        i = i + 1
        datacollection(i).Clue = "civic"
        datacollection(i).Answer = "country"

        i = i + 1
        ' "clean" with "dirty" is index 169, while "dirty" with "clean" appears twice, at 27 and
        ' 218.
        datacollection(i).Clue = "clean"
        datacollection(i).Answer = "dirty"

        i = i + 1
        datacollection(i).Clue = "clear"
        datacollection(i).Answer = "vague"

        i = i + 1
        datacollection(i).Clue = "clever"
        datacollection(i).Answer = "silly"

        i = i + 1
        datacollection(i).Clue = "climb"
        datacollection(i).Answer = "descend"

        i = i + 1
        ' "cloudy" with "fine" at 173 starts a chain, not a reversed pair: "fine" has "wintry" at
        ' 273, and "wintry" has "hot" at 598.
        datacollection(i).Clue = "cloudy"
        datacollection(i).Answer = "fine"

        i = i + 1
        datacollection(i).Clue = "clumsy"
        datacollection(i).Answer = "agile"

        i = i + 1
        datacollection(i).Clue = "cold"
        datacollection(i).Answer = "hot"

        i = i + 1
        datacollection(i).Clue = "colorful"
        datacollection(i).Answer = "drab"

        i = i + 1
        ' "colorless" with "colorful" is index 177. It comes straight after "colorful" with "drab"
        ' at 176, so two neighboring entries do not have to be reverses of each other.
        datacollection(i).Clue = "colorless"
        datacollection(i).Answer = "colorful"

        i = i + 1
        datacollection(i).Clue = "combine"
        datacollection(i).Answer = "separate"

        i = i + 1
        datacollection(i).Clue = "come"
        datacollection(i).Answer = "leave"

        i = i + 1
        datacollection(i).Clue = "comfort"
        datacollection(i).Answer = "upset"

        i = i + 1
        ' "compete" with "cooperate" is index 181, and "cooperate" appears as a clue at 192 with
        ' "complete".
        datacollection(i).Clue = "compete"
        datacollection(i).Answer = "cooperate"

        i = i + 1
        datacollection(i).Clue = "competent"
        datacollection(i).Answer = "incompetent"

        i = i + 1
        datacollection(i).Clue = "complicated"
        datacollection(i).Answer = "easy"

        i = i + 1
        datacollection(i).Clue = "conceited"
        datacollection(i).Answer = "humble"

        i = i + 1
        datacollection(i).Clue = "concentrate"
        datacollection(i).Answer = "daydream"

        i = i + 1
        datacollection(i).Clue = "confine"
        datacollection(i).Answer = "free"

        i = i + 1
        ' "confuse" with "explain" is index 187, and "explain" with "confuse" is 261. "puzzle" at
        ' 448 also has "explain", and "simplify" at 505 has "confuse".
        datacollection(i).Clue = "confuse"
        datacollection(i).Answer = "explain"

        i = i + 1
        datacollection(i).Clue = "confused"
        datacollection(i).Answer = "sure"

        i = i + 1
        datacollection(i).Clue = "confusing"
        datacollection(i).Answer = "clear"

        i = i + 1
        datacollection(i).Clue = "continue"
        datacollection(i).Answer = "end"

        i = i + 1
        datacollection(i).Clue = "continuous"
        datacollection(i).Answer = "temporary"

        i = i + 1
        datacollection(i).Clue = "cooperate"
        datacollection(i).Answer = "complete"

        i = i + 1
        datacollection(i).Clue = "correct"
        datacollection(i).Answer = "wrong"

        i = i + 1
        datacollection(i).Clue = "country"
        datacollection(i).Answer = "civic"

        i = i + 1
        datacollection(i).Clue = "cruel"
        datacollection(i).Answer = "kind"

        i = i + 1
        datacollection(i).Clue = "cry"
        datacollection(i).Answer = "laugh"

        i = i + 1
        datacollection(i).Clue = "cunning"
        datacollection(i).Answer = "honest"

        i = i + 1
        datacollection(i).Clue = "damage"
        datacollection(i).Answer = "repair"

        i = i + 1
        datacollection(i).Clue = "dangerous"
        datacollection(i).Answer = "safe"

        i = i + 1
        ' "dark" with "bright" is index 200, and "bright" with "dark" is 150. "bright" is also the
        ' answer for "drab" at 233, "dreary" at 235 and "dull" at 238.
        datacollection(i).Clue = "dark"
        datacollection(i).Answer = "bright"

        i = i + 1
        ' "dart" with "dawdle" is index 201, and "dawdle" with "hurry" is 202. "hurry" with
        ' "dawdle" is at 323, and "run" at 471 and "speed" at 519 also have "dawdle".
        datacollection(i).Clue = "dart"
        datacollection(i).Answer = "dawdle"

        i = i + 1
        datacollection(i).Clue = "dawdle"
        datacollection(i).Answer = "hurry"

        i = i + 1
        datacollection(i).Clue = "daydream"
        datacollection(i).Answer = "concentrate"

        i = i + 1
        ' "dead" with "alive" here at index 204 repeats the entry at index 65 exactly.
        datacollection(i).Clue = "dead"
        datacollection(i).Answer = "alive"

        i = i + 1
        datacollection(i).Clue = "decent"
        datacollection(i).Answer = "indecent"

        i = i + 1
        datacollection(i).Clue = "decrease"
        datacollection(i).Answer = "increase"

        i = i + 1
        datacollection(i).Clue = "decrepit"
        datacollection(i).Answer = "strong"

        i = i + 1
        datacollection(i).Clue = "defective"
        datacollection(i).Answer = "perfect"

        i = i + 1
        datacollection(i).Clue = "defense"
        datacollection(i).Answer = "offence"

        i = i + 1
        datacollection(i).Clue = "defiant"
        datacollection(i).Answer = "submissive"

        i = i + 1
        datacollection(i).Clue = "deliberate"
        datacollection(i).Answer = "accidental"

        i = i + 1
        datacollection(i).Clue = "delicious"
        datacollection(i).Answer = "inedible"

        i = i + 1
        ' "descend" with "climb" is index 213, the reverse of "climb" with "descend" at 172.
        datacollection(i).Clue = "descend"
        datacollection(i).Answer = "climb"

        i = i + 1
        datacollection(i).Clue = "destroy"
        datacollection(i).Answer = "create"

        i = i + 1
        datacollection(i).Clue = "deteriorate"
        datacollection(i).Answer = "recover"

        i = i + 1
        ' "die" with "live" is index 216, and "live" with "die" is 374.
        datacollection(i).Clue = "die"
        datacollection(i).Answer = "live"

        i = i + 1
        datacollection(i).Clue = "difficult"
        datacollection(i).Answer = "easy"

        i = i + 1
        datacollection(i).Clue = "dirty"
        datacollection(i).Answer = "clean"

        i = i + 1
        datacollection(i).Clue = "disagree"
        datacollection(i).Answer = "agree"

        i = i + 1
        datacollection(i).Clue = "disappear"
        datacollection(i).Answer = "appear"

        i = i + 1
        datacollection(i).Clue = "discard"
        datacollection(i).Answer = "use"

        i = i + 1
        datacollection(i).Clue = "discourage"
        datacollection(i).Answer = "encourage"

        i = i + 1
        datacollection(i).Clue = "disgust"
        datacollection(i).Answer = "please"

        i = i + 1
        datacollection(i).Clue = "dishonest"
        datacollection(i).Answer = "honest"

        i = i + 1
        datacollection(i).Clue = "dislike"
        datacollection(i).Answer = "like"

        i = i + 1
        datacollection(i).Clue = "disobedient"
        datacollection(i).Answer = "obedient"

        i = i + 1
        datacollection(i).Clue = "disobey"
        datacollection(i).Answer = "obey"

        i = i + 1
        datacollection(i).Clue = "disrupt"
        datacollection(i).Answer = "arrange"

        i = i + 1
        datacollection(i).Clue = "dissatisfied"
        datacollection(i).Answer = "satisfied"

        i = i + 1
        datacollection(i).Clue = "distant"
        datacollection(i).Answer = "near"

        i = i + 1
        datacollection(i).Clue = "distinguished"
        datacollection(i).Answer = "ordinary"

        i = i + 1
        datacollection(i).Clue = "doubt"
        datacollection(i).Answer = "believe"

        i = i + 1
        datacollection(i).Clue = "drab"
        datacollection(i).Answer = "bright"

        i = i + 1
        datacollection(i).Clue = "dreamy"
        datacollection(i).Answer = "alert"

        i = i + 1
        datacollection(i).Clue = "dreary"
        datacollection(i).Answer = "bright"

        i = i + 1
        ' "drop" with "lift" is index 236, and "lift" with "drop" is 367.
        datacollection(i).Clue = "drop"
        datacollection(i).Answer = "lift"

        i = i + 1
        datacollection(i).Clue = "dry"
        datacollection(i).Answer = "wet"

        i = i + 1
        datacollection(i).Clue = "dull"
        datacollection(i).Answer = "bright"

        i = i + 1
        datacollection(i).Clue = "easy"
        datacollection(i).Answer = "hard"

        i = i + 1
        datacollection(i).Clue = "edge"
        datacollection(i).Answer = "center"

        i = i + 1
        datacollection(i).Clue = "educated"
        datacollection(i).Answer = "uneducated"

        i = i + 1
        datacollection(i).Clue = "emphasize"
        datacollection(i).Answer = "minimize"

        i = i + 1
        datacollection(i).Clue = "empty"
        datacollection(i).Answer = "full"

        i = i + 1
        datacollection(i).Clue = "encourage"
        datacollection(i).Answer = "discourage"

        i = i + 1
        datacollection(i).Clue = "end"
        datacollection(i).Answer = "start"

        i = i + 1
        datacollection(i).Clue = "endanger"
        datacollection(i).Answer = "protect"

        i = i + 1
        ' "enemies" with "allies" is index 247, with plurals on both sides. "friend" with "enemy"
        ' at 283 uses the singular, so the two are separate entries with different text.
        datacollection(i).Clue = "enemies"
        datacollection(i).Answer = "allies"

        i = i + 1
        datacollection(i).Clue = "energetic"
        datacollection(i).Answer = "lazy"

        i = i + 1
        datacollection(i).Clue = "enlarge"
        datacollection(i).Answer = "shrink"

        i = i + 1
        datacollection(i).Clue = "enthusiastic"
        datacollection(i).Answer = "apathetic"

        i = i + 1
        datacollection(i).Clue = "equal"
        datacollection(i).Answer = "uneven"

        i = i + 1
        ' "escapee" with "prisoner" is index 252, and the reverse is at 443.
        datacollection(i).Clue = "escapee"
        datacollection(i).Answer = "prisoner"

        i = i + 1
        datacollection(i).Clue = "evil"
        datacollection(i).Answer = "peaceful"

        i = i + 1
        datacollection(i).Clue = "excellent"
        datacollection(i).Answer = "poor"

        i = i + 1
        datacollection(i).Clue = "excess"
        datacollection(i).Answer = "lack"

        i = i + 1
        datacollection(i).Clue = "excited"
        datacollection(i).Answer = "calm"

        i = i + 1
        datacollection(i).Clue = "exciting"
        datacollection(i).Answer = "boring"

        i = i + 1
        datacollection(i).Clue = "exclude"
        datacollection(i).Answer = "include"

        i = i + 1
        ' "expand" with "shorten" is index 259, but "shorten" at 493 has "lengthen" rather than
        ' "expand". Following an answer back as a clue does not always return to the word you
        ' started from.
        datacollection(i).Clue = "expand"
        datacollection(i).Answer = "shorten"

        i = i + 1
        datacollection(i).Clue = "experienced"
        datacollection(i).Answer = "inexperienced"

        i = i + 1
        datacollection(i).Clue = "explain"
        datacollection(i).Answer = "confuse"

        i = i + 1
        datacollection(i).Clue = "extra"
        datacollection(i).Answer = "insufficient"

        i = i + 1
        datacollection(i).Clue = "fail"
        datacollection(i).Answer = "succeed"

        i = i + 1
        datacollection(i).Clue = "failure"
        datacollection(i).Answer = "achievement"

        i = i + 1
        datacollection(i).Clue = "fair"
        datacollection(i).Answer = "unfair"

        i = i + 1
        datacollection(i).Clue = "faithful"
        datacollection(i).Answer = "fickle"

        i = i + 1
        datacollection(i).Clue = "fake"
        datacollection(i).Answer = "genuine"

        i = i + 1
        ' "fast" with "slow" here at index 268 repeats the entry at index 20, and "slow" with
        ' "fast" is at 507.
        datacollection(i).Clue = "fast"
        datacollection(i).Answer = "slow"

        i = i + 1
        datacollection(i).Clue = "fat"
        datacollection(i).Answer = "thin"

        i = i + 1
        datacollection(i).Clue = "fault"
        datacollection(i).Answer = "approve"

        i = i + 1
        datacollection(i).Clue = "fearful"
        datacollection(i).Answer = "brave"

        i = i + 1
        datacollection(i).Clue = "fickle"
        datacollection(i).Answer = "reliable"

        i = i + 1
        datacollection(i).Clue = "fine"
        datacollection(i).Answer = "wintry"

        i = i + 1
        datacollection(i).Clue = "finish"
        datacollection(i).Answer = "begin"

        i = i + 1
        datacollection(i).Clue = "flat"
        datacollection(i).Answer = "rough"

        i = i + 1
        datacollection(i).Clue = "flexible"
        datacollection(i).Answer = "hard"

        i = i + 1
        datacollection(i).Clue = "fluent"
        datacollection(i).Answer = "inarticulate"

        i = i + 1
        datacollection(i).Clue = "forgive"
        datacollection(i).Answer = "accuse"

        i = i + 1
        datacollection(i).Clue = "formal"
        datacollection(i).Answer = "informal"

        i = i + 1
        datacollection(i).Clue = "fragile"
        datacollection(i).Answer = "strong"

        i = i + 1
        datacollection(i).Clue = "frank"
        datacollection(i).Answer = "dishonest"

        i = i + 1
        ' "free" with "confine" is index 282, and "confine" with "free" is 186. "capture" at 159
        ' and "subdue" at 531 also have "free" as their answer.
        datacollection(i).Clue = "free"
        datacollection(i).Answer = "confine"

        i = i + 1
        datacollection(i).Clue = "friend"
        datacollection(i).Answer = "enemy"

        i = i + 1
        datacollection(i).Clue = "friendly"
        datacollection(i).Answer = "unfriendly"

        i = i + 1
        datacollection(i).Clue = "frighten"
        datacollection(i).Answer = "pacify"

        i = i + 1
        datacollection(i).Clue = "frightened"
        datacollection(i).Answer = "calm"

        i = i + 1
        ' "frolic" with "walk" is index 287. "frolic" is the answer for "limp" at 373 and "trudge"
        ' at 559, and "limp" is in turn the answer for "march" at 384.
        datacollection(i).Clue = "frolic"
        datacollection(i).Answer = "walk"

        i = i + 1
        datacollection(i).Clue = "frown"
        datacollection(i).Answer = "smile"

        i = i + 1
        datacollection(i).Clue = "full"
        datacollection(i).Answer = "empty"

        i = i + 1
        datacollection(i).Clue = "further"
        datacollection(i).Answer = "hinder"

        i = i + 1
        datacollection(i).Clue = "future"
        datacollection(i).Answer = "past"

        i = i + 1
        datacollection(i).Clue = "gather"
        datacollection(i).Answer = "scatter"

        i = i + 1
        datacollection(i).Clue = "gaudy"
        datacollection(i).Answer = "drab"

        i = i + 1
        datacollection(i).Clue = "generous"
        datacollection(i).Answer = "selfish"

        i = i + 1
        datacollection(i).Clue = "genuine"
        datacollection(i).Answer = "fake"

        i = i + 1
        ' "get" with "give" is index 296, and "give" with "take" is 297, right before "give in" at
        ' 298. Entries that share a first word still hold different text. "take" with "give" is at
        ' 540, and "send" at 488 has "get".
        datacollection(i).Clue = "get"
        datacollection(i).Answer = "give"

        i = i + 1
        datacollection(i).Clue = "give"
        datacollection(i).Answer = "take"

        i = i + 1
        ' Values are not limited to single plain words. Spaces ("give in", index 298), hyphens
        ' ("broad-minded") and apostrophes ("don't", index 85) all occur in both clues and
        ' answers.
        datacollection(i).Clue = "give in"
        datacollection(i).Answer = "resist"

        i = i + 1
        datacollection(i).Clue = "glum"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "good"
        datacollection(i).Answer = "bad"

        i = i + 1
        datacollection(i).Clue = "grand"
        datacollection(i).Answer = "humble"

        i = i + 1
        datacollection(i).Clue = "grateful"
        datacollection(i).Answer = "ungrateful"

        i = i + 1
        datacollection(i).Clue = "great"
        datacollection(i).Answer = "horrible"

        i = i + 1
        datacollection(i).Clue = "greedy"
        datacollection(i).Answer = "satisfied"

        i = i + 1
        datacollection(i).Clue = "grieve"
        datacollection(i).Answer = "rejoice"

        i = i + 1
        datacollection(i).Clue = "grumpy"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "happiness"
        datacollection(i).Answer = "misery"

        i = i + 1
        datacollection(i).Clue = "happy"
        datacollection(i).Answer = "sad"

        i = i + 1
        datacollection(i).Clue = "hard"
        datacollection(i).Answer = "soft"

        i = i + 1
        datacollection(i).Clue = "harden"
        datacollection(i).Answer = "soften"

        i = i + 1
        datacollection(i).Clue = "hardy"
        datacollection(i).Answer = "weak"

        i = i + 1
        datacollection(i).Clue = "hate"
        datacollection(i).Answer = "love"

        i = i + 1
        datacollection(i).Clue = "healthy"
        datacollection(i).Answer = "sick"

        i = i + 1
        datacollection(i).Clue = "heavy"
        datacollection(i).Answer = "light"

        i = i + 1
        datacollection(i).Clue = "help"
        datacollection(i).Answer = "hinder"

        i = i + 1
        datacollection(i).Clue = "hide"
        datacollection(i).Answer = "show"

        i = i + 1
        datacollection(i).Clue = "hinder"
        datacollection(i).Answer = "further"

        i = i + 1
        datacollection(i).Clue = "honest"
        datacollection(i).Answer = "dishonest"

        i = i + 1
        ' "horrible" with "nice" is index 319. "great" at 303 and "wonderful" at 599 both have
        ' "horrible" as their answer.
        datacollection(i).Clue = "horrible"
        datacollection(i).Answer = "nice"

        i = i + 1
        datacollection(i).Clue = "hot"
        datacollection(i).Answer = "cold"

        i = i + 1
        datacollection(i).Clue = "huge"
        datacollection(i).Answer = "small"

        i = i + 1
        datacollection(i).Clue = "humble"
        datacollection(i).Answer = "proud"

        i = i + 1
        datacollection(i).Clue = "hurry"
        datacollection(i).Answer = "dawdle"

        i = i + 1
        datacollection(i).Clue = "ignorant"
        datacollection(i).Answer = "educated"

        i = i + 1
        datacollection(i).Clue = "illegal"
        datacollection(i).Answer = "legal"

        i = i + 1
        datacollection(i).Clue = "imaginary"
        datacollection(i).Answer = "actual"

        i = i + 1
        datacollection(i).Clue = "important"
        datacollection(i).Answer = "insignificant"

        i = i + 1
        datacollection(i).Clue = "impossible"
        datacollection(i).Answer = "possible"

        i = i + 1
        datacollection(i).Clue = "improve"
        datacollection(i).Answer = "deteriorate"

        i = i + 1
        datacollection(i).Clue = "inarticulate"
        datacollection(i).Answer = "fluent"

        i = i + 1
        datacollection(i).Clue = "include"
        datacollection(i).Answer = "exclude"

        i = i + 1
        datacollection(i).Clue = "incompetent"
        datacollection(i).Answer = "skillful"

        i = i + 1
        datacollection(i).Clue = "incomplete"
        datacollection(i).Answer = "whole"

        i = i + 1
        datacollection(i).Clue = "incorrect"
        datacollection(i).Answer = "correct"

        i = i + 1
        datacollection(i).Clue = "increase"
        datacollection(i).Answer = "decrease"

        i = i + 1
        datacollection(i).Clue = "indecent"
        datacollection(i).Answer = "decent"

        i = i + 1
        datacollection(i).Clue = "inedible"
        datacollection(i).Answer = "delicious"

        i = i + 1
        datacollection(i).Clue = "inexperienced"
        datacollection(i).Answer = "experienced"

        i = i + 1
        datacollection(i).Clue = "inferior"
        datacollection(i).Answer = "superior"

        i = i + 1
        datacollection(i).Clue = "informal"
        datacollection(i).Answer = "formal"

        i = i + 1
        datacollection(i).Clue = "initiate"
        datacollection(i).Answer = "finish"

        i = i + 1
        datacollection(i).Clue = "inquisitive"
        datacollection(i).Answer = "alert"

        i = i + 1
        datacollection(i).Clue = "insert"
        datacollection(i).Answer = "remove"

        i = i + 1
        datacollection(i).Clue = "inside"
        datacollection(i).Answer = "outside"

        i = i + 1
        datacollection(i).Clue = "insignificant"
        datacollection(i).Answer = "important"

        i = i + 1
        datacollection(i).Clue = "insufficient"
        datacollection(i).Answer = "abundant"

        i = i + 1
        datacollection(i).Clue = "insult"
        datacollection(i).Answer = "worship"

        i = i + 1
        datacollection(i).Clue = "intense"
        datacollection(i).Answer = "moderate"

        i = i + 1
        datacollection(i).Clue = "invent"
        datacollection(i).Answer = "create"

        i = i + 1
        datacollection(i).Clue = "invisible"
        datacollection(i).Answer = "visible"

        i = i + 1
        datacollection(i).Clue = "irrational"
        datacollection(i).Answer = "sensible"

        i = i + 1
        datacollection(i).Clue = "irritate"
        datacollection(i).Answer = "please"

        i = i + 1
        datacollection(i).Clue = "join"
        datacollection(i).Answer = "separate"

        i = i + 1
        datacollection(i).Clue = "joyful"
        datacollection(i).Answer = "glum"

        i = i + 1
        datacollection(i).Clue = "keep"
        datacollection(i).Answer = "change"

        i = i + 1
        datacollection(i).Clue = "kind"
        datacollection(i).Answer = "mean"

        i = i + 1
        datacollection(i).Clue = "lack"
        datacollection(i).Answer = "excess"

        i = i + 1
        datacollection(i).Clue = "laugh"
        datacollection(i).Answer = "cry"

        i = i + 1
        datacollection(i).Clue = "laze"
        datacollection(i).Answer = "work"

        i = i + 1
        datacollection(i).Clue = "lazy"
        datacollection(i).Answer = "busy"

        i = i + 1
        datacollection(i).Clue = "learn"
        datacollection(i).Answer = "teach"

        i = i + 1
        datacollection(i).Clue = "leave"
        datacollection(i).Answer = "come"

        i = i + 1
        datacollection(i).Clue = "legal"
        datacollection(i).Answer = "illegal"

        i = i + 1
        datacollection(i).Clue = "lengthy"
        datacollection(i).Answer = "brief"

        i = i + 1
        datacollection(i).Clue = "lenient"
        datacollection(i).Answer = "strict"

        i = i + 1
        datacollection(i).Clue = "lethargic"
        datacollection(i).Answer = "energetic"

        i = i + 1
        ' "lift" at index 367 comes just before "left" at 368, another place where the
        ' alphabetical run is not exact.
        datacollection(i).Clue = "lift"
        datacollection(i).Answer = "drop"

        i = i + 1
        datacollection(i).Clue = "left"
        datacollection(i).Answer = "right"

        i = i + 1
        datacollection(i).Clue = "light"
        datacollection(i).Answer = "heavy"

        i = i + 1
        ' "light" appears again right after the previous entry, this time with "dark" (index 370,
        ' against "heavy" at 369), and also earlier with "dark" at index 56. A clue therefore does
        ' not map to a single answer, and nothing here removes or merges repeats.
        datacollection(i).Clue = "light"
        datacollection(i).Answer = "dark"

        i = i + 1
        datacollection(i).Clue = "like"
        datacollection(i).Answer = "hate"

        i = i + 1
        datacollection(i).Clue = "likely"
        datacollection(i).Answer = "unbelievable"

        i = i + 1
        datacollection(i).Clue = "limp"
        datacollection(i).Answer = "frolic"

        i = i + 1
        datacollection(i).Clue = "live"
        datacollection(i).Answer = "die"

        i = i + 1
        datacollection(i).Clue = "lively"
        datacollection(i).Answer = "lethargic"

        i = i + 1
        datacollection(i).Clue = "loud"
        datacollection(i).Answer = "quiet"

        i = i + 1
        datacollection(i).Clue = "love"
        datacollection(i).Answer = "hate"

        i = i + 1
        datacollection(i).Clue = "loving"
        datacollection(i).Answer = "unkind"

        i = i + 1
        datacollection(i).Clue = "lucky"
        datacollection(i).Answer = "unlucky"

        i = i + 1
        datacollection(i).Clue = "mad"
        datacollection(i).Answer = "sane"

        i = i + 1
        datacollection(i).Clue = "main"
        datacollection(i).Answer = "minor"

        i = i + 1
        datacollection(i).Clue = "make"
        datacollection(i).Answer = "destroy"

        i = i + 1
        datacollection(i).Clue = "male"
        datacollection(i).Answer = "female"

        i = i + 1
        datacollection(i).Clue = "march"
        datacollection(i).Answer = "limp"

        i = i + 1
        datacollection(i).Clue = "mean"
        datacollection(i).Answer = "kind"

        i = i + 1
        datacollection(i).Clue = "mediocre"
        datacollection(i).Answer = "superior"

        i = i + 1
        ' "minimize" with "maximize" is index 387. "emphasize" at 242 has "minimize" as its
        ' answer, and "maximize" never appears here as a clue.
        datacollection(i).Clue = "minimize"
        datacollection(i).Answer = "maximize"

        i = i + 1
        datacollection(i).Clue = "minor"
        datacollection(i).Answer = "major"

        i = i + 1
        datacollection(i).Clue = "miserable"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "misery"
        datacollection(i).Answer = "happiness"

        i = i + 1
        datacollection(i).Clue = "mix"
        datacollection(i).Answer = "separate"

        i = i + 1
        datacollection(i).Clue = "moderate"
        datacollection(i).Answer = "intense"

        i = i + 1
        datacollection(i).Clue = "modern"
        datacollection(i).Answer = "old-fashioned"

        i = i + 1
        datacollection(i).Clue = "momentary"
        datacollection(i).Answer = "permanent"

        i = i + 1
        ' "moving" with "steady" is index 395. "moving" is the answer for "stationary" at 84,
        ' "steady" at 522 and "still" at 523, and "overturn" at 419 also has "steady".
        datacollection(i).Clue = "moving"
        datacollection(i).Answer = "steady"

        i = i + 1
        datacollection(i).Clue = "narrow"
        datacollection(i).Answer = "wide"

        i = i + 1
        datacollection(i).Clue = "narrow-minded"
        datacollection(i).Answer = "broad-minded"

        i = i + 1
        datacollection(i).Clue = "nasty"
        datacollection(i).Answer = "nice"

        i = i + 1
        datacollection(i).Clue = "naughty"
        datacollection(i).Answer = "well-behaved"

        i = i + 1
        datacollection(i).Clue = "near"
        datacollection(i).Answer = "distant"

        i = i + 1
        datacollection(i).Clue = "necessary"
        datacollection(i).Answer = "extra"

        i = i + 1
        datacollection(i).Clue = "neglect"
        datacollection(i).Answer = "remember"

        i = i + 1
        datacollection(i).Clue = "nervous"
        datacollection(i).Answer = "calm"

        i = i + 1
        ' "new" with "old" here at index 404 repeats index 45, and "old" with "new" follows at
        ' 411. "old-fashioned" with "modern" at 412 and "modern" with "old-fashioned" at 393 form
        ' another pair.
        datacollection(i).Clue = "new"
        datacollection(i).Answer = "old"

        i = i + 1
        datacollection(i).Clue = "nice"
        datacollection(i).Answer = "nasty"

        i = i + 1
        datacollection(i).Clue = "noise"
        datacollection(i).Answer = "whisper"

        i = i + 1
        datacollection(i).Clue = "numerous"
        datacollection(i).Answer = "scarce"

        i = i + 1
        datacollection(i).Clue = "obedient"
        datacollection(i).Answer = "disobedient"

        i = i + 1
        datacollection(i).Clue = "obey"
        datacollection(i).Answer = "disobey"

        i = i + 1
        datacollection(i).Clue = "offspring"
        datacollection(i).Answer = "ancestor"

        i = i + 1
        datacollection(i).Clue = "old"
        datacollection(i).Answer = "new"

        i = i + 1
        datacollection(i).Clue = "old-fashioned"
        datacollection(i).Answer = "modern"

        i = i + 1
        datacollection(i).Clue = "opaque"
        datacollection(i).Answer = "transparent"

        i = i + 1
        datacollection(i).Clue = "opposite"
        datacollection(i).Answer = "similar"

        i = i + 1
        datacollection(i).Clue = "optimistic"
        datacollection(i).Answer = "pessimistic"

        i = i + 1
        datacollection(i).Clue = "ordinary"
        datacollection(i).Answer = "unusual"

        i = i + 1
        datacollection(i).Clue = "outside"
        datacollection(i).Answer = "inside"

        i = i + 1
        datacollection(i).Clue = "outskirts"
        datacollection(i).Answer = "center"

        i = i + 1
        datacollection(i).Clue = "overturn"
        datacollection(i).Answer = "steady"

        i = i + 1
        datacollection(i).Clue = "pacify"
        datacollection(i).Answer = "anger"

        i = i + 1
        datacollection(i).Clue = "past"
        datacollection(i).Answer = "future"

        i = i + 1
        datacollection(i).Clue = "pathetic"
        datacollection(i).Answer = "nice"

        i = i + 1
        datacollection(i).Clue = "patient"
        datacollection(i).Answer = "nervous"

        i = i + 1
        datacollection(i).Clue = "peaceful"
        datacollection(i).Answer = "violent"

        i = i + 1
        datacollection(i).Clue = "perfect"
        datacollection(i).Answer = "defective"

        i = i + 1
        datacollection(i).Clue = "permanent"
        datacollection(i).Answer = "temporary"

        i = i + 1
        datacollection(i).Clue = "persist"
        datacollection(i).Answer = "quit"

        i = i + 1
        datacollection(i).Clue = "persuade"
        datacollection(i).Answer = "discourage"

        i = i + 1
        datacollection(i).Clue = "pessimistic"
        datacollection(i).Answer = "optimistic"

        i = i + 1
        datacollection(i).Clue = "please"
        datacollection(i).Answer = "disgust"

        i = i + 1
        datacollection(i).Clue = "polish"
        datacollection(i).Answer = "roughen"

        i = i + 1
        datacollection(i).Clue = "polite"
        datacollection(i).Answer = "rude"

        i = i + 1
        datacollection(i).Clue = "pompous"
        datacollection(i).Answer = "humble"

        i = i + 1
        ' "destitute" with "wealthy" is index 434. "wealthy" at 592 has "broke", and "wealth" with
        ' "poverty" at 591 reverses "poverty" with "wealth" at 436.
        datacollection(i).Clue = "destitute"
        datacollection(i).Answer = "wealthy"

        i = i + 1
        datacollection(i).Clue = "possible"
        datacollection(i).Answer = "impossible"

        i = i + 1
        datacollection(i).Clue = "poverty"
        datacollection(i).Answer = "wealth"

        i = i + 1
        datacollection(i).Clue = "powerful"
        datacollection(i).Answer = "powerless"

        i = i + 1
        datacollection(i).Clue = "powerless"
        datacollection(i).Answer = "powerful"

        i = i + 1
        ' "praise" at index 439 has the two-word answer "disapprove of", and "scold" at 480 has
        ' "praise" as its answer.
        datacollection(i).Clue = "praise"
        datacollection(i).Answer = "disapprove of"

        i = i + 1
        datacollection(i).Clue = "precise"
        datacollection(i).Answer = "vague"

        i = i + 1
        datacollection(i).Clue = "pretty"
        datacollection(i).Answer = "ugly"

        i = i + 1
        datacollection(i).Clue = "prevent"
        datacollection(i).Answer = "allow"

        i = i + 1
        datacollection(i).Clue = "prisoner"
        datacollection(i).Answer = "escapee"

        i = i + 1
        datacollection(i).Clue = "protect"
        datacollection(i).Answer = "endanger"

        i = i + 1
        datacollection(i).Clue = "proud"
        datacollection(i).Answer = "humble"

        i = i + 1
        datacollection(i).Clue = "pull"
        datacollection(i).Answer = "push"

        i = i + 1
        datacollection(i).Clue = "push"
        datacollection(i).Answer = "pull"

        i = i + 1
        datacollection(i).Clue = "puzzle"
        datacollection(i).Answer = "explain"

        i = i + 1
        datacollection(i).Clue = "question"
        datacollection(i).Answer = "answer"

        i = i + 1
        datacollection(i).Clue = "quiet"
        datacollection(i).Answer = "loud"

        i = i + 1
        datacollection(i).Clue = "rash"
        datacollection(i).Answer = "wary"

        i = i + 1
        ' "rebel" at index 452 and "resist" at 461 both take the two-word answer "give in". The
        ' entry for "give in" itself, at 298, has "resist".
        datacollection(i).Clue = "rebel"
        datacollection(i).Answer = "give in"

        i = i + 1
        datacollection(i).Clue = "recover"
        datacollection(i).Answer = "deteriorate"

        i = i + 1
        datacollection(i).Clue = "refuse"
        datacollection(i).Answer = "allow"

        i = i + 1
        datacollection(i).Clue = "rejoice"
        datacollection(i).Answer = "grieve"

        i = i + 1
        datacollection(i).Clue = "related"
        datacollection(i).Answer = "unrelated"

        i = i + 1
        datacollection(i).Clue = "reliable"
        datacollection(i).Answer = "fickle"

        i = i + 1
        datacollection(i).Clue = "remove"
        datacollection(i).Answer = "insert"

        i = i + 1
        datacollection(i).Clue = "repair"
        datacollection(i).Answer = "damage"

        i = i + 1
        datacollection(i).Clue = "repel"
        datacollection(i).Answer = "attract"

        i = i + 1
        datacollection(i).Clue = "resist"
        datacollection(i).Answer = "give in"

        i = i + 1
        datacollection(i).Clue = "respect"
        datacollection(i).Answer = "scorn"

        i = i + 1
        datacollection(i).Clue = "rest"
        datacollection(i).Answer = "work"

        i = i + 1
        datacollection(i).Clue = "reticent"
        datacollection(i).Answer = "talkative"

        i = i + 1
        datacollection(i).Clue = "reveal"
        datacollection(i).Answer = "hide"

        i = i + 1
        datacollection(i).Clue = "reverse"
        datacollection(i).Answer = "advance"

        i = i + 1
        datacollection(i).Clue = "ridiculous"
        datacollection(i).Answer = "sane"

        i = i + 1
        datacollection(i).Clue = "rough"
        datacollection(i).Answer = "smooth"

        i = i + 1
        datacollection(i).Clue = "roughen"
        datacollection(i).Answer = "smooth"

        i = i + 1
        datacollection(i).Clue = "rude"
        datacollection(i).Answer = "polite"

        i = i + 1
        datacollection(i).Clue = "run"
        datacollection(i).Answer = "dawdle"

        i = i + 1
        datacollection(i).Clue = "sad"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "safe"
        datacollection(i).Answer = "vulnerable"

        i = i + 1
        datacollection(i).Clue = "sane"
        datacollection(i).Answer = "mad"

        i = i + 1
        datacollection(i).Clue = "satisfied"
        datacollection(i).Answer = "dissatisfied"

        i = i + 1
        datacollection(i).Clue = "save"
        datacollection(i).Answer = "endanger"

        i = i + 1
        datacollection(i).Clue = "scant"
        datacollection(i).Answer = "extra"

        i = i + 1
        datacollection(i).Clue = "scarce"
        datacollection(i).Answer = "numerous"

        i = i + 1
        datacollection(i).Clue = "scatter"
        datacollection(i).Answer = "gather"

        i = i + 1
        datacollection(i).Clue = "scold"
        datacollection(i).Answer = "praise"

        i = i + 1
        datacollection(i).Clue = "scorn"
        datacollection(i).Answer = "respect"

        i = i + 1
        datacollection(i).Clue = "scruffy"
        datacollection(i).Answer = "tidy"

        i = i + 1
        datacollection(i).Clue = "secretive"
        datacollection(i).Answer = "frank"

        i = i + 1
        datacollection(i).Clue = "seek"
        datacollection(i).Answer = "avoid"

        i = i + 1
        datacollection(i).Clue = "selfish"
        datacollection(i).Answer = "generous"

        i = i + 1
        datacollection(i).Clue = "sell"
        datacollection(i).Answer = "buy"

        i = i + 1
        datacollection(i).Clue = "seller"
        datacollection(i).Answer = "buyer"

        i = i + 1
        datacollection(i).Clue = "send"
        datacollection(i).Answer = "get"

        i = i + 1
        datacollection(i).Clue = "sensible"
        datacollection(i).Answer = "silly"

        i = i + 1
        datacollection(i).Clue = "separate"
        datacollection(i).Answer = "join"

        i = i + 1
        datacollection(i).Clue = "shining"
        datacollection(i).Answer = "dull"

        i = i + 1
        datacollection(i).Clue = "shiny"
        datacollection(i).Answer = "dull"

        i = i + 1
        datacollection(i).Clue = "shorten"
        datacollection(i).Answer = "lengthen"

        i = i + 1
        datacollection(i).Clue = "shout"
        datacollection(i).Answer = "shriek"

        i = i + 1
        datacollection(i).Clue = "show"
        datacollection(i).Answer = "hide"

        i = i + 1
        datacollection(i).Clue = "shrewd"
        datacollection(i).Answer = "silly"

        i = i + 1
        datacollection(i).Clue = "shriek"
        datacollection(i).Answer = "shout"

        i = i + 1
        datacollection(i).Clue = "shrink"
        datacollection(i).Answer = "enlarge"

        i = i + 1
        datacollection(i).Clue = "shy"
        datacollection(i).Answer = "bold"

        i = i + 1
        datacollection(i).Clue = "sick"
        datacollection(i).Answer = "healthy"

        i = i + 1
        datacollection(i).Clue = "significant"
        datacollection(i).Answer = "insignificant"

        i = i + 1
        datacollection(i).Clue = "silly"
        datacollection(i).Answer = "sensible"

        i = i + 1
        datacollection(i).Clue = "similar"
        datacollection(i).Answer = "unlike"

        i = i + 1
        datacollection(i).Clue = "simple"
        datacollection(i).Answer = "complex"

        i = i + 1
        datacollection(i).Clue = "simplify"
        datacollection(i).Answer = "confuse"

        i = i + 1
        datacollection(i).Clue = "skillful"
        datacollection(i).Answer = "clumsy"

        i = i + 1
        datacollection(i).Clue = "slander"
        datacollection(i).Answer = "worship"

        i = i + 1
        datacollection(i).Clue = "slow"
        datacollection(i).Answer = "fast"

        i = i + 1
        ' "small" with "big" is index 509. "big" with "small" appears twice, at 8 and 141, and
        ' "huge" at 321 and "spacious" at 517 also take "small".
        datacollection(i).Clue = "small"
        datacollection(i).Answer = "big"

        i = i + 1
        datacollection(i).Clue = "smile"
        datacollection(i).Answer = "frown"

        i = i + 1
        datacollection(i).Clue = "smooth"
        datacollection(i).Answer = "rough"

        i = i + 1
        datacollection(i).Clue = "soft"
        datacollection(i).Answer = "hard"

        i = i + 1
        datacollection(i).Clue = "soften"
        datacollection(i).Answer = "harden"

        i = i + 1
        datacollection(i).Clue = "solemn"
        datacollection(i).Answer = "happy"

        i = i + 1
        datacollection(i).Clue = "sorry"
        datacollection(i).Answer = "unashamed"

        i = i + 1
        datacollection(i).Clue = "sour"
        datacollection(i).Answer = "sweet"

        i = i + 1
        datacollection(i).Clue = "spacious"
        datacollection(i).Answer = "small"

        i = i + 1
        datacollection(i).Clue = "spectacular"
        datacollection(i).Answer = "drab"

        i = i + 1
        datacollection(i).Clue = "speed"
        datacollection(i).Answer = "dawdle"

        i = i + 1
        datacollection(i).Clue = "start"
        datacollection(i).Answer = "end"

        i = i + 1
        datacollection(i).Clue = "steadfast"
        datacollection(i).Answer = "fickle"

        i = i + 1
        datacollection(i).Clue = "steady"
        datacollection(i).Answer = "moving"

        i = i + 1
        datacollection(i).Clue = "still"
        datacollection(i).Answer = "moving"

        i = i + 1
        datacollection(i).Clue = "stocky"
        datacollection(i).Answer = "thin"

        i = i + 1
        datacollection(i).Clue = "stop"
        datacollection(i).Answer = "start"

        i = i + 1
        datacollection(i).Clue = "store"
        datacollection(i).Answer = "discard"

        i = i + 1
        datacollection(i).Clue = "strange"
        datacollection(i).Answer = "usual"

        i = i + 1
        datacollection(i).Clue = "strengthen"
        datacollection(i).Answer = "weaken"

        i = i + 1
        datacollection(i).Clue = "strict"
        datacollection(i).Answer = "lenient"

        i = i + 1
        datacollection(i).Clue = "strong"
        datacollection(i).Answer = "weak"

        i = i + 1
        datacollection(i).Clue = "subdue"
        datacollection(i).Answer = "free"

        i = i + 1
        datacollection(i).Clue = "submissive"
        datacollection(i).Answer = "aggressive"

        i = i + 1
        datacollection(i).Clue = "subordinate"
        datacollection(i).Answer = "superior"

        i = i + 1
        datacollection(i).Clue = "subtract"
        datacollection(i).Answer = "add"

        i = i + 1
        datacollection(i).Clue = "succeed"
        datacollection(i).Answer = "fail"

        i = i + 1
        datacollection(i).Clue = "sufficient"
        datacollection(i).Answer = "insufficient"

        i = i + 1
        datacollection(i).Clue = "superior"
        datacollection(i).Answer = "inferior"

        i = i + 1
        datacollection(i).Clue = "sure"
        datacollection(i).Answer = "unsure"

        i = i + 1
        datacollection(i).Clue = "sweet"
        datacollection(i).Answer = "sour"

        i = i + 1
        datacollection(i).Clue = "take"
        datacollection(i).Answer = "give"

        i = i + 1
        datacollection(i).Clue = "talk"
        datacollection(i).Answer = "listen"

        i = i + 1
        datacollection(i).Clue = "talkative"
        datacollection(i).Answer = "reticent"

        i = i + 1
        datacollection(i).Clue = "tall"
        datacollection(i).Answer = "short"

        i = i + 1
        ' "tasteless" with "tasty" is index 544, and the reverse follows at 545, so a reversed
        ' pair can also sit side by side.
        datacollection(i).Clue = "tasteless"
        datacollection(i).Answer = "tasty"

        i = i + 1
        datacollection(i).Clue = "tasty"
        datacollection(i).Answer = "tasteless"

        i = i + 1
        datacollection(i).Clue = "teach"
        datacollection(i).Answer = "learn"

        i = i + 1
        datacollection(i).Clue = "teacher"
        datacollection(i).Answer = "student"

        i = i + 1
        datacollection(i).Clue = "temporary"
        datacollection(i).Answer = "permanent"

        i = i + 1
        ' "thick" with "thin" at index 549 repeats index 66, and "thin" with "thick" follows at
        ' 550. "fat" at 269 and "stocky" at 524 also have "thin" as their answer.
        datacollection(i).Clue = "thick"
        datacollection(i).Answer = "thin"

        i = i + 1
        datacollection(i).Clue = "thin"
        datacollection(i).Answer = "thick"

        i = i + 1
        datacollection(i).Clue = "thorough"
        datacollection(i).Answer = "incomplete"

        i = i + 1
        datacollection(i).Clue = "threaten"
        datacollection(i).Answer = "comfort"

        i = i + 1
        datacollection(i).Clue = "thrifty"
        datacollection(i).Answer = "generous"

        i = i + 1
        ' "tidy" with "messy" is index 554. "scruffy" at 482 and "untidy" at 574 both have "tidy"
        ' as their answer, and "messy" never appears here as a clue.
        datacollection(i).Clue = "tidy"
        datacollection(i).Answer = "messy"

        i = i + 1
        datacollection(i).Clue = "tired"
        datacollection(i).Answer = "energetic"

        i = i + 1
        datacollection(i).Clue = "top"
        datacollection(i).Answer = "bottom"

        i = i + 1
        datacollection(i).Clue = "touchy"
        datacollection(i).Answer = "agreeable"

        i = i + 1
        datacollection(i).Clue = "transparent"
        datacollection(i).Answer = "opaque"

        i = i + 1
        datacollection(i).Clue = "trudge"
        datacollection(i).Answer = "frolic"

        i = i + 1
        datacollection(i).Clue = "true"
        datacollection(i).Answer = "false"

        i = i + 1
        datacollection(i).Clue = "tyrannical"
        datacollection(i).Answer = "peaceful"

        i = i + 1
        datacollection(i).Clue = "ugly"
        datacollection(i).Answer = "beautiful"

        i = i + 1
        datacollection(i).Clue = "unashamed"
        datacollection(i).Answer = "sorry"

        i = i + 1
        datacollection(i).Clue = "unbelievable"
        datacollection(i).Answer = "believable"

        i = i + 1
        datacollection(i).Clue = "uncertain"
        datacollection(i).Answer = "sure"

        i = i + 1
        datacollection(i).Clue = "unconventional"
        datacollection(i).Answer = "usual"

        i = i + 1
        datacollection(i).Clue = "uneven"
        datacollection(i).Answer = "equal"

        i = i + 1
        datacollection(i).Clue = "unfair"
        datacollection(i).Answer = "fair"

        i = i + 1
        datacollection(i).Clue = "unfaithful"
        datacollection(i).Answer = "faithful"

        i = i + 1
        datacollection(i).Clue = "unfriendly"
        datacollection(i).Answer = "friendly"

        i = i + 1
        datacollection(i).Clue = "unlike"
        datacollection(i).Answer = "similar"

        i = i + 1
        datacollection(i).Clue = "unlucky"
        datacollection(i).Answer = "lucky"

        i = i + 1
        datacollection(i).Clue = "unrelated"
        datacollection(i).Answer = "related"

        i = i + 1
        datacollection(i).Clue = "untidy"
        datacollection(i).Answer = "tidy"

        i = i + 1
        datacollection(i).Clue = "unusual"
        datacollection(i).Answer = "ordinary"

        i = i + 1
        datacollection(i).Clue = "unwilling"
        datacollection(i).Answer = "enthusiastic"

        i = i + 1
        datacollection(i).Clue = "upset"
        datacollection(i).Answer = "calm"

        i = i + 1
        datacollection(i).Clue = "use"
        datacollection(i).Answer = "discard"

        i = i + 1
        datacollection(i).Clue = "useful"
        datacollection(i).Answer = "useless"

        i = i + 1
        datacollection(i).Clue = "usual"
        datacollection(i).Answer = "unusual"

        i = i + 1
        datacollection(i).Clue = "vague"
        datacollection(i).Answer = "precise"

        i = i + 1
        datacollection(i).Clue = "violent"
        datacollection(i).Answer = "peaceful"

        i = i + 1
        datacollection(i).Clue = "visible"
        datacollection(i).Answer = "invisible"

        i = i + 1
        datacollection(i).Clue = "vulgar"
        datacollection(i).Answer = "polite"

        i = i + 1
        datacollection(i).Clue = "vulnerable"
        datacollection(i).Answer = "safe"

        i = i + 1
        datacollection(i).Clue = "walk"
        datacollection(i).Answer = "run"

        i = i + 1
        datacollection(i).Clue = "war"
        datacollection(i).Answer = "peace"

        i = i + 1
        datacollection(i).Clue = "wary"
        datacollection(i).Answer = "rash"

        i = i + 1
        datacollection(i).Clue = "weak"
        datacollection(i).Answer = "strong"

        i = i + 1
        datacollection(i).Clue = "weaken"
        datacollection(i).Answer = "strengthen"

        i = i + 1
        datacollection(i).Clue = "wealth"
        datacollection(i).Answer = "poverty"

        i = i + 1
        ' "wealthy" with "broke" is index 592, while "destitute" at 434 has "wealthy" as its
        ' answer, so this pair and that one are not reverses of each other.
        datacollection(i).Clue = "wealthy"
        datacollection(i).Answer = "broke"

        i = i + 1
        datacollection(i).Clue = "well-behaved"
        datacollection(i).Answer = "naughty"

        i = i + 1
        datacollection(i).Clue = "wet"
        datacollection(i).Answer = "dry"

        i = i + 1
        datacollection(i).Clue = "whisper"
        datacollection(i).Answer = "scream"

        i = i + 1
        datacollection(i).Clue = "whole"
        datacollection(i).Answer = "incomplete"

        i = i + 1
        datacollection(i).Clue = "wide"
        datacollection(i).Answer = "narrow"

        i = i + 1
        ' "wintry" with "hot" is index 598, the next to last entry; the increment just above set i
        ' to 598.
        datacollection(i).Clue = "wintry"
        datacollection(i).Answer = "hot"

        ' This is the 599th increment, which leaves i at 599 for the final pair.
        i = i + 1
        ' Index 599 is the last slot AcquireData creates. A pair added after this one would need
        ' index 600, so the loop bound in AcquireData has to grow with it.
        datacollection(i).Clue = "wonderful"
        ' With this assignment each of the slots 0 to 599 has had its Clue and Answer set exactly
        ' once during this call, as long as the increments stay one per pair.
        datacollection(i).Answer = "horrible"

        ' This is the same collection that was passed in, now filled; no new collection is
        ' created.
        Return datacollection
    End Function
End Module
