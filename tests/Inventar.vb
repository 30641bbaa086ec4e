''' <summary>
''' Makes test inventories as the README says: sqlite3 with stubs/inventory.sql, then data scripts from tests/data.
''' </summary>
Friend Module Inventar

    Friend ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "zalmetro-tests-" & Process.GetCurrentProcess().Id)

    Private Function Daten(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    ''' <summary>
    ''' A new inventory file in the test folder, from the schema (unless ohneSchema) and the given SQL scripts of
    ''' tests/data or SQL text (anything holding a blank).
    ''' </summary>
    Friend Function Erzeuge(datei As String, ParamArray skripte As String()) As String
        Directory.CreateDirectory(Ordner)
        Dim pfad As String = Path.Combine(Ordner, datei)
        If File.Exists(pfad) Then File.Delete(pfad)
        Dim sql As New Text.StringBuilder(File.ReadAllText(Daten("inventory.sql")))
        For Each s As String In skripte
            sql.AppendLine(If(s.Contains(" "), s, File.ReadAllText(Daten(s))))
        Next
        Sqlite(pfad, sql.ToString)
        Return pfad
    End Function

    ''' <summary>Runs SQL on a database file with the sqlite3 command and gives what it prints.</summary>
    Friend Function Sqlite(pfad As String, sql As String) As String
        Dim psi As New ProcessStartInfo("sqlite3", """" & pfad & """") With {
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True, .UseShellExecute = False}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(sql)
            p.StandardInput.Close()
            Dim aus As String = p.StandardOutput.ReadToEnd()
            Dim fehler As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("sqlite3: " & fehler)
            Return aus.Trim
        End Using
    End Function

    ''' <summary>The two test inventories, 2023 and 2024.</summary>
    Friend Function Bestaende() As String()
        Return {Erzeuge("bestand2023.mdb", "bestand2023.sql"), Erzeuge("bestand2024.accdb", "bestand2024.sql")}
    End Function

    ''' <summary>
    ''' A SQL Server as the engine stand-in keeps one: a folder (the server name) holding the database Bestaende.mdf, made
    ''' from the schema with the 2023 inventory as SQLBestand "Abschluss 2023" and the 2024 one as "Abschluss 2024" (and an
    ''' empty "Planung 2024"), see data/sqlserver2023.sql and sqlserver2024.sql. Gives the folder.
    ''' </summary>
    Friend Function SqlServer() As String
        Dim server As String = Path.Combine(Ordner, "sqlserver")
        Directory.CreateDirectory(server)
        Erzeuge(Path.Combine("sqlserver", "Bestaende.mdf"), "bestand2023.sql", "sqlserver2023.sql", "bestand2024.sql", "sqlserver2024.sql")
        Return server
    End Function

End Module
