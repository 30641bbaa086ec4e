''' <summary>
''' Holds an assembly-wide Boolean flag and a public procedure that takes two collections.
''' </summary>
Module auswRechengrundlagen

    Friend vglRG As Boolean

    Public Sub setSysParFromRG(colRG As Collection, colSysPar As Collection)

    End Sub

End Module
