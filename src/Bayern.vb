''' <summary>
''' Supplies Bayern's retirement rules through the Bundesland interface. Date requests enter the
''' public getRentenEintrittsDatumEcht, which reduces the allowance text to a firefighter flag and
''' delegates to a private overload. That overload combines a year table and a month table, picked
''' by the flag, adds both to the birth date and rounds up to a first of the month. Whole-age
''' lookups and four constant thresholds complete the class, and no field holds state.
''' </summary>
Public Class Bayern
    Implements Bundesland
#Region "IhFKBundesland Member"

    Public Function getName() As String Implements Bundesland.getName
        Return "Bayern"
    End Function

    ''' <summary>
    ''' Only the prefix "Feuer" of zulage matters here; rg45DJ is passed on unchanged.
    ''' </summary>
    Public Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        getRentenEintrittsDatumEcht = getRentenEintrittsDatumEcht(gebDat, zulage.StartsWith("Feuer"), rg45DJ)
    End Function
    ''' <summary>
    ''' Every birth year satisfies one of the three conditions, so a value is always assigned: 65
    ''' before 1958, 66 for 1958 to 1963, 67 after.
    ''' </summary>
    Private Function getJahreEA(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1958 Then
            getJahreEA = 65
        End If
        If gebjahr > 1957 And gebjahr < 1964 Then
            getJahreEA = 66
        End If
        If gebjahr > 1963 Then
            getJahreEA = 67
        End If
    End Function
    ''' <summary>
    ''' Added on top of getJahreEA. For 1947 to 1957 the months rise by one per year from 1 to 11,
    ''' and for 1959 to 1963 by two per year from 2 to 10. 1958, years from 1964 and those before
    ''' 1947 all give 0.
    ''' </summary>
    Private Function getMonateEA(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1947 Then Return 0
        Select Case gebjahr
            Case 1947
                Return 1
            Case 1948
                Return 2
            Case 1949
                Return 3
            Case 1950
                Return 4
            Case 1951
                Return 5
            Case 1952
                Return 6
            Case 1953
                Return 7
            Case 1954
                Return 8
            Case 1955
                Return 9
            Case 1956
                Return 10
            Case 1957
                Return 11
            Case 1959
                Return 2
            Case 1960
                Return 4
            Case 1961
                Return 6
            Case 1962
                Return 8
            Case 1963
                Return 10
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Splits renteAb into whole years and a day count, the fraction times 365. Both are added to
    ''' the birth date before the first-of-month rounding.
    ''' </summary>
    Private Function getRentenEintrittsDatum(ByVal renteAb As Single, ByVal gebDat As Date) As Date
        Dim Ganz As Single = Fix(renteAb)
        Dim Rest As Single = (renteAb - Ganz) * 365

        getRentenEintrittsDatum = DateAdd(DateInterval.Year, Ganz, gebDat)
        If Rest > 0 Then getRentenEintrittsDatum = DateAdd(DateInterval.Day, Rest, getRentenEintrittsDatum)
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatum = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatum)
            getRentenEintrittsDatum = DateSerial(getRentenEintrittsDatum.Year, getRentenEintrittsDatum.Month, 1)
        End If
    End Function

    ''' <summary>
    ''' Example, general case, born 20.06.1962: 66 years give 20.06.2028 and 8 months give
    ''' 20.02.2029. The day is not 1, so the result is 01.03.2029.
    ''' </summary>
    Private Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal isFWB As Boolean, ByVal n45Dj As Boolean) As Date
        Dim Ganz As Single
        Dim Rest As Single
        If isFWB Then
            Ganz = getJahreEAFWB(gebDat.Year)
            Rest = getMonateEAFWB(gebDat)
        Else
            Ganz = getJahreEA(gebDat.Year)
            Rest = getMonateEA(gebDat.Year)
        End If
        getRentenEintrittsDatumEcht = DateAdd(DateInterval.Year, Ganz, gebDat)
        If Rest > 0 Then getRentenEintrittsDatumEcht = DateAdd(DateInterval.Month, Rest, getRentenEintrittsDatumEcht)
        ' Without this step the result would keep the birth day. Adding a month and then taking
        ' day 1 lands on the first of the month after the anniversary.
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatumEcht = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatumEcht)
            getRentenEintrittsDatumEcht = DateSerial(getRentenEintrittsDatumEcht.Year, getRentenEintrittsDatumEcht.Month, 1)
        End If
    End Function
    ''' <summary>
    ''' Firefighter base years: 60 before 1958, 61 up to 1963 and 62 from 1964.
    ''' </summary>
    Private Function getJahreEAFWB(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1958 Then Return 60
        If gebjahr > 1963 Then Return 62
        Return 61
    End Function
    ''' <summary>
    ''' Takes the whole date because 1952 depends on the birth month, with later months capped at 6.
    ''' A firefighter born 05.11.1952 gets 60 years and 6 months, 05.05.2013, moved to 01.06.2013.
    ''' Born 01.03.1960 gives 61 years and 4 months, 01.07.2021, unchanged.
    ''' </summary>
    Private Function getMonateEAFWB(ByVal gebdat As Date) As Integer
        Select Case gebdat.Year
            Case Is < 1952
                Return (0)
            Case 1952
                Select Case gebdat.Month
                    Case 1
                        Return 1
                    Case 2
                        Return 2
                    Case 3
                        Return 3
                    Case 4
                        Return 4
                    Case 5
                        Return 5
                    Case Else
                        Return 6
                End Select
            Case 1953
                Return 7
            Case 1954
                Return 8
            Case 1955
                Return 9
            Case 1956
                Return 10
            Case 1957
                Return 11
            Case 1959
                Return 2
            Case 1960
                Return 4
            Case 1961
                Return 6
            Case 1962
                Return 8
            Case 1963
                Return 10
            Case Else
                Return 0
        End Select


    End Function
    ''' <summary>
    ''' Birth year only: before 1953 gives 65, up to 1961 gives 66, later years 67.
    ''' </summary>
    Public Function getRentenEintrittsDatumGerundet(ByVal gebDat As Date) As Integer Implements Bundesland.getRentenEintrittsDatumGerundet
        Dim gJ As Integer = gebDat.Year
        If gJ < 1953 Then
            Return 65
        ElseIf gJ < 1962 Then
            Return 66
        Else
            Return 67

        End If
    End Function

    ''' <summary>
    ''' laufbahn is ignored. An unparseable gebdat gives 0; otherwise birth years up to 1954 give
    ''' 60, 1955 to 1961 give 61, and later years 62, cut-offs unlike getJahreEAFWB's.
    ''' </summary>
    Public Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        If Not IsDate(gebdat) Then Return 0
        Dim gJ As Integer = CDate(gebdat).Year
        If gJ <= 1954 Then
            Return 60
        ElseIf gJ <= 1961 Then
            Return 61
        Else
            Return 62
        End If
    End Function


    ''' <summary>
    ''' Fixed thresholds with no input: 45 service years and age 65, alike for the firefighter
    ''' variants.
    ''' </summary>
    Function mindestDienstjahre45() As Integer Implements Bundesland.mindestDienstjahre45
        Return 45
    End Function

    Function mindestAlterFWB45() As Integer Implements Bundesland.mindestAlterFWB45
        Return 65
    End Function

    Function mindestDienstjahreFWB45() As Integer Implements Bundesland.mindestDienstjahreFWB45
        Return 45
    End Function

    Function mindestAlter45() As Integer Implements Bundesland.mindestAlter45
        Return 65
    End Function

#End Region
End Class
