''' <summary>
''' Five named values, hidden from COM, numbered 0 to 4 in order; reordering changes their numbers.
''' </summary>
<Runtime.InteropServices.ComVisible(False)>
Friend Enum Vart
    ATZ
    Vers
    BH
    jubi
    Kapital
End Enum
