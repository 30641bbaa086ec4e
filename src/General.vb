''' <summary>
''' Collects helpers used across the program: building a SQL date condition, turning database fields
''' into trimmed strings, rounding, reading key=value strings, naming the Windows version and
''' setting up the per-machine data directory. getProgramData decides where data files live. It
''' creates the data folder and its version subfolder, clears file attributes and seeds the Daten
''' and report folders from the working directory. changeCHMPath builds on it to locate the help
''' file.
''' </summary>
Module General

	''' <summary>
	''' LCID 1031 is German (Germany), so numbers formatted with it use a comma as decimal
	''' separator.
	''' </summary>
	Private GermanyCultureInfo As New System.Globalization.CultureInfo(1031)

    Friend Function sqlDate(ByVal feldName As String, ByVal datum As Date) As String
        ' Compares only the calendar day. The date goes into the SQL text three times as a quoted
        ' string, and the database joins its year, zero-padded month and zero-padded day. The
        ' result is matched against the field formatted as yyyyMMdd, so for 5 March 2021 both
        ' sides become 20210305. The quoted text comes from the implicit Date-to-String conversion
        ' and so follows the current culture.
        sqlDate = "Year('" & datum & "') & right ('00'& month('" & datum & "'),2)  & right('00' & day('" & datum & "'), 2) =  Format(" & feldName & " , 'yyyyMMdd')"
    End Function

	Friend Function fld2str(ByVal wert As Object) As String
		' DBNull and Nothing both map to an empty string; any other value goes through ToString
		' and is trimmed at both ends.
		If IsDBNull(wert) OrElse wert Is Nothing Then
			fld2str = ""
		Else
			fld2str = wert.ToString.Trim
		End If
	End Function

	Private privVersDT As DataTable

	Private privGrDT As DataTable

	Private privRuhDT As DataTable

	Private privPrDT As DataTable

	Private privMetDT As DataTable

	Private privLohnDT As DataTable

	Friend is64Bit As Boolean = False

	Friend Function getProgramData() As String

		' In the development environment the current directory is returned as is, and nothing
		' below is created, unlocked or copied.
		If isEntwUmgebung Then Return My.Computer.FileSystem.CurrentDirectory

		Dim dirStr As String
		Dim norrerioProgramData As IO.FileInfo
		Dim versionStr As String = "6.5"

		dirStr = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
		' Goes two levels up from the all-users application data path into a fixed folder;
		' FullName resolves the relative parts before the folder is created when absent.
		norrerioProgramData = New IO.FileInfo(dirStr & "/../../NORRERIO Pensionsrückstellung")
		If Not My.Computer.FileSystem.DirectoryExists(norrerioProgramData.FullName) Then My.Computer.FileSystem.CreateDirectory(norrerioProgramData.FullName)
		getProgramData = norrerioProgramData.FullName & System.IO.Path.DirectorySeparatorChar & versionStr

		If Not My.Computer.FileSystem.DirectoryExists(getProgramData) Then My.Computer.FileSystem.CreateDirectory(getProgramData)

		' 09.06.2020 ev. schreibgeschützte Dateien beschreibbar machen
		unlockFiles(getProgramData)

		' Source folders are taken relative to the current directory, and the second unlock makes
		' freshly copied files writable.
		copyIfNotExists("Daten", getProgramData)
		copyIfNotExists("ReportsPRINOVIK", getProgramData)
		unlockFiles(getProgramData)

	End Function

	Friend Sub changeCHMPath(ByVal frm As HelpProvider)
		' Sicherstellen, dass das Hilfesystem beim dem richtigen Pfad sucht

		Try

			' getProgramData repeats its directory checks and copies on every call; any error is
			' shown in a message box instead of being thrown.
			frm.HelpNamespace = System.IO.Path.Combine(getProgramData(), "NORRERIO 6.chm")

		Catch ex As Exception
			MsgBox(ex.ToString)
		End Try

	End Sub

	Private Sub unlockFiles(ByVal dir As String)
		' 09.06.2020 ev. schreibgeschützte Dateien beschreibbar machen

		Try
			' Recurses into every subdirectory. The Catch swallows errors, so a file that cannot
			' be changed stops the rest of that one directory, while the caller goes on with
			' sibling directories.
			If My.Computer.FileSystem.DirectoryExists(dir) Then
				For Each f As String In My.Computer.FileSystem.GetFiles(dir)
					System.IO.File.SetAttributes(f, System.IO.FileAttributes.Normal)
				Next
				For Each d As String In My.Computer.FileSystem.GetDirectories(dir)
					unlockFiles(d)
				Next
			End If
		Catch ex As Exception

		End Try
	End Sub

	Private Sub copyIfNotExists(ByVal name As String, ByVal path As String)

		' 09.06.2020 ev. schreibgeschützte Dateien beschreibbar machen
		unlockFiles(name)

		' An existing target folder is never refreshed, and a missing source folder is skipped
		' without notice.
		If Not My.Computer.FileSystem.DirectoryExists(path & "/" & name) Then

			If My.Computer.FileSystem.DirectoryExists(name) Then
				My.Computer.FileSystem.CreateDirectory(path & "/" & name)
				My.Computer.FileSystem.CopyDirectory(name, path & "/" & name, True)
			End If
		End If

	End Sub

	Friend Function GetColumnHeader(ByVal xTable As String, ByVal xCol As String, ByVal iConn As clsConn) As String
		Return ""
	End Function

	Friend Function GetIsDateCol(ByVal xTable As String, ByVal xCol As String) As Boolean

	End Function

	Friend Function GetIsCurrCol(ByVal xTable As String, ByVal xCol As String) As Boolean

	End Function

	Friend Function GetIsCol(ByVal xTable As String, ByVal xCol As String, ByVal xCat As String) As Boolean

	End Function

	Friend Function GetIsComboCol(ByVal xTable As String, ByVal xCol As String) As Boolean

	End Function

	Friend Function GetComboItems(ByVal xTable As String, ByVal xCol As String) As ArrayList

        GetComboItems = New ArrayList
	End Function

	Friend Function GetComboWidth(ByVal xTable As String, ByVal xCol As String) As Integer

	End Function

	Friend Function SetCurrencyFormat(ByVal dgCol As DataGridTextBoxColumn) As DataGridTextBoxColumn
		' The same column object is returned after setting it, so calls can be chained; "f" prints
		' fixed-point with the culture's two default decimals, e.g. 1234.5 as 1234,50.
		dgCol.FormatInfo = GermanyCultureInfo
		dgCol.Format = "f"
		dgCol.Alignment = HorizontalAlignment.Right
		SetCurrencyFormat = dgCol
	End Function

	Friend Function GetDateColWidth() As Integer
		Return 10
	End Function

	Friend Function GetLongIntWidth() As Integer
		Return 10
	End Function

	Friend Function GetRowDivider() As String
		Return "|r|"
	End Function

	Friend Function GetFieldDivider() As String
		Return "|f|"
	End Function

	Friend Function GetColumnReadOnly(ByVal xTable As String, ByVal xCol As String) As Boolean

	End Function


	Friend Function runden(ByVal zahl As Single, ByVal dezimal As Integer) As Single

		Dim zwischenErg As Long
		' The Long assignment rounds half to even, and outside the compatible mode 1E-13 is added
		' first. So runden(2.5, 0) gives 2 in the compatible branch but 3 in the other, where the
		' offset lifts 2.5 just above the half.
		If kompatibelZuNorrerio4Runden = True Then
			zwischenErg = zahl * (10 ^ dezimal)
			runden = zwischenErg / (10 ^ dezimal)
		Else
			zwischenErg = (zahl + (10 ^ -13)) * (10 ^ dezimal)
			runden = zwischenErg / (10 ^ dezimal)
		End If
	End Function

	Friend Function getOS() As String
		Dim version As OperatingSystem = Environment.OSVersion
		getOS = ""
		' Platforms or versions not listed leave the empty string; every major version 6 is
		' labelled Vista whatever its minor number.
		Select Case version.Platform
			Case PlatformID.Win32Windows
				getOS = "Windows 9x"
			Case PlatformID.Win32NT 'nt windows
				Select Case version.Version.Major
					Case 4 ' windows nt 4.0
						getOS = "Windows NT 4.0"
					Case 5
						Select Case version.Version.Minor
							Case 0 'windows 2000
								getOS = "Windows 2000 " & version.ServicePack
							Case 1 ' windows xp
								' XP Home and Professional share version 5.1, so the edition is
								' told apart by the full OS name.
								If My.Computer.Info.OSFullName.Contains("Home") = True Then
									getOS = "Windows XP Home " & version.ServicePack
								Else
									getOS = "Windows XP Professional " & version.ServicePack
								End If

							Case 2 'server 2003
								getOS = "Windows Server 2003 " & version.ServicePack
						End Select
					Case 6
						getOS = "Windows Vista" & " " & version.ServicePack
				End Select
			Case PlatformID.WinCE
				getOS = "Win CE"
		End Select

	End Function

	Friend Function getIniStrKey(ByVal iniStr As String, ByVal key As String, Optional ByVal defaultStr As String = "") As String
		Dim inistrarr() As String
		Dim i As Integer

		' Entries split on semicolons are matched by case-insensitive prefix, so key "db" also
		' matches "dbname=x", and the first match wins. The value is the text between the first
		' and second "=", and an entry without "=" is returned whole. For "Server=a;Db=b" and key
		' "db" the result is "b"; no match gives defaultStr.
		inistrarr = iniStr.Split(";")
		For i = 0 To inistrarr.Length - 1
			If inistrarr(i).StartsWith(key, StringComparison.CurrentCultureIgnoreCase) Then
				If inistrarr(i).IndexOf("=") > -1 Then Return inistrarr(i).Split("=")(1)
				Return inistrarr(i)
			End If
		Next
		Return defaultStr
	End Function

	Friend Property norrerio6ApplicationPath() As String
		Get
			Dim pfad As String

			' When the stored value is empty, the executable's directory is returned and also
			' written back, so later reads find it stored.
			pfad = getRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "norrerio6ApplicPath")
			If pfad = "" Then
				pfad = applicationPath
				setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "norrerio6ApplicPath", applicationPath)
			End If
			Return pfad
		End Get
		Set(ByVal value As String)
			setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "norrerio6ApplicPath", value)
		End Set
	End Property

End Module
