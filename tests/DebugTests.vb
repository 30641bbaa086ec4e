Imports Microsoft.Win32

''' <summary>
''' Job 10: with ZalmeTro.pdb in the start folder Ctrl+D shows and hides the two debug buttons; each starts NORRERIO
''' (the stand-in stubs/Norrerio, its folder registered as the README says) with the other inventory. Without its
''' registry key the folder reads empty; a NORRERIO5.exe there gives its file version.
''' </summary>
Public Class DebugTests

    Private Const schluessel As String = "Software\Qualelio Information GmbH\Pensionsrückstellung V.5\Application"

    ''' <summary>Der Ordner des gebauten Stand-ins norrerio6.exe (gebaut wie im README, falls er fehlt).</summary>
    Private Shared Function NorrerioOrdner() As String
        Dim projekt As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Norrerio"))
        Dim ordner As String = Path.Combine(projekt, "bin", "Debug", "net48")
        If Not File.Exists(Path.Combine(ordner, "norrerio6.exe")) Then
            Using p As Process = Process.Start(New ProcessStartInfo("dotnet", "build """ & Path.Combine(projekt, "Norrerio.vbproj") & """") With {.UseShellExecute = False})
                p.WaitForExit()
            End Using
        End If
        Return ordner
    End Function

    ''' <summary>Die Kennungen der laufenden Prozesse, deren Befehlszeile den Text enthält.</summary>
    Private Shared Function Prozesse(text As String) As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each d As String In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Not Integer.TryParse(Path.GetFileName(d), id) Then Continue For
            Try
                If File.ReadAllText(Path.Combine(d, "cmdline")).Replace(ChrW(0), " ").Contains(text) Then ids.Add(id)
            Catch ex As IOException
            End Try
        Next
        Return ids
    End Function

    <Fact>
    Public Sub StrgDZeigtKnoepfeDieNorrerioStarten()
        Dim db As String() = Inventar.Bestaende()
        Dim ordner As String = NorrerioOrdner()
        Dim vorher As Dictionary(Of String, Object)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
            vorher = key.GetValueNames.ToDictionary(Function(n) n, Function(n) key.GetValue(n))
        End Using
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Dim strgD As Action = Sub() Ui.Raise(frm, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.D))
        Try
            ' Ohne den Schlüssel, wie auf einem neuen Rechner, ist der NORRERIO-Ordner leer.
            Registry.CurrentUser.DeleteSubKeyTree(schluessel)
            Assert.Equal("", ZalmeTro.Settings.norrerio5ApplicationPath)
            ' Ein NORRERIO5.exe im Ordner gibt seine Dateiversion an.
            Dim n5 As String = Directory.CreateDirectory(Path.Combine(Inventar.Ordner, "n5")).FullName
            File.Copy(Path.Combine(ordner, "norrerio6.exe"), Path.Combine(n5, "NORRERIO5.exe"), True)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
                key.SetValue("norrerio6ApplicPath", n5)
            End Using
            Assert.Equal(FileVersionInfo.GetVersionInfo(Path.Combine(n5, "NORRERIO5.exe")).FileVersion, ZalmeTro.Baustein.getNORRERIOVersion())
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
                key.SetValue("norrerio6ApplicPath", ordner)
            End Using
            Ui.Run(Sub()
                       Assert.True(File.Exists("ZalmeTro.pdb"))
                       Ui.Find(frm, "txtDB1").Text = db(0)
                       Ui.Find(frm, "txtDB2").Text = db(1)
                       strgD()
                       Assert.True(Ui.Find(frm, "Button1").Visible)
                       Assert.True(Ui.Find(frm, "Button2").Visible)
                   End Sub)
            ' Jeder Knopf öffnet den anderen Bestand.
            For Each knopf In {("Button1", db(1)), ("Button2", db(0))}
                Ui.Click(knopf.Item1)
                Dim ids As List(Of Integer) = Nothing
                For i As Integer = 1 To 50
                    ids = Prozesse("norrerio6.exe " & knopf.Item2)
                    If ids.Count > 0 Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Single(ids)
                Process.GetProcessById(ids(0)).Kill()
            Next
            Ui.Run(Sub()
                       strgD()
                       Assert.False(Ui.Find(frm, "Button1").Visible)
                       Assert.False(Ui.Find(frm, "Button2").Visible)
                   End Sub)
        Finally
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(schluessel)
                key.DeleteValue("norrerio6ApplicPath", False)
                For Each w As KeyValuePair(Of String, Object) In vorher
                    key.SetValue(w.Key, w.Value)
                Next
            End Using
        End Try
    End Sub

End Class
