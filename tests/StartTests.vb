''' <summary>
''' Checks that startup shows the company marked isdefault 'Y' in the main window. The company table
''' is emptied and refilled with one default and one other company. An Application.Idle handler
''' reads the prntrec labels the first time the form is visible, then closes the form. The handler
''' is removed in Finally, even if Main throws, so it cannot fire in later tests. The connection
''' must still be open afterwards.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheDefaultCompanyInTheMainWindow()
        Sql("delete from mysql.company")
        Sql("insert into mysql.company (name, address, year, isdefault) values ('Other Rugs', 'Elsewhere', '2020-21', 'N'), ('Test Carpets', 'Mill Road', '2026-27', 'Y')")
        Dim shown As String = Nothing
        Dim look As EventHandler = Sub()
                                       If My.Forms.prntrec.Visible AndAlso shown Is Nothing Then
                                           shown = My.Forms.prntrec.lblCompanyName.Text & "|" & My.Forms.prntrec.lblCompanyAddress.Text & "|" & My.Forms.prntrec.lblyear.Text
                                           My.Forms.prntrec.Close()
                                       End If
                                   End Sub
        AddHandler Application.Idle, look
        Try
            Module1.Main()
        Finally
            RemoveHandler Application.Idle, look
        End Try
        Assert.Equal("Test Carpets|Mill Road|2026-27", shown)
        Assert.Equal(ConnectionState.Open, con.State)
    End Sub
End Class
