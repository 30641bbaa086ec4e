''' <summary>
''' Handles Brandenburg behind the Bundesland interface. A retirement date flows from the public
''' getRentenEintrittsDatumEcht, which derives a firefighter flag from the allowance text, into a
''' private overload. There, years and months from the matching pair of tables are added to the
''' birth date, and the result is rounded to a first of the month. The rounded age follows
''' birth-year bands, and the firefighter age follows the career-path text alone. The class holds no
''' state.
''' </summary>
Public Class Brandenburg
    Implements Bundesland
#Region "IhFKBundesland Member"

    Public Function getName() As String Implements Bundesland.getName
        Return "Brandenburg"
    End Function

    ''' <summary>
    ''' Tests zulage for the leading text "Feuer" to choose the firefighter rules.
    ''' </summary>
    Public Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        getRentenEintrittsDatumEcht = getRentenEintrittsDatumEcht(gebDat, zulage.StartsWith("Feuer"), rg45DJ)
    End Function
    ''' <summary>
    ''' Each year hits exactly one branch, so the function always returns a value: 65 before 1958,
    ''' 66 through 1963, 67 afterwards.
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
    ''' General extra months: year minus 1946 for 1947 to 1957, and twice the year minus 1958 for
    ''' 1959 to 1963, so 1962 gives 8. Other years, 1958 included, give 0.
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
    ''' Adds Fix(renteAb) years and the remaining fraction times 365 as days, then applies the same
    ''' first-of-month rounding as the method below.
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
    ''' Example, general case, born 12.12.1958: 66 years and 0 months give 12.12.2024, so the month
    ''' step is skipped. Rounding then crosses the year to 01.01.2025.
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
        ' The added month plus DateSerial day 1 put any birth not on the 1st at the first of the
        ' month following the computed date.
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatumEcht = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatumEcht)
            getRentenEintrittsDatumEcht = DateSerial(getRentenEintrittsDatumEcht.Year, getRentenEintrittsDatumEcht.Month, 1)
        End If
    End Function
    ''' <summary>
    ''' Firefighter base years: 60 before 1958, 61 from 1958 to 1963 and 62 from 1964.
    ''' </summary>
    Private Function getJahreEAFWB(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1958 Then Return 60
        If gebjahr > 1963 Then Return 62
        Return 61
    End Function
    ''' <summary>
    ''' Firefighter months. Before 1952 give 0, 1952 uses the birth month capped at 6, and 1953
    ''' onward follows the general pattern. A firefighter born 15.09.1963 gets 61 years and 10
    ''' months, 15.07.2025, which becomes 01.08.2025.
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
    ''' Whole age by birth year alone: 65 before 1953, 66 from 1953 to 1961, 67 from 1962.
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
    ''' gebdat plays no part. "einfacher Dienst", "mittlerer Dienst bis A09" and "mittl. Dienst mit
    ''' Amtszul. A09" give 62, the two gehobener variants 64 and "höherer Dienst" 65. "nicht
    ''' einzuordnen" and any unlisted text give 0.
    ''' </summary>
    Public Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        Select Case laufbahn
            Case "nicht einzuordnen"
                Return 0
            Case "einfacher Dienst"
                Return 62
            Case "mittlerer Dienst bis A09"
                Return 62
            Case "gehobener Dienst ab A09"
                Return 64
            Case "höherer Dienst"
                Return 65
            Case "mittl. Dienst mit Amtszul. A09"
                Return 62
            Case "geh. Dienst mit Amtszul. A13"
                Return 64
            Case Else
                Return 0
        End Select

    End Function


    ''' <summary>
    ''' Constants: 45 service years and age 65, for firefighters as for others.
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
