' A dialog that lets the user pick an existing SQLBestand entry (a named Bestand per Stichtag) or
' create a new one, and hands the choice back through the Friend fields. init must run before the
' form is shown, because it stores the syspar table and connection that every handler uses and
' picks which panel is visible. Picking a Stichtag fills the Bestand list, and picking a Bestand
' fills the info fields with counts and sums. Creating a Bestand copies the passed syspar rows and
' the RGVorlagen rows to the new id, then runs FIXBestand and reloads through init. After the form
' closes, the caller reads cancel, SQLBestandsName and SQLBestandStichtag.
Imports System.ComponentModel

Friend Class frmSQLBestand

    ''' <summary>
    ''' The result fields are empty after cancel and are set by cmdOpen or by a successful cmdNew.
    ''' </summary>
    Friend SQLBestandsName As String = ""
    Friend SQLBestandStichtag As String
    ''' <summary>
    ''' Starts True, so closing by the window frame counts as cancel; only cmdOpen and a completed
    ''' cmdNew set it to False.
    ''' </summary>
    Friend cancel As Boolean = True ' true für Beenden der Anwendunge bleiben
    ''' <summary>
    ''' Reused: init fills it with the Stichtag rows, and choosing a Stichtag replaces it with the
    ''' Bestand rows of that date.
    ''' </summary>
    Dim dtSQLBestand As DataTable
    Dim dtSysPar As DataTable
    Dim norrerio5Conn As clsConn

    ''' <summary>
    ''' p = "neu" shows only the new panel and loads nothing. "lesend" hides cmdScreenNeu and loads
    ''' the Stichtag list. Any other value, such as "" from cmdNew, shows the select panel and loads
    ''' the same list.
    ''' </summary>
    Friend Sub init(p As String, pdtSysPar As DataTable, phpr5Conn As clsConn)

        Dim dr As DataRow = Nothing
        Dim ds As clsMultiDS
        Dim ex As Exception

        dtSysPar = pdtSysPar
        norrerio5Conn = phpr5Conn

        lblServer.Text = norrerio5Conn.source & "/" & norrerio5Conn.db

        If p = "neu" Then ' von Snapshot aufgerufen!
            pnlnew.Location = pnlSelect.Location
            pnlnew.Visible = True
            pnlSelect.Visible = False
        ElseIf p = "lesend" Then ' von DATEN UEBERNEHMEN AUFGERUFEN

            cmdScreenNeu.Visible = False
            ' Grouping by Stichtag and StichtagText gives one item per date, so two Bestände on
            ' the same date appear once; the newest date comes first.
            ds = New clsMultiDS("SELECT stichtagText FROM SQLBestand group by Stichtag,stichtagText ORDER BY Stichtag DESC", "SQLBestand", norrerio5Conn, False, Nothing, False)
            dtSQLBestand = ds.get_DataTable("SQLBestand")
            lstStichtag.Items.Clear()
            lstBestand.Items.Clear()
            For Each dr In dtSQLBestand.Rows
                lstStichtag.Items.Add(dr.Item("StichtagText"))
            Next
            ' With no dates there is nothing to open; cmdScreenNeu enables the button again.
            If lstStichtag.Items.Count = 0 Then cmdOpen.Enabled = False

            Try
                ' After the loop dr holds the last row, which is the only row when the count is 1.
                ' Setting Text selects it and fires lstStichtag_SelectedIndexChanged, which fills
                ' lstBestand.
                If lstStichtag.Items.Count = 1 Then lstStichtag.Text = dr.Item("StichtagText")
            Catch ex
            End Try

        Else
            ' Same load as "lesend", but cmdScreenNeu stays visible and the panels are reset, as
            ' needed after cmdNew.
            pnlnew.Visible = False
            pnlSelect.Visible = True

            ds = New clsMultiDS("SELECT stichtagText FROM SQLBestand group by Stichtag,stichtagText ORDER BY Stichtag DESC", "SQLBestand", norrerio5Conn, False, Nothing, False)
            dtSQLBestand = ds.get_DataTable("SQLBestand")
            lstStichtag.Items.Clear()
            lstBestand.Items.Clear()
            For Each dr In dtSQLBestand.Rows
                lstStichtag.Items.Add(dr.Item("StichtagText"))
            Next
            If lstStichtag.Items.Count = 0 Then cmdOpen.Enabled = False
            Try
                If lstStichtag.Items.Count = 1 Then lstStichtag.Text = dr.Item("StichtagText")
            Catch ex
            End Try

        End If


    End Sub


    Private Sub frmSQLBestandOpen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 510
        Me.Height = 310
    End Sub

    ''' <summary>
    ''' Clears both results so the caller sees no selection.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        SQLBestandsName = ""
        SQLBestandStichtag = ""
        cancel = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Both lists must have a selection; their texts become the results.
    ''' </summary>
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        If lstBestand.Text = "" Then
            MsgBox("Bestand auswählen", MsgBoxStyle.Information, header)
            Exit Sub
        End If
        If lstStichtag.Text = "" Then
            MsgBox("Stichtag auswählen", MsgBoxStyle.Information, header)
            Exit Sub
        End If
        SQLBestandsName = lstBestand.Text
        SQLBestandStichtag = lstStichtag.Text
        cancel = False
        Me.Close()
    End Sub



    Private Sub lstStichtag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstStichtag.SelectedIndexChanged
        Dim dr As DataRow = Nothing
        leereInfoFelder()
        ' Info fields are cleared first so figures from the previous Bestand don't remain.
        ' Apostrophes are doubled so the text stays one SQL literal.
        Dim ds As New clsMultiDS("SELECT Bestand,stichtagText FROM SQLBestand WHERE StichtagText='" & lstStichtag.Text.Replace("'", "''") & "' ORDER BY Stichtag DESC", "SQLBestand", norrerio5Conn, False, Nothing, False)

        dtSQLBestand = ds.get_DataTable("SQLBestand")

        ' The query runs on every change, but lstBestand is only refilled when an item is actually
        ' selected.
        If lstStichtag.SelectedIndex > -1 Then
            lstBestand.Items.Clear()
            For Each dr In dtSQLBestand.Rows
                lstBestand.Items.Add(dr.Item("Bestand"))
            Next
            Try
                ' A single Bestand is preselected, which fires lstBestand_SelectedIndexChanged and
                ' fills the info fields.
                If lstBestand.Items.Count = 1 Then lstBestand.Text = dtSQLBestand.Rows(0).Item("Bestand")
            Catch ex As Exception

            End Try
        End If

    End Sub


    ''' <summary>
    ''' Leaves the new panel without creating anything.
    ''' </summary>
    Private Sub cmdcance_Click(sender As Object, e As EventArgs) Handles cmdcance.Click
        pnlSelect.Visible = True
        pnlnew.Visible = False
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtSichtag_TextChanged(sender As Object, e As EventArgs) Handles txtSichtag.TextChanged

    End Sub


    ''' <summary>
    ''' Checks run in order: valid date, then trimmed name not empty, then name at most 250
    ''' characters.
    ''' </summary>
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        If Not IsDate(txtSichtag.Text) Then
            MsgBox("Stichtag falsch", MsgBoxStyle.Information, header)
            txtSichtag.Focus()
            Exit Sub
        End If
        txtName.Text = txtName.Text.Trim
        If txtName.Text = "" Then
            MsgBox("Bestandname fehlt", MsgBoxStyle.Information, header)
            txtName.Focus()
            Exit Sub
        End If
        If txtName.TextLength > 250 Then
            MsgBox("Bestandname zu lang", MsgBoxStyle.Exclamation, header)
            Exit Sub
        End If

        Dim dr As DataRow
        Dim dt As DataTable
        Dim ds As clsMultiDS
        ' An existing row with the same name and date stops creation; the same query's empty table
        ' then receives the new row.
        ds = New clsMultiDS("SELECT * FROM SQLBestand WHERE Bestand='" & txtName.Text.Replace("'", "''") & "' AND Stichtag='" & txtSichtag.Text & "'", "SQLBestand", norrerio5Conn, False, Nothing, False)
        dt = ds.get_DataTable("SQLBestand")
        If dt.Rows.Count > 0 Then
            MsgBox("Bestand '" & txtSichtag.Text & "/" & txtName.Text & "' bereits vorhanden!", MsgBoxStyle.Information, header)
            Exit Sub
        End If

        dr = dt.NewRow
        dr.Item("Bestand") = txtName.Text
        dr.Item("Stichtag") = txtSichtag.Text
        ' Stichtag and StichtagText get the same entered text; the other queries match on either
        ' column.
        dr.Item("StichtagText") = txtSichtag.Text
        dt.Rows.Add(dr)

        ds.Update("SQLBestand")
        SQLBestandsName = txtName.Text
        SQLBestandStichtag = txtSichtag.Text

        Dim id As Object

        Try
            ' The id of the new row is read back by name and date text; it is stamped on every
            ' copied row below.
            id = norrerio5Conn.CallSQL("SELECT id FROM SQLBestand WHERE bestand='" & SQLBestandsName.Replace("'", "''") & "' AND Stichtagtext='" & SQLBestandStichtag & "'", True, False)
        Catch ex As Exception
            MsgBox("Fehler in Zeile 21261: " & ex.Message, MsgBoxStyle.Information, header)
            Exit Sub
        End Try

        Dim select1 As String
        ' sqlServer.SQLBestand above -1 loads that Bestand's syspar rows, otherwise those with
        ' NULL SQLBestand. The table only gives the target schema; its loaded rows are left
        ' unchanged.
        If sqlServer.SQLBestand > -1 Then
            select1 = "select * from syspar WHERE sqlbestand=" & sqlServer.SQLBestand
        Else
            select1 = "select * from syspar WHERE SQLBestand is NULL"
        End If
        ds = New clsMultiDS(select1, "syspar", norrerio5Conn, False, Nothing, True)
        dt = ds.get_DataTable("syspar")
        Dim drSysPar As DataRow
        ' Each row of the passed dtSysPar becomes a new row with the new id. The empty cases skip
        ' RELEASE and SQLBESTAND, and STICHTAG gets the entered date as wert.
        For Each drSysPar In dtSysPar.Rows
            dr = dt.NewRow
            Select Case drSysPar.Item("CODE").ToString.ToUpper
                Case "RELEASE"
                Case "SQLBESTAND"
                Case "Stichtag".ToUpper
                    dr.ItemArray = drSysPar.ItemArray
                    dr.Item("SQLBestand") = id
                    dr.Item("wert") = txtSichtag.Text
                    dt.Rows.Add(dr)
                Case Else
                    dr.ItemArray = drSysPar.ItemArray
                    dr.Item("SQLBestand") = id
                    dt.Rows.Add(dr)
            End Select
        Next
        ds.Update("syspar")

        If sqlServer.SQLBestand > -1 Then
            select1 = "select * from RGVorlagen WHERE sqlbestand=" & sqlServer.SQLBestand
        Else
            select1 = "select * from RGVorlagen WHERE SQLBestand is NULL"
        End If
        ' The same query is loaded twice: dt is the source and dt1 the target. ds now refers to
        ' the second load, so Update writes the copies added to dt1, one per source template.
        ds = New clsMultiDS(select1, "RGVorlagen", norrerio5Conn, False, Nothing, True)
        dt = ds.get_DataTable("RGVorlagen")
        Dim dt1 As DataTable
        ds = New clsMultiDS(select1, "RGVorlagen", norrerio5Conn, False, Nothing, True)
        dt1 = ds.get_DataTable("RGVorlagen")

        Dim drVorlage As DataRow
        For Each drVorlage In dt.Rows
            dr = dt1.NewRow
            dr.ItemArray = drVorlage.ItemArray
            dr.Item("SQLBestand") = id
            dt1.Rows.Add(dr)
        Next
        ds.Update("RGVorlagen")

        ' The form stays open: FIXBestand runs, then init("") shows the select panel with the new
        ' date in the list.
        cancel = False
        FIXBestand()
        init("", dtSysPar, norrerio5Conn)


    End Sub

    ''' <summary>
    ''' Runs only while some Mandant has no SQLBestand. It creates an 'unbenannt' Bestand dated with
    ''' the syspar Stichtag, assigns every NULL row of the listed tables to it, and makes it
    ''' sqlServer.SQLBestand. Since Mandant is updated too, a second call finds a count of 0 and
    ''' does nothing.
    ''' </summary>
    Private Sub FIXBestand()
        Dim stichtag As String
        Dim id As Object
        Dim ex As Exception

        If norrerio5Conn.CallSQL("SELECT Count(*) FROM Mandant WHERE SQLBestand is NULL", True, False) > 0 Then
            stichtag = Settings.getSysPar("stichtag", "")

            ' vor FIX immer Bestand anlegen FALLS nicht vorhanden
            norrerio5Conn.CallSQL("INSERT INTO SQLBestand (Bestand,stichtag,stichtagText)VALUES('unbenannt','" & stichtag & "','" & stichtag & "')", True, False)

            Try
                ' The insert has to come first, so that this lookup finds the new row's id.
                id = norrerio5Conn.CallSQL("SELECT id FROM SQLBestand WHERE bestand='unbenannt' AND Stichtagtext='" & stichtag & "'", True, False)
            Catch ex
                MsgBox("Fehler in Zeile 21261: " & ex.Message, MsgBoxStyle.Information, header)
                Exit Sub
            End Try

            norrerio5Conn.CallSQL("Update elakte set SQLBestand=" & id & " WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update Prognose set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update RGVorlagen set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update Syspar set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update persJubAllgemein set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update zinsvektor set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update Mandant set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)
            norrerio5Conn.CallSQL("Update bhtarif set SQLBestand=" & id & "  WHERE SQLBestand is Null", True, False)

            sqlServer.SQLBestand = CInt(id)

        End If

    End Sub

    Private Sub txtSichtag_Validating(sender As Object, e As CancelEventArgs) Handles txtSichtag.Validating

        ' Runs NORRERIO.normalize_date when the field is left, before cmdNew's IsDate check sees
        ' the text.
        NORRERIO.normalize_date(sender)


    End Sub

    Private Sub lstBestand_DoubleClick(sender As Object, e As EventArgs) Handles lstBestand.DoubleClick
        ' Double-click behaves exactly like Open, including its checks.
        cmdOpen.PerformClick()

    End Sub
    Private Sub leereInfoFelder()
        txtMandant.Text = ""
        txtPerson.Text = ""
        txtBarwert.Text = ""
        txtTeilwert.Text = ""
        txtID.Text = ""
    End Sub

    ''' <summary>
    ''' Looks up the id for the chosen date and name and shows it. Then it shows the count of
    ''' Mandanten, the count of their persons, and the perserg sums of Barwert and Teilwert for
    ''' those persons.
    ''' </summary>
    Private Sub lstBestand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstBestand.SelectedIndexChanged

        Dim field1 As Object
        Dim sql As New Text.StringBuilder
        Dim sqlstring As String
        Dim sqlobj As Object

        Try
            leereInfoFelder()

            sqlobj = norrerio5Conn.CallSQL("SELECT id FROM SQLBESTAND WHERE StichtagText ='" & lstStichtag.Text.Replace("'", "''") & "' AND Bestand='" & lstBestand.Text.Replace("'", "''") & "'", True, False)
            ' CallSQL can return Nothing or an Exception object; either one stops the update here.
            If sqlobj Is Nothing Then
                Exit Sub
            ElseIf TypeOf (sqlobj) Is Exception Then
                MsgBox(CType(sqlobj, Exception).Message, MsgBoxStyle.Exclamation, header)
                Exit Sub
            End If
            txtID.Text = sqlobj

            field1 = norrerio5Conn.CallSQL("SELECT COUNT(*) FROM Person WHERE mid in(SELECT id FROM Mandant WHERE SQLBestand=" & sqlobj.ToString & ")", True, False)
            If Not field1 Is Nothing Then txtPerson.Text = field1

            field1 = norrerio5Conn.CallSQL("SELECT COUNT(*) FROM Mandant WHERE SQLBestand=" & sqlobj.ToString, True, False)
            If Not field1 Is Nothing Then txtMandant.Text = field1

            sqlstring = "SELECT Sum(ErgBarwertVorsorge) from perserg WHERE persid in (SELECT id FROM Person WHERE mid in (SELECT id FROM Mandant WHERE SQLBestand=" & sqlobj.ToString & "))"
            field1 = norrerio5Conn.CallSQL(sqlstring, True, False)
            ' DBNull means the sum found no perserg rows, so both value fields show 0 and the
            ' Teilwert query is skipped. A Bestand with Mandanten but no results shows 0/0.
            If field1 Is DBNull.Value Then
                txtBarwert.Text = 0
                txtTeilwert.Text = 0
                Exit Sub
            End If
            If Not field1 Is Nothing Then txtBarwert.Text = field1

            sqlstring = "SELECT Sum(ErgTeilwertVorsorge) from perserg WHERE persid in (SELECT id FROM Person WHERE mid in (SELECT id FROM Mandant WHERE SQLBestand=" & sqlobj.ToString & "))"
            field1 = norrerio5Conn.CallSQL(sqlstring, True, False)
            If field1 Is DBNull.Value Then
                txtTeilwert.Text = "0"
                Exit Sub
            End If
            If Not field1 Is Nothing Then txtTeilwert.Text = field1


        Catch ex As Exception
            MsgBox("Fehler in Zeile 237: " & ex.Message, MsgBoxStyle.Information, header)

        End Try
    End Sub

    Private Sub cmdScreenNeu_Click(sender As Object, e As EventArgs) Handles cmdScreenNeu.Click
        pnlnew.Location = pnlSelect.Location
        pnlnew.Visible = True
        pnlSelect.Visible = False
        ' init disabled Open when no dates existed, so it is enabled again here.
        cmdOpen.Enabled = True

    End Sub
End Class
