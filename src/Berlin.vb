''' <summary>
''' Implements the Bundesland interface for Berlin. Its date logic matches the other states: the
''' public getRentenEintrittsDatumEcht flags firefighters by the allowance text, and a private
''' overload adds table-driven years and months to the birth date before rounding to a first of the
''' month. Berlin differs in its whole-age functions. The rounded age is a constant, and the
''' firefighter age comes from the career path via AGFberlin, not from the birth date. No state is
''' kept.
''' </summary>
Public Class Berlin
    Implements Bundesland
#Region "IhFKBundesland Member"

    Public Function getName() As String Implements Bundesland.getName
        Return "Berlin"
    End Function

    ''' <summary>
    ''' A zulage starting with "Feuer" switches to getJahreEAFWB and getMonateEAFWB; anything else
    ''' uses the general tables.
    ''' </summary>
    Public Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        getRentenEintrittsDatumEcht = getRentenEintrittsDatumEcht(gebDat, zulage.StartsWith("Feuer"), rg45DJ)
    End Function
    ''' <summary>
    ''' The three ranges cover every year without overlap, so the result is never left unset: 65 up
    ''' to 1957, 66 for 1958 to 1963, 67 from 1964.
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
    ''' Returns 1 to 11 for 1947 to 1957 and 2, 4, 6, 8, 10 for 1959 to 1963. 1958 and all years
    ''' outside these ranges fall to Return 0.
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
    ''' The fractional years of renteAb become days at 365 a year. A renteAb of 65.25 adds 65 years
    ''' and about 91 days before rounding.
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
    ''' Example with clamping, general case, born 31.01.1950: 65 years and 4 months give 31.05.2015.
    ''' One more month clamps to 30.06.2015, and DateSerial yields 01.06.2015.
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
        ' Only births on the 1st skip this; every other day moves to the first of the next month.
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatumEcht = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatumEcht)
            getRentenEintrittsDatumEcht = DateSerial(getRentenEintrittsDatumEcht.Year, getRentenEintrittsDatumEcht.Month, 1)
        End If
    End Function
    ''' <summary>
    ''' Firefighter base years: 60 for birth years before 1958, 61 up to 1963 and 62 from 1964.
    ''' </summary>
    Private Function getJahreEAFWB(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1958 Then Return 60
        If gebjahr > 1963 Then Return 62
        Return 61
    End Function
    ''' <summary>
    ''' Same months as getMonateEA from 1953 on, but 1952 is split by birth month: January to May
    ''' give 1 to 5, later months 6. Births before 1952, in 1958 and from 1964 give 0.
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
    ''' Always 65, whatever the birth date.
    ''' </summary>
    Public Function getRentenEintrittsDatumGerundet(ByVal gebDat As Date) As Integer Implements Bundesland.getRentenEintrittsDatumGerundet
        Return 65
    End Function

    ''' <summary>
    ''' gebdat is not used; the age depends only on laufbahn.
    ''' </summary>
    Public Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        Return AGFberlin(laufbahn)
    End Function


    ''' <summary>
    ''' Exact text match on the career path. "einfacher Dienst", "mittlerer Dienst bis A09" and
    ''' "mittl. Dienst mit Amtszul. A09" give 60, the two gehobener variants give 61, "höherer
    ''' Dienst" gives 63. "nicht einzuordnen" and any other text give 0.
    ''' </summary>
    Friend Function AGFberlin(ByVal laufbahn As String) As Integer
        Select Case laufbahn
            Case "nicht einzuordnen"
                Return 0
            Case "einfacher Dienst"
                Return 60
            Case "mittlerer Dienst bis A09"
                Return 60
            Case "gehobener Dienst ab A09"
                Return 61
            Case "höherer Dienst"
                Return 63
            Case "mittl. Dienst mit Amtszul. A09"
                Return 60
            Case "geh. Dienst mit Amtszul. A13"
                Return 61
            Case Else
                Return 0
        End Select

    End Function
    ''' <summary>
    ''' Constant thresholds: 45 service years and age 65, identical for the firefighter variants.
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
