''' <summary>
''' Builds the fixed country-and-capital list for bingo. Each item's Clue is a country name and its
''' Answer is that country's capital.
''' </summary>
Friend Module CountriesCapitals

    ''' <summary>
    ''' Returns a new collection of 191 filled items on every call, so no state is kept in the
    ''' module between calls.
    ''' </summary>
    Public Function AcquireData() As GameDataCollection

        'create local data store
        Dim datacollection As New GameDataCollection

        ' The bound of 190 gives 191 items, indexes 0 to 190, and must equal the number of pairs
        ' written in LoadData. Adding a pair without raising the bound indexes past the last item.
        ' Removing one leaves the final item as its constructor set it.
        For i As Integer = 0 To 190

            ' A new item is made on each pass so that every index refers to its own object and
            ' setting one entry's text never changes another.
            Dim data As New GameDataItem
            ' The slots must exist before LoadData runs, because LoadData only writes into
            ' existing positions by index and never adds.
            datacollection.Add(data)

        Next

        ' The collection must be fully sized before this call. Whatever LoadData returns is what
        ' callers receive.
        datacollection = LoadData(datacollection)

        ' The returned object is the one built above and filled in place by LoadData, with
        ' "Lithuania"/"Vilnius" at index 0 and "Latvia"/"Riga" at index 190. Each call builds new
        ' items, so a caller that edits a Clue or Answer changes only the collection it received,
        ' and later calls are unaffected.
        Return datacollection
    End Function

    ''' <summary>
    ''' Writes one Clue and Answer pair per index in sequence. It expects at least 191 items already
    ''' in the collection.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection

        ' An Integer is 0 when declared without a value, so the first pair goes to index 0.
        Dim j As Integer

        ' Entries are not in alphabetical order. The list starts at "Lithuania", runs to
        ' "Zimbabwe", then goes on from "Lebanon" and from "Afghanistan" to "Latvia". Code that
        ' needs sorted or grouped entries has to sort them itself.
        datacollection(j).Clue = "Lithuania"
        ' Clue and Answer are set on the same item through the same j, so the increment must come
        ' only after both. If it were placed between them, index 0 would get the clue "Lithuania"
        ' with no answer, "Vilnius" would land on index 1, and every later answer would sit one
        ' item off from its clue.
        datacollection(j).Answer = "Vilnius"
        ' Each pair is followed by one increment. This keeps j equal to the count of pairs already
        ' written, so index k holds the (k+1)th pair.
        j += 1
        ' Several answers are the same text as their clue, such as "Luxembourg", "Monaco", "San
        ' Marino" and "Singapore". An answer therefore cannot be assumed to differ from its clue.
        datacollection(j).Clue = "Luxembourg"
        datacollection(j).Answer = "Luxembourg"
        j += 1
        ' Worked trace: j started at 0 and was raised once after "Lithuania" and once after
        ' "Luxembourg", so "Macedonia" goes to index 2. The same counting gives any entry's index
        ' as the number of pairs written above it.
        datacollection(j).Clue = "Macedonia"
        datacollection(j).Answer = "Skopje"
        j += 1
        datacollection(j).Clue = "Madagascar"
        datacollection(j).Answer = "Antananarivo"
        j += 1
        datacollection(j).Clue = "Malawi"
        datacollection(j).Answer = "Lilongwe"
        j += 1
        datacollection(j).Clue = "Malaysia"
        datacollection(j).Answer = "Kuala Lumpur"
        j += 1
        datacollection(j).Clue = "Maldives"
        datacollection(j).Answer = "Male"
        j += 1
        datacollection(j).Clue = "Mali"
        datacollection(j).Answer = "Bamako"
        j += 1
        datacollection(j).Clue = "Malta"
        datacollection(j).Answer = "Valletta"
        j += 1
        datacollection(j).Clue = "Marshall Islands"
        datacollection(j).Answer = "Majuro"
        j += 1
        datacollection(j).Clue = "Mauritania"
        datacollection(j).Answer = "Nouakchott"
        j += 1
        datacollection(j).Clue = "Mauritius"
        datacollection(j).Answer = "Port Louis"
        j += 1
        ' The answer "Mexico City" begins with the clue text, as "Panama City" does further down.
        ' Any matching that tests whether one string contains or starts with the other finds a hit
        ' in both pairs, even though clue and answer are not equal.
        datacollection(j).Clue = "Mexico"
        datacollection(j).Answer = "Mexico City"
        j += 1
        datacollection(j).Clue = "Micronesia"
        datacollection(j).Answer = "Palikir"
        j += 1
        datacollection(j).Clue = "Moldova"
        datacollection(j).Answer = "Chisinau"
        j += 1
        datacollection(j).Clue = "Monaco"
        datacollection(j).Answer = "Monaco"
        j += 1
        datacollection(j).Clue = "Mongolia"
        datacollection(j).Answer = "Ulaanbaatar"
        j += 1
        datacollection(j).Clue = "Morocco"
        datacollection(j).Answer = "Rabat"
        j += 1
        datacollection(j).Clue = "Mozambique"
        datacollection(j).Answer = "Maputo"
        j += 1
        datacollection(j).Clue = "Namibia"
        datacollection(j).Answer = "Windhoek"
        j += 1
        datacollection(j).Clue = "Naura"
        datacollection(j).Answer = "Yaren District"
        j += 1
        datacollection(j).Clue = "Nepal"
        datacollection(j).Answer = "Kathmandu"
        j += 1
        datacollection(j).Clue = "Netherlands"
        datacollection(j).Answer = "Amsterdam"
        j += 1
        datacollection(j).Clue = "New Zealand"
        datacollection(j).Answer = "Wellington"
        j += 1
        datacollection(j).Clue = "Nicaragua"
        datacollection(j).Answer = "Managua"
        j += 1
        ' This clue, at index 25, is the start of "Nigeria", the next clue at index 26. A lookup
        ' by clue has to compare whole strings, because a prefix or contains test for "Niger" also
        ' returns "Nigeria".
        datacollection(j).Clue = "Niger"
        datacollection(j).Answer = "Niamey"
        j += 1
        datacollection(j).Clue = "Nigeria"
        datacollection(j).Answer = "Abuja"
        j += 1
        datacollection(j).Clue = "Norway"
        datacollection(j).Answer = "Oslo"
        j += 1
        datacollection(j).Clue = "Oman"
        datacollection(j).Answer = "Muscat"
        j += 1
        datacollection(j).Clue = "Pakistan"
        datacollection(j).Answer = "Islamabad"
        j += 1
        datacollection(j).Clue = "Palau"
        datacollection(j).Answer = "Koror"
        j += 1
        datacollection(j).Clue = "Panama"
        datacollection(j).Answer = "Panama City"
        j += 1
        ' This entry is at index 32. It is one of four clues that contain "Guinea", with
        ' "Equatorial Guinea" at 150, "Guinea" at 165 and "Guinea-Bissau" at 166, so a partial
        ' text match on "Guinea" finds all four.
        datacollection(j).Clue = "Papua New Guinea"
        datacollection(j).Answer = "Port Moresby"
        j += 1
        datacollection(j).Clue = "Paraguay"
        datacollection(j).Answer = "Asuncion"
        j += 1
        datacollection(j).Clue = "Peru"
        datacollection(j).Answer = "Lima"
        j += 1
        datacollection(j).Clue = "Philippines"
        datacollection(j).Answer = "Manila"
        j += 1
        datacollection(j).Clue = "Poland"
        datacollection(j).Answer = "Warsaw"
        j += 1
        datacollection(j).Clue = "Portugal"
        datacollection(j).Answer = "Lisbon"
        j += 1
        datacollection(j).Clue = "Qatar"
        datacollection(j).Answer = "Doha"
        j += 1
        datacollection(j).Clue = "Romania"
        datacollection(j).Answer = "Bucharest"
        j += 1
        datacollection(j).Clue = "Russia"
        datacollection(j).Answer = "Moscow"
        j += 1
        datacollection(j).Clue = "Rwanda"
        datacollection(j).Answer = "Kigali"
        j += 1
        ' Clues at indexes 42 to 44 begin with the abbreviation "St." including its period. A
        ' search that spells the word out in full will not match them.
        datacollection(j).Clue = "St. Kitts and Nevis"
        datacollection(j).Answer = "Basseterre"
        j += 1
        datacollection(j).Clue = "St. Lucia"
        datacollection(j).Answer = "Castries"
        j += 1
        datacollection(j).Clue = "St. Vincent and the Grenadines"
        datacollection(j).Answer = "Kingstown"
        j += 1
        datacollection(j).Clue = "Samoa"
        datacollection(j).Answer = "Apia"
        j += 1
        datacollection(j).Clue = "San Marino"
        datacollection(j).Answer = "San Marino"
        j += 1
        ' The answer "Sao Tome" is the first part of its own clue at index 47, so a prefix test
        ' between answer and clue succeeds here, unlike for most entries.
        datacollection(j).Clue = "Sao Tome and Principe"
        datacollection(j).Answer = "Sao Tome"
        j += 1
        datacollection(j).Clue = "Saudi Arabia"
        datacollection(j).Answer = "Riyadh"
        j += 1
        datacollection(j).Clue = "Senegal"
        datacollection(j).Answer = "Dakar"
        j += 1
        datacollection(j).Clue = "Seychelles"
        datacollection(j).Answer = "Victoria"
        j += 1
        datacollection(j).Clue = "Sierra Leone"
        datacollection(j).Answer = "Freetown"
        j += 1
        datacollection(j).Clue = "Singapore"
        datacollection(j).Answer = "Singapore"
        j += 1
        datacollection(j).Clue = "Slovokia"
        datacollection(j).Answer = "Bratislava"
        j += 1
        datacollection(j).Clue = "Slovenia"
        datacollection(j).Answer = "Ljubljana"
        j += 1
        datacollection(j).Clue = "Solomon Islands"
        datacollection(j).Answer = "Honiara"
        j += 1
        datacollection(j).Clue = "Somalia"
        datacollection(j).Answer = "Mogadishu"
        j += 1
        datacollection(j).Clue = "South Africa"
        datacollection(j).Answer = "Pretoria"
        j += 1
        datacollection(j).Clue = "Spain"
        datacollection(j).Answer = "Madrid"
        j += 1
        datacollection(j).Clue = "Sri Lanka"
        datacollection(j).Answer = "Colombo"
        j += 1
        datacollection(j).Clue = "Sudan"
        datacollection(j).Answer = "Khartoum"
        j += 1
        datacollection(j).Clue = "Suriname"
        datacollection(j).Answer = "Paramaribo"
        j += 1
        datacollection(j).Clue = "Swaziland"
        datacollection(j).Answer = "Mbabane"
        j += 1
        datacollection(j).Clue = "Sweden"
        datacollection(j).Answer = "Stockholm"
        j += 1
        datacollection(j).Clue = "Switzerland"
        datacollection(j).Answer = "Bern"
        j += 1
        datacollection(j).Clue = "Syria"
        datacollection(j).Answer = "Damascus"
        j += 1
        datacollection(j).Clue = "Taiwan"
        datacollection(j).Answer = "Taipei"
        j += 1
        datacollection(j).Clue = "Tajikistan"
        datacollection(j).Answer = "Dushanbe"
        j += 1
        datacollection(j).Clue = "Tanzania"
        datacollection(j).Answer = "Dar es Salaam"
        j += 1
        datacollection(j).Clue = "Thailand"
        datacollection(j).Answer = "Bangkok"
        j += 1
        datacollection(j).Clue = "Togo"
        datacollection(j).Answer = "Lome"
        j += 1
        ' This is the first apostrophe in the list, in the answer at index 71. Others appear in
        ' the answers at indexes 101, 130, 159, 163 and 185 and in the clue at index 138.
        datacollection(j).Clue = "Tonga"
        datacollection(j).Answer = "Nuku'alofa"
        j += 1
        datacollection(j).Clue = "Trinidad and Tobago"
        datacollection(j).Answer = "Port-of-Spain"
        j += 1
        datacollection(j).Clue = "Tunisia"
        datacollection(j).Answer = "Tunis"
        j += 1
        datacollection(j).Clue = "Turkey"
        datacollection(j).Answer = "Ankara"
        j += 1
        datacollection(j).Clue = "Turkmenistan"
        datacollection(j).Answer = "Ashgabat"
        j += 1
        datacollection(j).Clue = "Tuvalu"
        datacollection(j).Answer = "Funafuti"
        j += 1
        datacollection(j).Clue = "Uganda"
        datacollection(j).Answer = "Kampala"
        j += 1
        datacollection(j).Clue = "Ukraine"
        datacollection(j).Answer = "Kiev"
        j += 1
        datacollection(j).Clue = "United Arab Emirates"
        datacollection(j).Answer = "Abu Dhabi"
        j += 1
        datacollection(j).Clue = "United Kingdom"
        datacollection(j).Answer = "London"
        j += 1
        ' This clue goes to index 81. The comment lines that follow sit between the two
        ' assignments but do not change j, so "Washington, DC" still lands on the same item.
        datacollection(j).Clue = "United States"
        ' This answer holds a comma, and others hold apostrophes, hyphens or a slash. Any
        ' delimited or quoted storage of these strings has to escape those characters.
        datacollection(j).Answer = "Washington, DC"
        j += 1
        datacollection(j).Clue = "Uruguay"
        datacollection(j).Answer = "Montevideo"
        j += 1
        datacollection(j).Clue = "Uzbekistan"
        datacollection(j).Answer = "Tashkent"
        j += 1
        datacollection(j).Clue = "Vanuata"
        datacollection(j).Answer = "Port-Vila"
        j += 1
        datacollection(j).Clue = "Venezuela"
        datacollection(j).Answer = "Caracas"
        j += 1
        datacollection(j).Clue = "Vietnam"
        datacollection(j).Answer = "Hanoi"
        j += 1
        datacollection(j).Clue = "Yemen"
        datacollection(j).Answer = "Sanaa"
        j += 1
        datacollection(j).Clue = "Yugoslavia"
        datacollection(j).Answer = "Belgrade"
        j += 1
        datacollection(j).Clue = "Zambia"
        datacollection(j).Answer = "Lusaka"
        j += 1
        ' "Zimbabwe" is index 90, closing the first run of 91 entries from index 0. The increment
        ' below moves j to 91 for "Lebanon".
        datacollection(j).Clue = "Zimbabwe"
        datacollection(j).Answer = "Harare"
        j += 1
        ' After "Zimbabwe" the list goes back to names starting with L. Position in the collection
        ' does not follow name order.
        datacollection(j).Clue = "Lebanon"
        ' "Lebanon" takes index 91, right after "Zimbabwe". This block of five L entries, indexes
        ' 91 to 95, holds names that sort before "Lithuania", the entry at index 0.
        datacollection(j).Answer = "Beirut"
        j += 1
        datacollection(j).Clue = "Lesotho"
        datacollection(j).Answer = "Maseru"
        j += 1
        datacollection(j).Clue = "Liberia"
        datacollection(j).Answer = "Monrovia"
        j += 1
        datacollection(j).Clue = "Libya"
        datacollection(j).Answer = "Tripoli"
        j += 1
        ' "Liechtenstein", at index 95, ends the L block. Without the increment after it,
        ' "Afghanistan" would overwrite this item's Clue and Answer and the last slot at index 190
        ' would never be written.
        datacollection(j).Clue = "Liechtenstein"
        datacollection(j).Answer = "Vaduz"
        j += 1
        ' The A to K part of the list starts here and runs to the final entry.
        datacollection(j).Clue = "Afghanistan"
        ' "Afghanistan" and its answer are at index 96. The block from here to "Latvia" holds 95
        ' entries, indexes 96 to 190, because 91 plus 5 entries already fill 0 to 95.
        datacollection(j).Answer = "Kabul"
        j += 1
        datacollection(j).Clue = "Albania"
        datacollection(j).Answer = "Tirana"
        j += 1
        datacollection(j).Clue = "Algeria"
        datacollection(j).Answer = "Algiers"
        j += 1
        datacollection(j).Clue = "Andorra"
        datacollection(j).Answer = "Andorra La Vella"
        j += 1
        datacollection(j).Clue = "Angola"
        datacollection(j).Answer = "Luanda"
        j += 1
        datacollection(j).Clue = "Antigua and Barbuda"
        datacollection(j).Answer = "St. John's"
        j += 1
        datacollection(j).Clue = "Argentina"
        datacollection(j).Answer = "Buenos Aires"
        j += 1
        datacollection(j).Clue = "Armenia"
        datacollection(j).Answer = "Yerevan"
        j += 1
        datacollection(j).Clue = "Australia"
        datacollection(j).Answer = "Canberra"
        j += 1
        datacollection(j).Clue = "Austria"
        datacollection(j).Answer = "Vienna"
        j += 1
        datacollection(j).Clue = "Azerbaijan"
        datacollection(j).Answer = "Baku"
        j += 1
        ' This clue, at index 107, begins with "The", as does "The Gambia" at 158. Sorting or
        ' grouping clues by first letter puts both under T, not beside "Bahrain" and "Gabon".
        datacollection(j).Clue = "The Bahamas"
        datacollection(j).Answer = "Nassau"
        j += 1
        datacollection(j).Clue = "Bahrain"
        datacollection(j).Answer = "Manama"
        j += 1
        datacollection(j).Clue = "Bangladesh"
        datacollection(j).Answer = "Dhaka"
        j += 1
        datacollection(j).Clue = "Barbados"
        datacollection(j).Answer = "Bridgetown"
        j += 1
        datacollection(j).Clue = "Belarus"
        datacollection(j).Answer = "Minsk"
        j += 1
        datacollection(j).Clue = "Belgium"
        datacollection(j).Answer = "Brussels"
        j += 1
        datacollection(j).Clue = "Belize"
        datacollection(j).Answer = "Belmopan"
        j += 1
        datacollection(j).Clue = "Benin"
        datacollection(j).Answer = "Porto-Novo"
        j += 1
        datacollection(j).Clue = "Bhutan"
        datacollection(j).Answer = "Thimphu"
        j += 1
        datacollection(j).Clue = "Bolivia"
        datacollection(j).Answer = "La Paz"
        j += 1
        datacollection(j).Clue = "Bosnia and Herzegovina"
        datacollection(j).Answer = "Sarajevo"
        j += 1
        datacollection(j).Clue = "Botswana"
        datacollection(j).Answer = "Gaborone"
        j += 1
        datacollection(j).Clue = "Brazil"
        datacollection(j).Answer = "Brasilia"
        j += 1
        datacollection(j).Clue = "Brunei"
        datacollection(j).Answer = "Bandar Seri Begawan"
        j += 1
        datacollection(j).Clue = "Bulgaria"
        datacollection(j).Answer = "Sofia"
        j += 1
        datacollection(j).Clue = "Burkina Faso"
        datacollection(j).Answer = "Ouagadougou"
        j += 1
        ' This clue at index 123 holds two names joined by a slash and sits among the B entries.
        ' Comparing either name alone with this Clue by equality fails; only the full text
        ' "Myanmar/Burma" matches.
        datacollection(j).Clue = "Myanmar/Burma"
        datacollection(j).Answer = "Rangoon"
        j += 1
        datacollection(j).Clue = "Burundi"
        datacollection(j).Answer = "Bujumbura"
        j += 1
        datacollection(j).Clue = "Cambodia"
        datacollection(j).Answer = "Phnom Penh"
        j += 1
        datacollection(j).Clue = "Cameroon"
        datacollection(j).Answer = "Yaounde"
        j += 1
        datacollection(j).Clue = "Canada"
        datacollection(j).Answer = "Ottawa"
        j += 1
        datacollection(j).Clue = "Cape Verde"
        datacollection(j).Answer = "Praia"
        j += 1
        datacollection(j).Clue = "Central African Republic"
        datacollection(j).Answer = "Bangui"
        j += 1
        datacollection(j).Clue = "Chad"
        datacollection(j).Answer = "N'djamena"
        j += 1
        datacollection(j).Clue = "Chile"
        datacollection(j).Answer = "Santiago"
        j += 1
        datacollection(j).Clue = "China"
        datacollection(j).Answer = "Beijing"
        j += 1
        datacollection(j).Clue = "Colombia"
        datacollection(j).Answer = "Bogota"
        j += 1
        datacollection(j).Clue = "Comoros"
        datacollection(j).Answer = "Moroni"
        j += 1
        ' Indexes 135 and 136 both have clues ending in "Congo", with "Kinshasa" and "Brazzaville"
        ' as their answers. A match on the word "Congo" alone cannot pick one of them.
        datacollection(j).Clue = "Democratic Republic of the Congo"
        datacollection(j).Answer = "Kinshasa"
        j += 1
        datacollection(j).Clue = "Republic of the Congo"
        datacollection(j).Answer = "Brazzaville"
        j += 1
        datacollection(j).Clue = "Costa Rica"
        datacollection(j).Answer = "San Jose"
        j += 1
        datacollection(j).Clue = "Cote D'Ivoire"
        datacollection(j).Answer = "Yamoussoukro"
        j += 1
        datacollection(j).Clue = "Croatia"
        datacollection(j).Answer = "Zagreb"
        j += 1
        datacollection(j).Clue = "Cuba"
        datacollection(j).Answer = "Havana"
        j += 1
        datacollection(j).Clue = "Cyprus"
        datacollection(j).Answer = "Nicosia"
        j += 1
        datacollection(j).Clue = "Czech Republic"
        datacollection(j).Answer = "Prague"
        j += 1
        datacollection(j).Clue = "Denmark"
        datacollection(j).Answer = "Copenhagen"
        j += 1
        ' At index 144 the answer repeats the clue, as it also does at "Guatemala" (164) and
        ' "Kuwait" (187). Together with the four such pairs in the first run, the list has seven
        ' items where Clue equals Answer.
        datacollection(j).Clue = "Djibouti"
        datacollection(j).Answer = "Djibouti"
        j += 1
        ' "Dominica" at index 145 is the start of "Dominican Republic" at 146. As with "Niger",
        ' only a whole-string comparison tells these two clues apart.
        datacollection(j).Clue = "Dominica"
        datacollection(j).Answer = "Roseau"
        j += 1
        datacollection(j).Clue = "Dominican Republic"
        datacollection(j).Answer = "Santa Domingo"
        j += 1
        datacollection(j).Clue = "Ecuador"
        datacollection(j).Answer = "Quito"
        j += 1
        datacollection(j).Clue = "Eqypt"
        datacollection(j).Answer = "Cairo"
        j += 1
        datacollection(j).Clue = "El Salvador"
        datacollection(j).Answer = "San Salvador"
        j += 1
        datacollection(j).Clue = "Equatorial Guinea"
        datacollection(j).Answer = "Malabo"
        j += 1
        datacollection(j).Clue = "Eritrea"
        datacollection(j).Answer = "Asmara"
        j += 1
        datacollection(j).Clue = "Estonia"
        datacollection(j).Answer = "Tallinn"
        j += 1
        datacollection(j).Clue = "Ethiopia"
        datacollection(j).Answer = "Addis Ababa"
        j += 1
        datacollection(j).Clue = "Fiji"
        datacollection(j).Answer = "Suva"
        j += 1
        datacollection(j).Clue = "Finland"
        datacollection(j).Answer = "Helsinki"
        j += 1
        datacollection(j).Clue = "France"
        datacollection(j).Answer = "Paris"
        j += 1
        datacollection(j).Clue = "Gabon"
        datacollection(j).Answer = "Libreville"
        j += 1
        datacollection(j).Clue = "The Gambia"
        datacollection(j).Answer = "Banjul"
        j += 1
        datacollection(j).Clue = "Georgia"
        datacollection(j).Answer = "T'bilisi"
        j += 1
        datacollection(j).Clue = "Germany"
        datacollection(j).Answer = "Berlin"
        j += 1
        datacollection(j).Clue = "Ghana"
        datacollection(j).Answer = "Accra"
        j += 1
        datacollection(j).Clue = "Greece"
        datacollection(j).Answer = "Athens"
        j += 1
        datacollection(j).Clue = "Grenada"
        datacollection(j).Answer = "St. George's"
        j += 1
        datacollection(j).Clue = "Guatemala"
        datacollection(j).Answer = "Guatemala"
        j += 1
        datacollection(j).Clue = "Guinea"
        datacollection(j).Answer = "Conakry"
        j += 1
        datacollection(j).Clue = "Guinea-Bissau"
        datacollection(j).Answer = "Bissau"
        j += 1
        datacollection(j).Clue = "Guyana"
        datacollection(j).Answer = "Georgetown"
        j += 1
        datacollection(j).Clue = "Haiti"
        datacollection(j).Answer = "Port-au-Prince"
        j += 1
        datacollection(j).Clue = "Honduras"
        datacollection(j).Answer = "Tegucigalpa"
        j += 1
        datacollection(j).Clue = "Hungary"
        datacollection(j).Answer = "Budapest"
        j += 1
        datacollection(j).Clue = "Iceland"
        datacollection(j).Answer = "Reykjavik"
        j += 1
        datacollection(j).Clue = "India"
        datacollection(j).Answer = "New Delhi"
        j += 1
        datacollection(j).Clue = "Indonesia"
        datacollection(j).Answer = "Jakarta"
        j += 1
        datacollection(j).Clue = "Iran"
        datacollection(j).Answer = "Tehran"
        j += 1
        datacollection(j).Clue = "Iraq"
        datacollection(j).Answer = "Baghdad"
        j += 1
        datacollection(j).Clue = "Ireland"
        datacollection(j).Answer = "Dublin"
        j += 1
        datacollection(j).Clue = "Israel"
        datacollection(j).Answer = "Jerusalem"
        j += 1
        datacollection(j).Clue = "Italy"
        datacollection(j).Answer = "Rome"
        j += 1
        datacollection(j).Clue = "Jamaica"
        datacollection(j).Answer = "Kingston"
        j += 1
        datacollection(j).Clue = "Japan"
        datacollection(j).Answer = "Tokyo"
        j += 1
        datacollection(j).Clue = "Jordan"
        datacollection(j).Answer = "Amman"
        j += 1
        datacollection(j).Clue = "Kazakhstan"
        datacollection(j).Answer = "Astana"
        j += 1
        datacollection(j).Clue = "Kenya"
        datacollection(j).Answer = "Nairobi"
        j += 1
        datacollection(j).Clue = "Kiribati"
        datacollection(j).Answer = "Tarawa"
        j += 1
        ' Indexes 185 and 186 hold "North Korea" and "South Korea". They sit among the K names
        ' even though their first words begin with N and S, so sorting by clue would move them
        ' away from "Kuwait".
        datacollection(j).Clue = "North Korea"
        datacollection(j).Answer = "P'yongyang"
        j += 1
        datacollection(j).Clue = "South Korea"
        datacollection(j).Answer = "Seoul"
        j += 1
        datacollection(j).Clue = "Kuwait"
        datacollection(j).Answer = "Kuwait"
        j += 1
        datacollection(j).Clue = "Kyrgyzstan"
        datacollection(j).Answer = "Bishkek"
        j += 1
        ' "Laos", at index 189, is the last pair followed by an increment. That step moves j to
        ' 190 for the final write.
        datacollection(j).Clue = "Laos"
        datacollection(j).Answer = "Vientiane"
        j += 1
        ' This is the 191st pair, at index 190. No increment follows it, so j ends at 190, the
        ' last index created by the loop in AcquireData.
        datacollection(j).Clue = "Latvia"
        ' This is the last write. Because j only ever rises by one between pairs, each index from
        ' 0 to 190 has had both its Clue and its Answer set exactly once.
        datacollection(j).Answer = "Riga"

        'return informatioin
        Return datacollection

    End Function

End Module
