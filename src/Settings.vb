' Reads and writes application settings in two places: registry keys of the current user and of
' the default user, and the Syspar table on norrerio5Conn, where each row pairs a Code with a
' Wert. The registry properties all go through getRegValue and setRegValue, which accept just two
' fixed subkey paths. getSysPar and both setSysPar overloads load Syspar rows through clsMultiDS.
' The setters close the connection at the end only when it was closed on entry, so a connection
' the caller opened stays open. The registry helpers and the Syspar methods report failures by
' message box or fall back to defaults.
Imports Microsoft.Win32

Module Settings

    ''' <summary>
    ''' The Syspar Code under which the active template name is stored. getAktVorlage reads it.
    ''' </summary>
    Friend Const codeAktVorlage60 As String = "aktVorlage60"

    Friend Property norrerio5ApplicationPath() As String
        Get
            ' Prefers the norrerio6ApplicPath value and falls back to norrerio5ApplicPath only when the
            ' first one is missing or empty. Without the key the path is "".
            Dim subKey As String = "Software\Qualelio Information GmbH\Pensionsrückstellung V.5\Application"
            ' The key is opened read-only and disposed by Using. A missing value makes CStr yield
            ' Nothing, and VB string comparison treats Nothing as equal to "", so a missing
            ' norrerio6ApplicPath also falls through to the second value.
            Using hkKey As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(subKey)
                If hkKey Is Nothing Then Return ""
                Dim s As String = CStr(hkKey.GetValue("norrerio6ApplicPath"))
                If s <> "" Then
                    Return s

                Else
                    Return CStr(hkKey.GetValue("norrerio5ApplicPath"))
                End If
            End Using

        End Get
        Set(value As String)

        End Set
    End Property

    Friend Function getAktVorlage() As String
        ' Returns "HGB Teilwertverfahren" when Syspar has no row for this Code or the read fails.
        Return getSysPar(codeAktVorlage60, "HGB Teilwertverfahren")
    End Function

    Friend Property licenceString() As String
        Get
            Dim lstr As String = getRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Licence")
            ' getRegValue returns Nothing only when the key opens but holds no Licence value. A
            ' missing key or a read error gives "", which does not trigger this fallback to the
            ' .DEFAULT key.
            If lstr Is Nothing Then
                lstr = getRegValue(".DEFAULT\Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Licence")
            End If
            Return lstr

        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Licence", value)

        End Set
    End Property
    ''' <summary>
    ''' Only the two NORRERIO5BA subkeys are served; any other subKey yields "". Read errors show a
    ''' message box and return "".
    ''' </summary>
    Friend Function getRegValue(subKey As String, key As String) As String

        Dim val As String = ""
        Try

            Dim hkKey As RegistryKey
            If subKey = "Software\Qualelio Information GmbH\NORRERIO5BA\Application" Then
                ' The .DEFAULT path is relative to HKEY_USERS, so it is opened from Registry.Users
                ' rather than from CurrentUser.
                hkKey = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)

            ElseIf subKey = ".DEFAULT\Software\Qualelio Information GmbH\NORRERIO5BA\Application" Then
                hkKey = My.Computer.Registry.Users.OpenSubKey(subKey, True)

            Else
                val = ""
                Return val

            End If

            If hkKey Is Nothing Then
                val = ""
                Return val
            End If

            ' CStr of a missing value gives Nothing rather than "", and licenceString tests for
            ' exactly that.
            val = CStr(hkKey.GetValue(key))
            hkKey.Close()

        Catch ex As Exception
            MsgBox("Der Eintrag " & key & " kann nicht aus der Windows Registry gelesen werden", MsgBoxStyle.OkOnly, Baustein.header)

        End Try

        Return val

    End Function

    ''' <summary>
    ''' Writes only to the two NORRERIO5BA subkeys; any other subKey is ignored without a message.
    ''' </summary>
    Friend Sub setRegValue(subKey As String, key As String, value As String)
        Try

            Dim hkKey As RegistryKey
            If subKey = "Software\Qualelio Information GmbH\NORRERIO5BA\Application" Then
                hkKey = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
                ' A missing key is created first and then reopened, because SetValue needs a
                ' writable handle.
                If hkKey Is Nothing Then
                    My.Computer.Registry.CurrentUser.CreateSubKey(subKey)
                    hkKey = My.Computer.Registry.CurrentUser.OpenSubKey(subKey, True)
                End If

            ElseIf subKey = ".DEFAULT\Software\Qualelio Information GmbH\NORRERIO5BA\Application" Then
                hkKey = My.Computer.Registry.Users.OpenSubKey(subKey, True)
                If hkKey Is Nothing Then
                    My.Computer.Registry.Users.CreateSubKey(subKey)
                    hkKey = My.Computer.Registry.Users.OpenSubKey(subKey, True)
                End If

            Else
                Exit Sub

            End If

            Dim obj As Object
            obj = hkKey.GetValue(key)
            ' A String value is stored as a registry string and replaces any existing value of
            ' that name.
            hkKey.SetValue(key, value)

            hkKey.Close()
            Return

        Catch ex As Exception
            MsgBox("Der Eintrag " & key & " kann nicht in die Windows Registry geschrieben werden", MsgBoxStyle.OkOnly, Baustein.header)
        End Try

    End Sub

    Friend Property registrierterBenutzerName() As String
        Get
            Return getRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Benutzer")

        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Benutzer", value)

        End Set
    End Property

    Friend Property firma() As String
        Get
            Dim fi As String = getRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Firma")

            If fi Is Nothing OrElse fi = "" Then
                fi = getRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Firma")

            End If
            Return fi

        End Get
        Set(value As String)
            setRegValue("Software\Qualelio Information GmbH\NORRERIO5BA\Application", "Firma", value)

        End Set
    End Property


    Friend Function getSysPar(name As String, Optional defaultWert As String = "") As String

        Dim dr As DataRow
        Dim dt As DataTable
        Dim retStr As String

        Dim alreadyOpen As Boolean = Not norrerio5Conn.isClosed
        Try
            ' Konfiguration
            Dim sql As String = "Select * from Syspar where Code='" & Replace(name, "'", "''") & "'"
            ' Single quotes in the name are doubled, so a Code such as O'Neil stays one SQL
            ' literal.
            Dim mDS As New clsMultiDS(sql, "Syspar", norrerio5Conn, False, Nothing, alreadyOpen)
            dt = mDS.DataTable("Syspar")

            If dt.Rows.Count = 0 Then
                Return defaultWert
            End If
            dr = dt.Rows(0)
            ' Only the first matching row is read. If Wert is DBNull, CStr throws and the catch
            ' returns defaultWert, the same as for a missing row.
            retStr = CStr(dr("Wert"))

        Catch ex As Exception
            Return defaultWert

        End Try

        Return retStr

    End Function

    Friend Sub setSysPar(names As Collection, params As Collection)

        Dim dr As DataRow
        Dim dt As DataTable
        Dim dV As DataView

        ' Recorded before loading, so that the connection is closed at the end only if this call
        ' opened it.
        Dim alreadyOpen As Boolean = Not norrerio5Conn.isClosed
        Try
            ' Konfiguration
            Dim mDS As New clsMultiDS("Select * from Syspar", "Syspar", norrerio5Conn, False, Nothing, True)
            dt = mDS.DataTable("Syspar")

            dV = dt.DefaultView
            ' names is a VB Collection indexed from 1. Each name must also be a key in params, or
            ' Item throws and the whole save is abandoned with a message before Update.
            For i As Integer = 1 To names.Count
                Dim name As String = CStr(names.Item(i))
                Dim value As String = CStr(params.Item(name))
                ' Values are cut to 50 characters before trimming. For example, a 60-character
                ' value keeps characters 1 to 50 and then loses trailing blanks, so the stored
                ' text can be shorter than 50.
                If value.Length > 50 Then value = value.Substring(0, 50)

                ' The same DataView is refiltered for each name. A new row is added when no Code
                ' matches; otherwise the first match is changed.
                dV.RowFilter = "Code='" & name & "'"
                If dV.Count = 0 Then
                    dr = dt.NewRow
                    dr.Item("Wert") = value.Trim
                    dr.Item("Code") = name.Trim
                    dt.Rows.Add(dr)

                Else
                    dr = dV(0).Row
                    dr.Item("Wert") = value.Trim

                End If
            Next

            ' A failure during the load or the update is shown in a message.
            mDS.Update("Syspar")

        Catch ex As Exception
            MsgBox("Die Systemparameter können nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Exclamation, Baustein.header)
        End Try

        If alreadyOpen Then Exit Sub
        If Not norrerio5Conn.isClosed Then norrerio5Conn.CloseConn()

    End Sub

    Friend Sub setSysPar(name As String, param As String)

        Dim dr As DataRow
        Dim dt As DataTable

        Dim alreadyOpen As Boolean = Not norrerio5Conn.isClosed
        Try
            ' Konfiguration
            Dim mDS As New clsMultiDS("Select * from Syspar where Code='" & Replace(name, "'", "''") & "'", "Syspar", norrerio5Conn, False, Nothing, True)
            ' The same 50-character cut as in the collection overload, applied before Trim.
            If param.Length > 50 Then param = param.Substring(0, 50)

            dt = mDS.DataTable("Syspar")
            ' Changes the first row with this Code or inserts a new one, then writes it back with
            ' a single Update.
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                dr.Item("Wert") = param.Trim

            Else
                dr = dt.NewRow
                dr.Item("Wert") = param.Trim
                dr.Item("Code") = name.Trim
                dt.Rows.Add(dr)

            End If
            mDS.Update("Syspar")

        Catch ex As Exception
            MsgBox("Der Systemparameter " & name & " kann nicht gespeichert werden: " & ex.Message, MsgBoxStyle.Exclamation, Baustein.header)
        End Try
        ' A connection the caller had opened is left open. Otherwise it is closed here, also after
        ' a failed save.
        If alreadyOpen Then Exit Sub
        If Not norrerio5Conn.isClosed Then norrerio5Conn.CloseConn()

    End Sub

End Module
