' Looks up in-stock finished-stock rows and fills the stocks list and the txtcarpetno combo with
' their bale numbers. Pressing Enter in cmbccno runs the search, while changing its selection only
' calls loadBaleBillNo. RadioButton7 chooses the filter: the quality, design, color and size
' combos, or the order number in cmbccno. The query runs on the shared connection con, which must
' already be open.
Imports MySql.Data.MySqlClient
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Private Sub cmbccno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbccno.KeyDown
        ' Only Enter starts a search; every other key is ignored.
        If e.KeyCode = Keys.Enter Then
            load_data()
        End If
    End Sub

    Private Sub cmbccno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbccno.SelectedIndexChanged
        loadBaleBillNo()
    End Sub
    Public Function load_data()
        Dim ssql As String

        If RadioButton7.Checked = True Then
            ' Filters narrow in the fixed order quality, design, color, size. For example, quality
            ' and design filled with color and size empty gives a query on those two. Any other
            ' mix, such as size set but color empty, falls back to quality alone.
            If cmbszz.Text <> "" And cmbcolr.Text <> "" And cmbdgnn.Text <> "" And cmbqltyy.Text <> "" Then
                ssql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and siz=@siz and instock=1"
            ElseIf cmbqltyy.Text <> "" And cmbdgnn.Text <> "" And cmbcolr.Text <> "" And cmbszz.Text = "" Then
                ssql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and instock=1"
            ElseIf cmbqltyy.Text <> "" And cmbdgnn.Text <> "" And cmbcolr.Text = "" And cmbszz.Text = "" Then
                ssql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design  and instock=1"
            Else
                ssql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and instock=1"
            End If
        Else
            ssql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where osno=@osno and instock=1"
        End If


        txtcarpetno.Items.Clear()
        ' All five parameters are always bound, but each query uses only the ones its text names.
        Dim cmd As New MySqlCommand(ssql, con)
        cmd.Parameters.AddWithValue("@quality", cmbqltyy.Text)
        cmd.Parameters.AddWithValue("@design", cmbdgnn.Text)
        cmd.Parameters.AddWithValue("@color", cmbcolr.Text)
        cmd.Parameters.AddWithValue("@siz", cmbszz.Text)
        cmd.Parameters.AddWithValue("@osno", cmbccno.Text)
        Dim myData As MySqlDataReader
        myData = cmd.ExecuteReader
        Try
            stocks.Items.Clear()
            If myData.HasRows = True Then
                ' i is the index of the item just added, so each row's nine other columns become
                ' subitems on that same item.
                Dim i As Integer = 0
                While myData.Read
                    txtcarpetno.Items.Add(myData.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(myData.GetString(0))
                    stocks.Items.Add(myData.GetString(0))
                    stocks.Items(i).SubItems.Add(myData.GetString(1))
                    stocks.Items(i).SubItems.Add(myData.GetString(2))
                    stocks.Items(i).SubItems.Add(myData.GetString(3))
                    stocks.Items(i).SubItems.Add(myData.GetString(4))
                    stocks.Items(i).SubItems.Add(myData.GetString(5))
                    stocks.Items(i).SubItems.Add(myData.GetString(6))
                    stocks.Items(i).SubItems.Add(myData.GetString(7))
                    stocks.Items(i).SubItems.Add(myData.GetString(8))
                    stocks.Items(i).SubItems.Add(myData.GetString(9))

                    i = i + 1
                End While
                ' The bulk add (Button8) checks its quantity against this count.
                txtstkqnt.Text = i
                myData.Close()
            Else
                MsgBox("Stock is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            ' Clears both lists so a read that fails partway leaves no half-filled results.
            stocks.Items.Clear()
            txtcarpetno.Items.Clear()
        Finally
            myData.Close()
        End Try
        ' Runs even when nothing was found or the read failed.
        Call loadCarpetNoFromList()
    End Function
End Class
