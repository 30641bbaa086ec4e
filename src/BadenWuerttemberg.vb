''' <summary>
''' Derives retirement dates and ages for Baden-Württemberg behind the Bundesland interface. The
''' public getRentenEintrittsDatumEcht turns the allowance text into a firefighter flag and calls
''' the private overload. That overload adds whole years and extra months from either the general or
''' the firefighter tables to the birth date, then rounds to a first of the month. The other public
''' functions return whole ages or fixed thresholds, and nothing is stored between calls.
''' </summary>
Public Class BadenWuerttemberg
    Implements Bundesland
#Region "IhFKBundesland Member"

    Public Function getName() As String Implements Bundesland.getName
        Return "Baden-Württemberg "
    End Function

    ''' <summary>
    ''' A zulage beginning with "Feuer" selects the firefighter tables; any other text uses the
    ''' general ones.
    ''' </summary>
    Public Function getRentenEintrittsDatumEcht(ByVal gebDat As Date, ByVal zulage As String, ByVal rg45DJ As Boolean) As Date _
    Implements Bundesland.getRentenEintrittsDatumEcht
        getRentenEintrittsDatumEcht = getRentenEintrittsDatumEcht(gebDat, zulage.StartsWith("Feuer"), rg45DJ)
    End Function
    ''' <summary>
    ''' Exactly one range matches any year, so the result is always set: up to 1957 gives 65, 1958
    ''' to 1963 gives 66, and from 1964 on 67.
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
    ''' Years 1947 to 1957 give the year minus 1946. Years 1959 to 1963 give twice the year minus
    ''' 1958, so 1961 gives 6. 1958 and every other year reach the final Return 0.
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
    ''' The whole part of renteAb is added as years and its fraction as days at 365 per year. The
    ''' same first-of-month rounding as the date method below follows.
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
    ''' Example, general case, born 15.03.1955: 65 years give 15.03.2020 and 9 more months give
    ''' 15.12.2020. Because the day is not 1, the result becomes 01.01.2021.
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
        ' DateAdd keeps the birth day where the month allows and DateSerial then sets day 1. Any
        ' birth day other than the 1st therefore lands on the first of the following month, while
        ' a birth on the 1st keeps the computed date.
        If gebDat.Day <> 1 Then
            getRentenEintrittsDatumEcht = DateAdd(DateInterval.Month, 1, getRentenEintrittsDatumEcht)
            getRentenEintrittsDatumEcht = DateSerial(getRentenEintrittsDatumEcht.Year, getRentenEintrittsDatumEcht.Month, 1)
        End If
    End Function
    ''' <summary>
    ''' Firefighter whole years: 60 for birth years before 1958, 61 up to 1963 and 62 from 1964.
    ''' </summary>
    Private Function getJahreEAFWB(ByVal gebjahr As Integer) As Integer
        If gebjahr < 1958 Then Return 60
        If gebjahr > 1963 Then Return 62
        Return 61
    End Function
    ''' <summary>
    ''' Unlike getMonateEA this needs the full date. Births before 1952 give 0, and in 1952 January
    ''' to May give the month number while June onward gives 6. A firefighter born 10.04.1952 gets
    ''' 60 years and 4 months, which is shifted to 01.09.2012.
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
    ''' Uses the birth year alone. Its cut-offs, 1953 and 1962, differ from getJahreEA's 1958 and
    ''' 1964.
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
    ''' laufbahn is not read. A gebdat that IsDate rejects gives 0; otherwise birth years up to 1957
    ''' give 60, 1958 to 1966 give 61, and later years 62.
    ''' </summary>
    Public Function getRenteAbFeuerwehr(ByVal laufbahn As String, ByVal gebdat As String) As Integer _
    Implements Bundesland.getRenteAbFeuerwehr
        If Not IsDate(gebdat) Then Return 0
        Dim gJ As Integer = CDate(gebdat).Year
        If gJ <= 1957 Then
            Return 60
        ElseIf gJ <= 1966 Then
            Return 61
        Else
            Return 62
        End If
    End Function


    ''' <summary>
    ''' These four functions return constants: 45 service years and age 65, the same for
    ''' firefighters and everyone else.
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
