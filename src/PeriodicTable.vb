''' <summary>
''' Builds the element-name-to-symbol data set for a game. AcquireData fills a GameDataCollection
''' with 109 blank GameDataItem objects and then hands it to LoadData, which writes a Clue (the
''' element name) and an Answer (the chemical symbol) into each slot by index. The two methods must
''' agree on size, because LoadData only sets properties on items that already exist and never adds
''' any. The rows run in atomic-number order from Hydrogen to Meitnerium, so slot i holds the
''' element whose atomic number is i + 1.
''' </summary>
Module PeriodicTable
    ''' <summary>
    ''' Each call builds a new collection from scratch, so repeated calls start over from blank
    ''' items.
    ''' </summary>
    Public Function AcquireData() As GameDataCollection
        Dim pdc As New GameDataCollection()
        Dim pd As GameDataItem
        ' 0 To 108 is inclusive, which gives 109 placeholder items, one for each LoadData row from
        ' Hydrogen to Meitnerium. If a row is added below without raising this bound, that row's
        ' index falls past the items created here. If the bound is raised on its own, the extra
        ' items keep whatever a new GameDataItem holds.
        For i As Integer = 0 To 108
            pd = New GameDataItem()
            pdc.Add(pd)
        Next
        ' The result is assigned back, so pdc ends up holding whatever collection LoadData
        ' returns.
        pdc = LoadData(pdc)
        Return pdc
    End Function
    ''' <summary>
    ''' Writes names and symbols into the given collection purely by position. It relies on
    ''' AcquireData having already created at least 109 items, and it never checks the count, adds
    ''' items or touches other properties.
    ''' </summary>
    Private Function LoadData(ByVal datacollection As GameDataCollection) As GameDataCollection
        ' i starts at 0 because an Integer local is zero-initialized in Visual Basic. Each row
        ' uses i as its slot and then increments it, so row order alone decides which index each
        ' element gets.
        Dim i As Integer
        ' Clue receives the element name and Answer its symbol. Symbols are stored with a capital
        ' first letter and, where there is one, a lowercase second letter, as in He.
        datacollection(i).Clue = "Hydrogen" : datacollection(i).Answer = "H" : i += 1
        datacollection(i).Clue = "Helium" : datacollection(i).Answer = "He" : i += 1
        datacollection(i).Clue = "Lithium" : datacollection(i).Answer = "Li" : i += 1
        datacollection(i).Clue = "Beryllium" : datacollection(i).Answer = "Be" : i += 1
        datacollection(i).Clue = "Boron" : datacollection(i).Answer = "B" : i += 1
        datacollection(i).Clue = "Carbon" : datacollection(i).Answer = "C" : i += 1
        datacollection(i).Clue = "Nitrogen" : datacollection(i).Answer = "N" : i += 1
        datacollection(i).Clue = "Oxygen" : datacollection(i).Answer = "O" : i += 1
        datacollection(i).Clue = "Fluorine" : datacollection(i).Answer = "F" : i += 1
        datacollection(i).Clue = "Neon" : datacollection(i).Answer = "Ne" : i += 1
        ' Sodium begins the third period after Neon closes the second, so its slot is 10, matching
        ' atomic number 11 minus one.
        datacollection(i).Clue = "Sodium" : datacollection(i).Answer = "Na" : i += 1
        datacollection(i).Clue = "Magnesium" : datacollection(i).Answer = "Mg" : i += 1
        datacollection(i).Clue = "Aluminum" : datacollection(i).Answer = "Al" : i += 1
        datacollection(i).Clue = "Silicon" : datacollection(i).Answer = "Si" : i += 1
        datacollection(i).Clue = "Phosphorus" : datacollection(i).Answer = "P" : i += 1
        datacollection(i).Clue = "Sulfur" : datacollection(i).Answer = "S" : i += 1
        datacollection(i).Clue = "Chlorine" : datacollection(i).Answer = "Cl" : i += 1
        datacollection(i).Clue = "Argon" : datacollection(i).Answer = "Ar" : i += 1
        datacollection(i).Clue = "Potassium" : datacollection(i).Answer = "K" : i += 1
        datacollection(i).Clue = "Calcium" : datacollection(i).Answer = "Ca" : i += 1
        datacollection(i).Clue = "Scandium" : datacollection(i).Answer = "Sc" : i += 1
        datacollection(i).Clue = "Titanium" : datacollection(i).Answer = "Ti" : i += 1
        datacollection(i).Clue = "Vanadium" : datacollection(i).Answer = "V" : i += 1
        datacollection(i).Clue = "Chromium" : datacollection(i).Answer = "Cr" : i += 1
        datacollection(i).Clue = "Manganese" : datacollection(i).Answer = "Mn" : i += 1
        ' Worked index: Hydrogen is written at 0 and each earlier row adds 1, so Iron lands at
        ' index 25, which is its atomic number of 26 minus one.
        datacollection(i).Clue = "Iron" : datacollection(i).Answer = "Fe" : i += 1
        datacollection(i).Clue = "Cobalt" : datacollection(i).Answer = "Co" : i += 1
        datacollection(i).Clue = "Nickel" : datacollection(i).Answer = "Ni" : i += 1
        datacollection(i).Clue = "Copper" : datacollection(i).Answer = "Cu" : i += 1
        datacollection(i).Clue = "Zinc" : datacollection(i).Answer = "Zn" : i += 1
        datacollection(i).Clue = "Gallium" : datacollection(i).Answer = "Ga" : i += 1
        datacollection(i).Clue = "Germanium" : datacollection(i).Answer = "Ge" : i += 1
        datacollection(i).Clue = "Arsenic" : datacollection(i).Answer = "As" : i += 1
        datacollection(i).Clue = "Selenium" : datacollection(i).Answer = "Se" : i += 1
        datacollection(i).Clue = "Bromine" : datacollection(i).Answer = "Br" : i += 1
        datacollection(i).Clue = "Krypton" : datacollection(i).Answer = "Kr" : i += 1
        datacollection(i).Clue = "Rubidium" : datacollection(i).Answer = "Rb" : i += 1
        datacollection(i).Clue = "Strontium" : datacollection(i).Answer = "Sr" : i += 1
        datacollection(i).Clue = "Yttrium" : datacollection(i).Answer = "Y" : i += 1
        datacollection(i).Clue = "Zirconium" : datacollection(i).Answer = "Zr" : i += 1
        datacollection(i).Clue = "Niobium" : datacollection(i).Answer = "Nb" : i += 1
        datacollection(i).Clue = "Molybdenum" : datacollection(i).Answer = "Mo" : i += 1
        datacollection(i).Clue = "Technetium" : datacollection(i).Answer = "Tc" : i += 1
        datacollection(i).Clue = "Ruthenium" : datacollection(i).Answer = "Ru" : i += 1
        datacollection(i).Clue = "Rhodium" : datacollection(i).Answer = "Rh" : i += 1
        datacollection(i).Clue = "Palladium" : datacollection(i).Answer = "Pd" : i += 1
        datacollection(i).Clue = "Silver" : datacollection(i).Answer = "Ag" : i += 1
        datacollection(i).Clue = "Cadmium" : datacollection(i).Answer = "Cd" : i += 1
        datacollection(i).Clue = "Indium" : datacollection(i).Answer = "In" : i += 1
        datacollection(i).Clue = "Tin" : datacollection(i).Answer = "Sn" : i += 1
        datacollection(i).Clue = "Antimony" : datacollection(i).Answer = "Sb" : i += 1
        datacollection(i).Clue = "Tellurium" : datacollection(i).Answer = "Te" : i += 1
        datacollection(i).Clue = "Iodine" : datacollection(i).Answer = "I" : i += 1
        datacollection(i).Clue = "Xenon" : datacollection(i).Answer = "Xe" : i += 1
        datacollection(i).Clue = "Cesium" : datacollection(i).Answer = "Cs" : i += 1
        datacollection(i).Clue = "Barium" : datacollection(i).Answer = "Ba" : i += 1
        ' Lanthanum through Lutetium sit in sequence between Barium and Hafnium. This keeps the
        ' strict atomic-number order instead of the separate row that printed tables often use.
        datacollection(i).Clue = "Lanthanum" : datacollection(i).Answer = "La" : i += 1
        datacollection(i).Clue = "Cerium" : datacollection(i).Answer = "Ce" : i += 1
        datacollection(i).Clue = "Praseodymium" : datacollection(i).Answer = "Pr" : i += 1
        datacollection(i).Clue = "Neodymium" : datacollection(i).Answer = "Nd" : i += 1
        datacollection(i).Clue = "Promethium" : datacollection(i).Answer = "Pm" : i += 1
        datacollection(i).Clue = "Samarium" : datacollection(i).Answer = "Sm" : i += 1
        datacollection(i).Clue = "Europium" : datacollection(i).Answer = "Eu" : i += 1
        datacollection(i).Clue = "Gadolinium" : datacollection(i).Answer = "Gd" : i += 1
        datacollection(i).Clue = "Terbium" : datacollection(i).Answer = "Tb" : i += 1
        datacollection(i).Clue = "Dysprosium" : datacollection(i).Answer = "Dy" : i += 1
        datacollection(i).Clue = "Holmium" : datacollection(i).Answer = "Ho" : i += 1
        datacollection(i).Clue = "Erbium" : datacollection(i).Answer = "Er" : i += 1
        datacollection(i).Clue = "Thulium" : datacollection(i).Answer = "Tm" : i += 1
        datacollection(i).Clue = "Ytterbium" : datacollection(i).Answer = "Yb" : i += 1
        datacollection(i).Clue = "Lutetium" : datacollection(i).Answer = "Lu" : i += 1
        datacollection(i).Clue = "Hafnium" : datacollection(i).Answer = "Hf" : i += 1
        datacollection(i).Clue = "Tantalum" : datacollection(i).Answer = "Ta" : i += 1
        ' A symbol need not share letters with its name, as with Tungsten and W here, or Sodium
        ' and Na, Iron and Fe, and Gold and Au elsewhere. Nothing in the code derives a symbol
        ' from a name; each is spelled out per row.
        datacollection(i).Clue = "Tungsten" : datacollection(i).Answer = "W" : i += 1
        datacollection(i).Clue = "Rhenium" : datacollection(i).Answer = "Re" : i += 1
        datacollection(i).Clue = "Osmium" : datacollection(i).Answer = "Os" : i += 1
        datacollection(i).Clue = "Iridium" : datacollection(i).Answer = "Ir" : i += 1
        datacollection(i).Clue = "Platinum" : datacollection(i).Answer = "Pt" : i += 1
        datacollection(i).Clue = "Gold" : datacollection(i).Answer = "Au" : i += 1
        datacollection(i).Clue = "Mercury" : datacollection(i).Answer = "Hg" : i += 1
        datacollection(i).Clue = "Thallium" : datacollection(i).Answer = "Tl" : i += 1
        datacollection(i).Clue = "Lead" : datacollection(i).Answer = "Pb" : i += 1
        datacollection(i).Clue = "Bismuth" : datacollection(i).Answer = "Bi" : i += 1
        datacollection(i).Clue = "Polonium" : datacollection(i).Answer = "Po" : i += 1
        datacollection(i).Clue = "Astatine" : datacollection(i).Answer = "At" : i += 1
        datacollection(i).Clue = "Radon" : datacollection(i).Answer = "Rn" : i += 1
        datacollection(i).Clue = "Francium" : datacollection(i).Answer = "Fr" : i += 1
        datacollection(i).Clue = "Radium" : datacollection(i).Answer = "Ra" : i += 1
        ' Actinium through Lawrencium follow Radium in the same unbroken sequence, so their
        ' indexes stay equal to atomic number minus one, for example Uranium at 91.
        datacollection(i).Clue = "Actinium" : datacollection(i).Answer = "Ac" : i += 1
        datacollection(i).Clue = "Thorium" : datacollection(i).Answer = "Th" : i += 1
        datacollection(i).Clue = "Protactinium" : datacollection(i).Answer = "Pa" : i += 1
        datacollection(i).Clue = "Uranium" : datacollection(i).Answer = "U" : i += 1
        datacollection(i).Clue = "Neptunium" : datacollection(i).Answer = "Np" : i += 1
        datacollection(i).Clue = "Plutonium" : datacollection(i).Answer = "Pu" : i += 1
        datacollection(i).Clue = "Americium" : datacollection(i).Answer = "Am" : i += 1
        datacollection(i).Clue = "Curium" : datacollection(i).Answer = "Cm" : i += 1
        datacollection(i).Clue = "Berkelium" : datacollection(i).Answer = "Bk" : i += 1
        datacollection(i).Clue = "Californium" : datacollection(i).Answer = "Cf" : i += 1
        datacollection(i).Clue = "Einsteinium" : datacollection(i).Answer = "Es" : i += 1
        datacollection(i).Clue = "Fermium" : datacollection(i).Answer = "Fm" : i += 1
        datacollection(i).Clue = "Mendelevium" : datacollection(i).Answer = "Md" : i += 1
        datacollection(i).Clue = "Nobelium" : datacollection(i).Answer = "No" : i += 1
        datacollection(i).Clue = "Lawrencium" : datacollection(i).Answer = "Lr" : i += 1
        ' Rows after Lawrencium continue the same pattern up to Meitnerium. Adding a later element
        ' means appending a row after the last one and raising the loop bound in AcquireData by
        ' one.
        datacollection(i).Clue = "Rutherfordium" : datacollection(i).Answer = "Rf" : i += 1
        datacollection(i).Clue = "Dubnium" : datacollection(i).Answer = "Db" : i += 1
        datacollection(i).Clue = "Seaborgium" : datacollection(i).Answer = "Sg" : i += 1
        datacollection(i).Clue = "Bohrium" : datacollection(i).Answer = "Bh" : i += 1
        datacollection(i).Clue = "Hassium" : datacollection(i).Answer = "Hs" : i += 1
        ' The final row omits the increment, leaving i at 108, the last index created. If another
        ' row is appended, this row needs its i += 1 back, or the new row would overwrite
        ' Meitnerium.
        datacollection(i).Clue = "Meitnerium" : datacollection(i).Answer = "Mt"

        ' Returns the datacollection parameter after every row above has written to it.
        Return datacollection
    End Function
End Module
