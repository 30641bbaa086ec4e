' Stand-in for the NORRERIO main program: it only shows which inventory it was asked to open.

Module Programm

    Sub Main(args As String())
        Dim bestand As String = String.Join(" ", args)
        Dim frm As New Form With {.Text = "NORRERIO", .Width = 600, .Height = 150}
        frm.Controls.Add(New Label With {.Name = "lblBestand", .Dock = DockStyle.Fill,
                                         .Text = "NORRERIO öffnet den Bestand:" & vbCrLf & bestand})
        Application.Run(frm)
    End Sub

End Module
