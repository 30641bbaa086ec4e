''' <summary>
''' Jobs 4, 9 and 11: the options are saved to the settings and come back at the next start, after Programm > Beenden
''' (which also saves the window's size and place); "Alle/Keine" checks or clears all analyses; the extended options
''' dialog orders and selects the parameters.
''' </summary>
Public Class OptionenTests

    Private Shared Function Liste(frm As Form, name As String) As CheckedListBox
        Return CType(Ui.Find(frm, name), CheckedListBox)
    End Function

    ''' <summary>Die Indizes der angehakten Einträge, z. B. "0,1,3".</summary>
    Private Shared Function Angehakt(clb As CheckedListBox) As String
        ' CheckedIndices come in ascending order, so the string is stable for comparison; with
        ' nothing checked it is "".
        Return String.Join(",", clb.CheckedIndices.Cast(Of Integer))
    End Function

    ''' <summary>Setzt einen Eintrag der Liste, wie ein Mausklick (das Loslassen der Maus sichert die Liste).</summary>
    Private Shared Sub Klicken(clb As CheckedListBox, index As Integer, wert As Boolean)
        ' The mouse-up is raised after the check change, so whatever the list does on release
        ' already sees the new state of the entry.
        clb.SetItemChecked(index, wert)
        Ui.Raise(clb, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    <Fact>
    Public Sub OptionenKommenBeimNaechstenStartWieder()
        Dim frm As ZalmeTro.frmBestand = Ui.Main()
        Try
            Ui.Run(Sub()
                       Dim alleKeine As CheckBox = CType(Ui.Find(frm, "chkAlleKeine"), CheckBox)
                       Dim analysen As CheckedListBox = Liste(frm, "clbOptionen")
                       ' Setting Checked raises no Click, so OnClick is raised by hand. The first
                       ' click leaves the list empty and the second checks all 17 analyses,
                       ' indices 0 to 16.
                       alleKeine.Checked = True
                       Ui.Raise(alleKeine, "OnClick", EventArgs.Empty)
                       Assert.Equal("", Angehakt(analysen))
                       Ui.Raise(alleKeine, "OnClick", EventArgs.Empty)
                       Assert.Equal(String.Join(",", Enumerable.Range(0, 17)), Angehakt(analysen))

                       ' Worked result: Personengruppe entry 2 and analyses 0 and 11 cleared give
                       ' "0,1,3,4,5,6" and "1,…,10,12,…,16" after the restart.
                       Klicken(Liste(frm, "clbPersonengruppe"), 2, False)
                       frm.txtVerlaufRueckstellung.Text = "3"
                       frm.txtSchwelle.Text = "250"
                       frm.txtZukuenftigeRentner.Text = "7"
                       frm.chkAnonymisieren.Checked = True
                       Klicken(analysen, 0, False)
                       Klicken(analysen, 11, False)
                       ' The window's place and size are set here so the close below saves them,
                       ' and the new window must come back with exactly this rectangle.
                       frm.Bounds = New Drawing.Rectangle(30, 40, 1100, 990)

                       Dim programm As ToolStripMenuItem = CType(frm.MenuStrip1.Items("mnuProgramm"), ToolStripMenuItem)
                       ' Closing through the menu disposes the form. That makes Ui.Main build a
                       ' fresh default instance below instead of reusing this one.
                       programm.DropDownItems("mnuProgrammClose").PerformClick()
                       Assert.True(frm.IsDisposed)
                   End Sub)

            ' Reload drops the in-memory values and reads back what the close wrote, so the
            ' assertions prove the values were persisted.
            ZalmeTro.My.Settings.Reload()
            frm = Ui.Main()
            Ui.Run(Sub()
                       Assert.Equal("0,1,3,4,5,6", Angehakt(Liste(frm, "clbPersonengruppe")))
                       Assert.Equal("1,2,3,4,5,6,7,8,9,10,12,13,14,15,16", Angehakt(Liste(frm, "clbOptionen")))
                       Assert.Equal("3", frm.txtVerlaufRueckstellung.Text)
                       Assert.Equal("250", frm.txtSchwelle.Text)
                       Assert.Equal("7", frm.txtZukuenftigeRentner.Text)
                       Assert.True(frm.txtZukuenftigeRentner.Enabled)
                       Assert.True(frm.chkAnonymisieren.Checked)
                       Assert.Equal(New Drawing.Rectangle(30, 40, 1100, 990), frm.Bounds)
                   End Sub)
        Finally
            ' The test closed the window with its own values saved, so the settings go back to a
            ' first start for the tests that follow.
            Ui.ErsterStart()
        End Try
    End Sub

    <Fact>
    Public Sub ErweiterteOptionenOrdnenUndWaehlen()
        ' The current values are kept so the Finally block can put back the two settings this test
        ' overwrites.
        Dim params As String = ZalmeTro.My.Settings.ExtendedParams
        Dim delDB As Boolean = ZalmeTro.My.Settings.ExtendedDelDB
        Try
            Ui.Run(Sub()
                       ' A pipe-separated list with a trailing pipe. The dialog lists these three
                       ' as selected, in this order, followed by the remaining parameters
                       ' unselected.
                       ZalmeTro.My.Settings.ExtendedParams = "zins|heubeck|besoldung|"
                       ZalmeTro.My.Settings.ExtendedDelDB = False
                       Dim dlg As New ZalmeTro.frmExtendedOptions
                       dlg.Show()
                       Dim grid As DataGridView = CType(Ui.Find(dlg, "dgvSorting"), DataGridView)
                       ' Each row is shown as its name plus "+" when cell 1 is true or "-"
                       ' otherwise; an empty cell reads as "-".
                       Dim reihen As Func(Of String) = Function() String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & If(CBool(r.Cells(1).Value), "+", "-")))
                       Assert.Equal("zins+|heubeck+|besoldung+|gehaltstrend-|rententrend-", reihen())
                       ' rententrend wählen und zwei nach oben, zins abwählen, die erste Zeile bleibt oben
                       grid.ClearSelection()
                       ' Worked order: rententrend moves from index 4 to 2, giving zins, heubeck,
                       ' rententrend, besoldung, gehaltstrend. Unchecking zins and pressing Up on
                       ' row 0 changes no order.
                       grid.Rows(4).Selected = True
                       grid.Rows(4).Cells(1).Value = True
                       CType(Ui.Find(dlg, "cmdUp"), Button).PerformClick()
                       CType(Ui.Find(dlg, "cmdUp"), Button).PerformClick()
                       grid.Rows(0).Cells(1).Value = False
                       grid.ClearSelection()
                       grid.Rows(0).Selected = True
                       CType(Ui.Find(dlg, "cmdUp"), Button).PerformClick()
                       CType(Ui.Find(dlg, "chkDeleteDatabases"), CheckBox).Checked = True
                       ' The save button is a ToolStrip item, not a Control, so Ui.Find cannot
                       ' reach it and it is looked up in the ToolStrip's Items.
                       CType(dlg.Controls.OfType(Of ToolStrip).First.Items("cmdSave"), ToolStripButton).PerformClick()
                       dlg.Close()
                       ' Only checked rows are saved, in grid order, each followed by a pipe, so
                       ' zins drops out.
                       Assert.Equal("heubeck|rententrend|besoldung|", ZalmeTro.My.Settings.ExtendedParams)
                       Assert.True(ZalmeTro.My.Settings.ExtendedDelDB)

                       dlg = New ZalmeTro.frmExtendedOptions
                       dlg.Show()
                       grid = CType(Ui.Find(dlg, "dgvSorting"), DataGridView)
                       ' Reopening puts the saved parameters first as selected and the others
                       ' after them unselected, so zins now stands fourth.
                       Assert.Equal("heubeck+|rententrend+|besoldung+|zins-|gehaltstrend-", reihen())
                       Assert.True(CType(Ui.Find(dlg, "chkDeleteDatabases"), CheckBox).Checked)
                       dlg.Close()
                   End Sub)
        Finally
            ZalmeTro.My.Settings.ExtendedParams = params
            ZalmeTro.My.Settings.ExtendedDelDB = delDB
        End Try
    End Sub

End Class
