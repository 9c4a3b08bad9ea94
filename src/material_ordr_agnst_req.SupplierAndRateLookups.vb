' Material orders against a requirement are filled in on this form, with lists and values read
' from MySQL through the shared connection con. Yarn-supplier IDs, the supplier's address,
' quality, category, the sub materials of a category, and type/rate/GST for a material code are
' each loaded into controls. Picking a requirement row in ListView2 fills category, quantity and
' material, then reads the rate. Picking a category checks that the IPO is authorised before
' LoadSlipData runs. Some loaders close and reopen con first, while load_qlty_size, lod_catgry,
' lodaddrs and lod_OrdQnt use it as it is, and most errors are swallowed silently.
Imports System.Data.DataTable
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class material_ordr_agnst_req
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set back to 0 once the quality list loads without error.
    ''' </summary>
    Dim q As Integer
    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to them; cmblot takes focus after Enter on
    ''' quality, btnadd after Enter on colour.
    ''' </summary>
    Friend WithEvents cmblot As System.Windows.Forms.ComboBox
    Friend WithEvents btnadd As System.Windows.Forms.Button

    ''' <summary>
    ''' With nothing selected the handler exits and leaves the fields as they were. Any failure,
    ''' including in the rate lookup, is ignored and leaves the fields partly filled.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView2.SelectedIndexChanged
        Try
            Dim k As Integer
            Dim x As ListView.SelectedIndexCollection = ListView2.SelectedIndices
            If x.Count = 0 Then Exit Sub
            ' The empty loop only leaves k at the last selected index, so if rows 1 and 4 are
            ' selected, row 4 fills the fields.
            For Each k In x
            Next
            cmbmaterial.Text = ""
            cmbsubmat.Text = ""

            txtqnty.Text = ""
            If cmbcatgry.Text = "" Then
                ' A category the user has already chosen is kept. The row's column 1 is used only
                ' when the box is empty.
                cmbcatgry.Text = ListView2.Items(k).SubItems.Item(1).Text
            End If
            ' Row columns used here are 0 quantity, 1 material (the category) and 2 sub material
            ' (the item), as the material settings hold them. Choosing the item fills its codes
            ' and picks the first; lod_ratGst then reads category, item and code.
            txtqnty.Text = ListView2.Items(k).SubItems.Item(0).Text

            cmbmaterial.Text = ListView2.Items(k).SubItems.Item(2).Text
            Try
                ' Rate lookup errors are caught here as well; lod_ratGst already sets default
                ' values when it fails.
                lod_ratGst()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both radio buttons call this, so toggling either reloads the supplier list and clears the
    ''' chosen ID.
    ''' </summary>
    Function load_nam()
        txtid.Text = ""
        txtid.Items.Clear()
        txtid.AutoCompleteCustomSource.Clear()
        Try
            ' Closing first lets Open succeed even if con was already open. A failure here is
            ' ignored and then shows up at ExecuteReader, which sits outside the Try.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        Dim query As String

        query = "select distinct(cid) from contractor where type='Yarn Supplier' order by cid"
        Dim cmd As New MySqlCommand(query, con)
        Dim dr1 As MySqlDataReader

        dr1 = cmd.ExecuteReader

        Try
            ' Each supplier ID goes both into the drop-down and into the autocomplete source, so
            ' typing and picking offer the same values.
            While dr1.Read
                txtid.Items.Add(dr1.GetString(0))
                txtid.AutoCompleteCustomSource.Add(dr1.GetString(0))
            End While
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
        End Try
    End Function
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        load_nam()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        load_nam()
    End Sub
    ''' <summary>
    ''' The category box is cleared here but not refilled; lod_catgry fills it. The query runs on
    ''' con without reopening it, so con must already be open with no other reader active.
    ''' </summary>
    Function load_qlty_size()
        Dim dr As MySqlDataReader
        cmbquality.Items.Clear()
        cmbquality.Text = ""
        cmbcatgry.Items.Clear()
        cmbcatgry.Text = ""

        Try
            Dim query As String
            query = "select  distinct(quality) from placematorder"
            Dim cmd As New MySqlCommand(query, con)

            dr = cmd.ExecuteReader
            While dr.Read
                Try
                    ' Empty qualities are skipped. A NULL makes GetString throw, and the inner
                    ' Catch drops only that row.
                    If dr.GetString(0) <> "" Then
                        cmbquality.Items.Add(dr.GetString(0))
                        cmbquality.AutoCompleteCustomSource.Add(dr.GetString(0))
                    End If
                Catch ex As Exception

                End Try

            End While
            dr.Close()

            q = 0
        Catch ex As Exception
            Try
                dr.Close()
            Catch ex1 As Exception

            End Try

        End Try
    End Function

    Private Sub cmbquality_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbquality.KeyDown
        ' The form's Enter handlers move focus along a fixed chain: date,
        ' order date, supplier, IPO, and type, rate, colour, add.
        If e.KeyCode = Keys.Enter Then
            cmblot.Focus()
        End If
    End Sub

    Private Sub cmbquality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbquality.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter reads the supplier's address with the ID as typed, before Leave upper-cases it, then
    ''' moves on to the IPO box.
    ''' </summary>
    Private Sub txtid_KeyDown1(sender As Object, e As KeyEventArgs) Handles txtid.KeyDown

        If e.KeyCode = Keys.Enter Then
            lodaddrs()
            cmbodno.Focus()
        End If
    End Sub

    Private Sub txtid_Leave(sender As Object, e As EventArgs) Handles txtid.Leave
        Try
            txtid.Text = txtid.Text.ToUpper
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtid.SelectedIndexChanged
        lodaddrs()


    End Sub
    ''' <summary>
    ''' Street goes to txtaddrs and office phone to txtstst. If several rows match, the last one
    ''' wins. If none match, both boxes keep their old text. A NULL column throws, and the Catch
    ''' only closes the reader.
    ''' </summary>
    Function lodaddrs()
        Dim dr1 As MySqlDataReader = Nothing
        Try
            Dim query As String
            query = "select street,officeph from contractor where cid=@cid"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@cid", txtid.Text)
            dr1 = cmd.ExecuteReader
            ' The sub-material list is emptied whenever a supplier is looked up.
            cmbsubmat.Items.Clear()
            While dr1.Read
                txtaddrs.Text = dr1.GetString(0)
                txtstst.Text = dr1.GetString(1)
            End While
            dr1.Close()

        Catch ex As Exception
            If dr1 IsNot Nothing Then dr1.Close()
        End Try

    End Function

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' While checked, the material, code, type, rate and GST inputs cannot be edited.
        If CheckBox1.Checked = True Then
            cmbmaterial.Enabled = False
            cmbsubmat.Enabled = False
            cmbtype.Enabled = False
            txtrate.Enabled = False
            txtgst.Enabled = False

        Else
            cmbmaterial.Enabled = True
            cmbsubmat.Enabled = True
            cmbtype.Enabled = True
            txtrate.Enabled = True
            txtgst.Enabled = True


        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' ShowDialog blocks until the dialog closes, so Focus is called on a form that is already
        ' closed.
        Dim t As New Creatematerial
        t.ShowDialog()
        t.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()

        ' A fresh instance shows empty fields. This handler does not return until that form
        ' closes, after which it is disposed.
        Dim t2 As New material_ordr_agnst_req
        t2.ShowDialog()
        t2.Focus()
        t2.Dispose()
    End Sub

    Private Sub cmbcatgry_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbcatgry.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoadSlipData()
            cmbmaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sums the ordered quantity for the current category, material and IPO. SUM over no matching
    ''' rows gives NULL, and assigning DBNull to a Decimal throws, so the Catch turns that case into
    ''' 0.
    ''' </summary>
    Function lod_OrdQnt()
        Dim ordQnt As Decimal = 0
        Try
            Dim dr As MySqlDataReader
            Dim query As String = "select sum(qunatity) from placematorder where material=@material and submaterial=@submaterial and osno=@osno"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", cmbcatgry.Text)
            cmd.Parameters.AddWithValue("@submaterial", cmbmaterial.Text)
            cmd.Parameters.AddWithValue("@osno", cmbodno.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                ordQnt = dr.GetValue(0)
            End While
            dr.Close()
        Catch ex As Exception
            ordQnt = 0
        End Try
        Return ordQnt
    End Function

    ''' <summary>
    ''' The fields are read from the materials row that matches category, material and code. Note
    ''' that dyeingrate is written into cmbquality. If no row matches, all four fields keep their
    ''' previous values.
    ''' </summary>
    Function lod_ratGst()
        Try
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try

        Dim dr As MySqlDataReader = Nothing
        Try
            Dim query As String = "select type,purrate,gst,dyeingrate from materials where material=@material and submaterial=@submaterial and code=@code"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", cmbcatgry.Text)
            cmd.Parameters.AddWithValue("@submaterial", cmbmaterial.Text)
            cmd.Parameters.AddWithValue("@code", cmbsubmat.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                cmbtype.Text = dr.GetString(0)
                txtrate.Text = dr.GetValue(1)
                txtgst.Text = dr.GetValue(2)
                cmbquality.Text = dr.GetValue(3)
            End While
            dr.Close()

        Catch ex As Exception
            ' Any error sets all four fields to these defaults, overwriting values already read
            ' from a partial row.
            cmbtype.Text = "Kgs"
            txtrate.Text = 0
            txtgst.Text = 0
            cmbquality.Text = ""
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Refills the material list for the chosen category, then checks authorisation of the IPO in
    ''' cmbodno before the labels and slip data are updated.
    ''' </summary>
    Private Sub cmbcatgry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcatgry.SelectedIndexChanged
        Dim dr As MySqlDataReader

        cmbmaterial.Items.Clear()
        cmbmaterial.AutoCompleteCustomSource.Clear()


        Try
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try

        Try
            Dim query As String
            query = "select distinct (submaterial) from materials where material=@material"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", cmbcatgry.Text)

            dr = cmd.ExecuteReader
            While dr.Read
                cmbmaterial.Items.Add(dr.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            ' If the sub-material query fails, the list stays empty and the authorisation check
            ' still runs.
            dr.Close()
        Catch ex As Exception

        End Try
        Try
            Dim quer As String = "select distinct(auth) from ordersheet where osno=@osno"
            Dim cmd As New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@osno", cmbodno.Text)
            dr = cmd.ExecuteReader

            While dr.Read
                ' One auth value of "0" among the IPO's rows is enough to block it. An IPO with no
                ' rows in ordersheet passes the check.
                If dr.GetString(0) = "0" Then
                    ' The reader is closed before leaving, so con is free for the next command.
                    ' The early Exit skips the labels, the flag and LoadSlipData.
                    dr.Close()

                    ListView2.Items.Clear()


                    MsgBox(" IPO No Not Authorised ")
                    Exit Sub
                End If
            End While
            Call dr.Close()
        Catch ex As Exception
            Try
                dr.Close()
            Catch ex1 As Exception

            End Try

        End Try
        lblosno.Text = "IPO No. " & cmbodno.Text
        Label7.Text = "Materiel Requirment  For OcNo " & cmbodno.Text
        ' The flag is already True while LoadSlipData runs.
        catgry = True
        LoadSlipData()

        cmbmaterial.Focus()

    End Sub

    ''' <summary>
    ''' Uses con as it is and ignores errors. Only the item list is cleared, so the autocomplete
    ''' source keeps entries from earlier calls.
    ''' </summary>
    Function lod_catgry()
        cmbcatgry.Items.Clear()
        Try
            Dim dr As MySqlDataReader = New MySqlCommand("select distinct(material) from materials", con).ExecuteReader
            While dr.Read
                cmbcatgry.Items.Add(dr.GetString(0))
                cmbcatgry.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Enter on type moves to rate, and Enter on rate moves to colour.
    ''' </summary>
    Private Sub cmbtype_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbtype.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If

    End Sub

    Private Sub cmbtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtype.SelectedIndexChanged

    End Sub

    Private Sub txtrate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtrate_TextChanged(sender As Object, e As EventArgs) Handles txtrate.TextChanged

    End Sub

    Private Sub txtremarks_KeyDown1(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub txtremarks_TextChanged_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim t As New Editcreatematerial
        t.ShowDialog()
        t.Focus()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter on the first date moves to the order date, then to the supplier ID.
    ''' </summary>
    Private Sub cmbdate_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbdate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DateTimePicker1.Focus()
        End If
    End Sub

    Private Sub cmbdate_ValueChanged(sender As Object, e As EventArgs) Handles cmbdate.ValueChanged

    End Sub

    Private Sub DateTimePicker1_KeyDown(sender As Object, e As KeyEventArgs) Handles DateTimePicker1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtid.Focus()
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtcolor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.btnadd.Focus()


        End If
    End Sub

    Private Sub txtcolor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub
End Class
