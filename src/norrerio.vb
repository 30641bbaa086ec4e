''' <summary>
''' Normalizes typed dates to dd.MM.yyyy and reads the name of the active template from the Syspar
''' table.
''' </summary>
Friend Module NORRERIO

    Friend globFrmBestand As frmBestand
	Private Const codeAktVorlage As String = "aktVorlage"

    Friend Function checkDatabases(ByVal norrerio5Conn As clsConn, ByVal hprhnConn As clsConn, ByVal repairVN As Integer) As Boolean

    End Function

    Friend Sub normalize_date(ByVal textBox)

		Dim datum As String
		' The string overload handles and reports its own errors, so this handler only fires when
		' the late-bound Text access fails.
		On Error GoTo Fehler
		datum = textBox.Text.Trim
		textBox.Text = normalize_date(datum)
		Exit Sub
Fehler:
		MsgBox("Ungültige Datumseingabe: " & datum, MsgBoxStyle.Exclamation, header)

	End Sub

	Friend Function normalize_date(ByVal value As String) As String
		Dim datum() As String
		On Error GoTo Fehler
		If value.Trim.Length = 0 Then Return ""
		If IsDate(value) Then Return Format(CDate(value), "dd.MM.yyyy")
		' 28.01.2018
		If value.IndexOf(".") = -1 AndAlso value.Length > 4 Then value = value.Substring(0, 2) & "." & value.Substring(2, 2) & "." & value.Substring(4)
		datum = value.Split(".")
		If IsDate(value) AndAlso datum.Length > 1 Then
			' Day and month are zero-padded from the text, and the year comes from CDate, so a
			' two-digit year is expanded the way CDate reads it.
			Return Format(CInt(datum(0)), "00") & "." & Format(CInt(datum(1)), "00") & "." & Format(Year(CDate(value)), "0000")
		End If

' Reached by falling through as well as by errors: input that fits no case is reported and
' returned, with any dots inserted above.
Fehler:

        MsgBox("Ungültige Datumseingabe: '" & value & "'", MsgBoxStyle.Information, header)
        Return value

	End Function

	Friend Function getAktVorlage(ByVal cn As clsConn) As String
		Dim dr As DataRow = Nothing
		Dim aktVorlage As DataView = Nothing
		Dim defVorlage = "RGVorlage"
		Dim mdsSP As clsMultiDS
		Dim dtSyspar As DataTable

		Try
			' Both codes are fetched in one query; the row filter then prefers the active template
			' and falls back to the default entry.
			mdsSP = New clsMultiDS("Select * from Syspar where Code='" & codeAktVorlage & "' or Code='" & defVorlage & "'", "Syspar",
								   cn)
			Try
				dtSyspar = mdsSP.get_DataTable("Syspar")
				aktVorlage = dtSyspar.DefaultView
				aktVorlage.RowFilter = "Code='" & codeAktVorlage & "'"
				If aktVorlage.Count = 0 Then
					aktVorlage.RowFilter = "Code='" & defVorlage & "'"
					If aktVorlage.Count = 0 Then Return ("EStG Teilwertverfahren")
				End If
				dr = aktVorlage(0).Row
			Catch ex As Exception

			Finally
				' Also runs on the early Return and clears the filter on the table's shared
				' DefaultView. If the table was never read, the view is Nothing and the outer
				' Catch absorbs that error.
				aktVorlage.RowFilter = ""
			End Try

		Catch
		End Try

		' A Syspar table that could not be read leaves dr Nothing: the fixed name stands for it too.
		If dr Is Nothing Then Return ("EStG Teilwertverfahren")
		' Appending "" turns a DBNull Wert into an empty string before conversion.
		getAktVorlage = Norrerio5Kompatibel.RGVorlage2Show(dr.Item("Wert") & "")

	End Function
End Module
