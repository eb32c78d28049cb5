''' <summary>
''' Builds the states-and-capitals game data in the same two steps. AcquireData creates 50 empty
''' GameDataItem objects, then LoadData walks a counter x from 0 and fills each slot with a state
''' name as Clue, its capital as Answer and an image from My.Resources as Picture. LoadData only
''' sets properties on existing items, so the 50 blanks and the 50 entries written must stay in
''' step. The order of entries, not the alphabet, fixes each state's index.
''' </summary>
Module StatesCapitals
    Public Function AcquireData() As GameDataCollection
        Dim data As New GameDataCollection
        Dim datum As GameDataItem
        ' 0 To 49 is inclusive, giving 50 items at indices 0 through 49. That matches the 50
        ' states written by LoadData, with Wyoming at the last index, 49.
        For i = 0 To 49 'make blank items
            datum = New GameDataItem
            data.Add(datum)
        Next
        ' LoadData runs after the blanks exist because it indexes into the collection instead of
        ' adding to it; a state written past index 49 would have no item to land on.
        data = LoadData(data)
        Return data
    End Function
    ''' <summary>
    ''' Returns the collection it was passed after filling it; nothing in this module keeps another
    ''' reference, so the caller of AcquireData holds the result.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' x starts at 0 by the VB default for Integer locals. Each entry takes four steps (Clue,
        ' Answer, Picture, then advance x), so the nth state listed sits at index n-1: Alabama at
        ' 0, Nevada at 1.
        Dim x As Integer
        datacollection(x).Clue = "Alabama"
        datacollection(x).Answer = "Montgomery"
        datacollection(x).Picture = My.Resources.Alabama
        x += 1
        ' Several clues, Nevada here among them, end with a trailing space while others such as
        ' Alabama do not. The strings are stored exactly as written, so anything that compares or
        ' displays Clue receives that space.
        datacollection(x).Clue = "Nevada "
        datacollection(x).Answer = "Carson City"
        datacollection(x).Picture = My.Resources.Nevada
        x += 1
        datacollection(x).Clue = "Colorado"
        datacollection(x).Answer = "Denver"
        datacollection(x).Picture = My.Resources.Colorado
        x += 1
        datacollection(x).Clue = "North Carolina "
        datacollection(x).Answer = "Raleigh"
        datacollection(x).Picture = My.Resources.North_Carolina
        x += 1
        datacollection(x).Clue = "Hawaii"
        datacollection(x).Answer = "Honolulu"
        datacollection(x).Picture = My.Resources.Hawaii
        x += 1
        datacollection(x).Clue = "Pennsylvania "
        datacollection(x).Answer = "Harrisburg"
        datacollection(x).Picture = My.Resources.Pennsylvania
        x += 1
        datacollection(x).Clue = "Kansas"
        datacollection(x).Answer = "Topeka"
        datacollection(x).Picture = My.Resources.Kansas
        x += 1
        datacollection(x).Clue = "Texas "
        datacollection(x).Answer = "Austin"
        ' Resource names are used as they stand, some with a numeric suffix: Texas_2 here at index
        ' 7, and later Oklahoma_1 (14), South_Dakota_1 (16) and Georgia_2 (33). Each must match a
        ' generated My.Resources property of that exact name, or the project will not compile.
        datacollection(x).Picture = My.Resources.Texas_2
        x += 1
        datacollection(x).Clue = "Massachusetts"
        datacollection(x).Answer = "Boston"
        datacollection(x).Picture = My.Resources.Massachusetts
        x += 1
        datacollection(x).Clue = "West Virginia "
        datacollection(x).Answer = "Charleston"
        datacollection(x).Picture = My.Resources.West_Virginia
        x += 1
        datacollection(x).Clue = "Montana "
        datacollection(x).Answer = "Helena"
        datacollection(x).Picture = My.Resources.Montana
        x += 1
        datacollection(x).Clue = "Arkansas"
        datacollection(x).Answer = "Little Rock"
        datacollection(x).Picture = My.Resources.Arkansas
        x += 1
        datacollection(x).Clue = "New Mexico "
        datacollection(x).Answer = "Santa Fe"
        datacollection(x).Picture = My.Resources.New_Mexico
        x += 1
        datacollection(x).Clue = "Florida"
        datacollection(x).Answer = "Tallahassee"
        datacollection(x).Picture = My.Resources.Florida
        x += 1
        datacollection(x).Clue = "Oklahoma "
        datacollection(x).Answer = "Oklahoma City"
        datacollection(x).Picture = My.Resources.Oklahoma_1
        x += 1
        datacollection(x).Clue = "Indiana"
        datacollection(x).Answer = "Indianapolis"
        datacollection(x).Picture = My.Resources.Indiana
        x += 1
        datacollection(x).Clue = "South Dakota "
        datacollection(x).Answer = "Pierre"
        datacollection(x).Picture = My.Resources.South_Dakota_1
        x += 1
        datacollection(x).Clue = "Maine"
        datacollection(x).Answer = "Augusta"
        datacollection(x).Picture = My.Resources.Maine
        x += 1
        datacollection(x).Clue = "Virginia "
        datacollection(x).Answer = "Richmond"
        datacollection(x).Picture = My.Resources.Virginia
        x += 1
        datacollection(x).Clue = "Mississippi"
        datacollection(x).Answer = "Jackson"
        datacollection(x).Picture = My.Resources.Mississippi
        x += 1
        datacollection(x).Clue = "Alaska"
        datacollection(x).Answer = "Juneau"
        datacollection(x).Picture = My.Resources.Alaska
        x += 1
        datacollection(x).Clue = "New Hampshire "
        datacollection(x).Answer = "Concord"
        datacollection(x).Picture = My.Resources.New_Hampshire
        x += 1
        datacollection(x).Clue = "Connecticut"
        datacollection(x).Answer = "Hartford"
        datacollection(x).Picture = My.Resources.Connecticut
        x += 1
        datacollection(x).Clue = "North Dakota "
        datacollection(x).Answer = "Bismarck"
        datacollection(x).Picture = My.Resources.North_Dakota
        x += 1
        datacollection(x).Clue = "Idaho"
        datacollection(x).Answer = "Boise"
        datacollection(x).Picture = My.Resources.Idaho
        x += 1
        datacollection(x).Clue = "Rhode Island "
        datacollection(x).Answer = "Providence"
        datacollection(x).Picture = My.Resources.Rhode_Island
        x += 1
        datacollection(x).Clue = "Kentucky"
        datacollection(x).Answer = "Frankfort"
        datacollection(x).Picture = My.Resources.Kentucky
        x += 1
        datacollection(x).Clue = "Utah "
        datacollection(x).Answer = "Salt Lake City"
        datacollection(x).Picture = My.Resources.Utah
        x += 1
        datacollection(x).Clue = "Michigan"
        datacollection(x).Answer = "Lansing"
        datacollection(x).Picture = My.Resources.Michigan
        x += 1
        datacollection(x).Clue = "Wisconsin "
        datacollection(x).Answer = "Madison"
        datacollection(x).Picture = My.Resources.Wisconsin
        x += 1
        datacollection(x).Clue = "Nebraska "
        datacollection(x).Answer = "Lincoln"
        datacollection(x).Picture = My.Resources.Nebraska
        x += 1
        datacollection(x).Clue = "California"
        datacollection(x).Answer = "Sacramento"
        datacollection(x).Picture = My.Resources.California
        x += 1
        datacollection(x).Clue = "New York "
        datacollection(x).Answer = "Albany"
        datacollection(x).Picture = My.Resources.New_York
        x += 1
        datacollection(x).Clue = "Georgia"
        datacollection(x).Answer = "Atlanta"
        datacollection(x).Picture = My.Resources.Georgia_2
        x += 1
        datacollection(x).Clue = "Oregon "
        datacollection(x).Answer = "Salem"
        datacollection(x).Picture = My.Resources.Oregon
        x += 1
        datacollection(x).Clue = "Iowa"
        datacollection(x).Answer = "Des Moines"
        datacollection(x).Picture = My.Resources.Iowa
        x += 1
        datacollection(x).Clue = "Tennessee "
        datacollection(x).Answer = "Nashville"
        datacollection(x).Picture = My.Resources.Tennessee
        x += 1
        datacollection(x).Clue = "Maryland"
        datacollection(x).Answer = "Annapolis"
        datacollection(x).Picture = My.Resources.Maryland
        x += 1
        datacollection(x).Clue = "Washington "
        datacollection(x).Answer = "Olympia"
        datacollection(x).Picture = My.Resources.Washington
        x += 1
        datacollection(x).Clue = "Missouri "
        datacollection(x).Answer = "Jefferson City"
        datacollection(x).Picture = My.Resources.Missouri
        x += 1
        datacollection(x).Clue = "Arizona"
        datacollection(x).Answer = "Phoenix"
        datacollection(x).Picture = My.Resources.Arizona
        x += 1
        datacollection(x).Clue = "New Jersey "
        datacollection(x).Answer = "Trenton"
        datacollection(x).Picture = My.Resources.New_Jersey
        x += 1
        datacollection(x).Clue = "Delaware"
        datacollection(x).Answer = "Dover"
        datacollection(x).Picture = My.Resources.Delaware
        x += 1
        datacollection(x).Clue = "Ohio "
        datacollection(x).Answer = "Columbus"
        datacollection(x).Picture = My.Resources.Ohio
        x += 1
        datacollection(x).Clue = "Illinois"
        datacollection(x).Answer = "Springfield"
        datacollection(x).Picture = My.Resources.Illinois
        x += 1
        datacollection(x).Clue = "South Carolina "
        datacollection(x).Answer = "Columbia"
        datacollection(x).Picture = My.Resources.South_Carolina
        x += 1
        datacollection(x).Clue = "Louisiana"
        datacollection(x).Answer = "Baton Rouge"
        datacollection(x).Picture = My.Resources.Louisiana
        x += 1
        datacollection(x).Clue = "Vermont "
        datacollection(x).Answer = "Montpelier"
        datacollection(x).Picture = My.Resources.Vermont
        x += 1
        datacollection(x).Clue = "Minnesota"
        datacollection(x).Answer = "Saint Paul"
        datacollection(x).Picture = My.Resources.Minnesota
        x += 1
        ' The fiftieth state, at index 49, fills the last blank item. No increment follows, so x
        ' ends at 49; adding a state here would need both an x += 1 and a 51st blank item in
        ' AcquireData.
        datacollection(x).Clue = "Wyoming"
        datacollection(x).Answer = "Cheyenne"
        datacollection(x).Picture = My.Resources.Wyoming
        Return datacollection
    End Function
End Module
