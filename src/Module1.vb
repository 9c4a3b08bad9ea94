Imports MySql.Data.MySqlClient
Module Module1

    ''' <summary>
    ''' Main is empty, so starting from this module does nothing.
    ''' </summary>
    Sub Main()

    End Sub

End Module
