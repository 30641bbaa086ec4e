''' <summary>
''' The database providers of inventory files.
''' </summary>
Friend Class providerFactory

    ''' <summary>
    ''' JET: the Jet 4.0 OLE DB provider (.mdb). OLEDB: the ACE 12.0 OLE DB provider (.accdb).
    ''' </summary>
    Friend Enum AdoNetProvider
        JET
        OLEDB
    End Enum

End Class
