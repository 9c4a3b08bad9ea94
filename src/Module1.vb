Imports MySql.Data.MySqlClient
Module Module1

    ''' <summary>
    ''' Connects to the database on this machine, then runs the main window (the default prntrec
    ''' instance, whose header SetCompanyName fills).
    ''' </summary>
    Sub Main()
        Application.EnableVisualStyles()
        Try
            ConnectToDatabase2()
        Catch ex As MySqlException
            MsgBox("Unable To Connect To The Local Server!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End Try
        Application.Run(prntrec)
    End Sub

End Module
