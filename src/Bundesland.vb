''' <summary>
''' Declares what a state's rule set must supply: its name, exact and rounded retirement entry from
''' a birth date, fire-service retirement by career track, and the minimum age and service-year
''' thresholds.
''' </summary>
Public Interface Bundesland
    Function getRentenEintrittsDatumEcht(gebDat As Date, zulage As String, rg45DJ As Boolean) As Date

    Function getName() As String

    Function getRentenEintrittsDatumGerundet(gebdat As Date) As Integer

    Function getRenteAbFeuerwehr(laufbahn As String, gebdat As String) As Integer

    Function mindestDienstjahre45() As Integer

    Function mindestAlterFWB45() As Integer
    Function mindestDienstjahreFWB45() As Integer
    Function mindestAlter45() As Integer

End Interface
