''' <summary>
''' Fixed values of the pension calculation.
''' </summary>
Module PrConst

    ''' <summary>
    ''' Reference date when an inventory names none: the last year end, in the form Syspar stores dates
    ''' ("31.12.2024" during 2025).
    ''' </summary>
    Friend ReadOnly defStichtag As String = "31.12." & (Today.Year - 1)

    ''' <summary>
    ''' States that read the Ost columns of the social-security tables, spelled as auswZukuenftigeRentner.bundesLand.
    ''' </summary>
    Friend ReadOnly bundesLandOst As String() = {"Brandenburg", "Mecklenburg-Vorpommern", "Sachsen", "Sachsen-Anhalt", "Thüringen"}

    ''' <summary>
    ''' Career paths (Laufbahn) as a person's laufbahn holds them. 5 and 6 carry an office allowance (Amtszulage) and
    ''' read the columns A09m and A13g with 2 and 3.
    ''' </summary>
    Friend ReadOnly Tab_LBS As String() = {"nicht einzuordnen", "einfacher Dienst", "mittlerer Dienst bis A09", "gehobener Dienst ab A09",
                                           "höherer Dienst", "mittl. Dienst mit Amtszul. A09", "geh. Dienst mit Amtszul. A13"}

    ''' <summary>
    ''' Pay grades of order A by number, named as the columns of the BsgA tables: Tab_BSG(9) is "A09", Tab_BSG(13)
    ''' "A13"; 0 is empty.
    ''' </summary>
    Friend ReadOnly Tab_BSG As String() = {"", "A01", "A02", "A03", "A04", "A05", "A06", "A07", "A08", "A09", "A10", "A11", "A12", "A13",
                                           "A14", "A15", "A16"}

End Module
