Imports MySql.Data.MySqlClient

''' <summary>
''' Raw yarn given to a dyer against a pass: one dyrrawmaterial row (pchno, chno, dyrname,
''' material, address = sub material, quantity, issueqnty 0) per line. DyeingIssueReceive lists a dyer's passes
''' (pchno) and issues against them, adding to issueqnty.
''' </summary>
Public Class issuerawmatfordyng
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbdyer As New ComboBox With {.Location = New Point(110, 12), .Size = New Size(180, 22)}
    Friend WithEvents txtpchno As New TextBox With {.Location = New Point(110, 42), .Size = New Size(180, 22)}
    Friend WithEvents txtchno As New TextBox With {.Location = New Point(400, 42), .Size = New Size(150, 22)}
    Friend WithEvents cmbmaterial As New ComboBox With {.Location = New Point(110, 72), .Size = New Size(180, 22)}
    Friend WithEvents cmbsubmaterial As New ComboBox With {.Location = New Point(400, 72), .Size = New Size(150, 22)}
    Friend WithEvents txtqty As New TextBox With {.Location = New Point(110, 102), .Size = New Size(180, 22)}
    Friend WithEvents Button1 As New Button With {.Text = "&Save", .Location = New Point(310, 100), .Size = New Size(75, 26)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(475, 100), .Size = New Size(75, 26)}
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(12, 140), .Size = New Size(540, 200), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Issue Raw Material For Dyeing"
        Me.ClientSize = New Size(565, 355)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The column order matches the four values that Button1_Click reads back: material, sub
        ' material (the address column), quantity and issued quantity.
        For Each h As String In {"Material", "Sub Material", "Quantity", "Issued"}
            ListView1.Columns.Add(h, 130)
        Next
        Dim caps As New List(Of Control)
        ' Each entry holds a caption, an x and a y. Each label sits 3 pixels below the top of the
        ' input it names, in the column at x 12 or x 310, to the left of the inputs at 110 and
        ' 400.
        For Each c As String() In {New String() {"Dyer", "12", "15"}, New String() {"Pass No", "12", "45"}, New String() {"Challan No", "310", "45"}, New String() {"Material", "12", "75"}, New String() {"Sub Material", "310", "75"}, New String() {"Quantity", "12", "105"}}
            caps.Add(New Label With {.Text = c(0), .Location = New Point(CInt(c(1)), CInt(c(2))), .AutoSize = True})
        Next
        Me.Controls.AddRange(caps.ToArray())
        Me.Controls.AddRange(New Control() {cmbdyer, txtpchno, txtchno, cmbmaterial, cmbsubmaterial, txtqty, Button1, Button2, ListView1})
    End Sub

    Private Sub issuerawmatfordyng_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The dyer query has no @material placeholder, so the empty value that Fill binds is never
        ' used.
        Fill(cmbdyer, "select distinct(cid) from contractor where type = 'Dyer'", "")
        Fill(cmbmaterial, "select distinct(material) from materials", "")
        ' Suggests the next pass number: every pchno is read, the largest numeric value is kept
        ' and one is added. For example, "7", "12" and "9A" give Val values of 7, 12 and 9, so the
        ' box shows 13. An empty table gives 1.
        Dim cmd As New MySqlCommand("select pchno from dyrrawmaterial", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim top As Integer = 0
        While dr.Read
            If Val(dr.GetString(0)) > top Then top = Val(dr.GetString(0))
        End While
        dr.Close()
        txtpchno.Text = top + 1
    End Sub

    Private Sub Fill(box As ComboBox, sql As String, material As String)
        box.Items.Clear()
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@material", material)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            box.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Each new material reloads the sub material list, limited to that material's rows.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmaterial.SelectedIndexChanged
        Fill(cmbsubmaterial, "select distinct(submaterial) from materials where material=@material", cmbmaterial.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Challan and sub material may be blank. Val turns "abc" or "0" into 0, so those are
        ' rejected, while "12kg" gives 12 and passes.
        If cmbdyer.Text = "" Or txtpchno.Text = "" Or cmbmaterial.Text = "" Or Val(txtqty.Text) = 0 Then
            MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
            Exit Sub
        End If
        ' The insert is positional, so the values must follow the table's column order. The sub
        ' material goes into the address column, and issueqnty starts at 0.
        Dim cmd As New MySqlCommand("insert into dyrrawmaterial values(@pchno,@chno,@dyrname,@material,@address,@quantity,0)", con)
        cmd.Parameters.AddWithValue("@pchno", txtpchno.Text)
        cmd.Parameters.AddWithValue("@chno", txtchno.Text)
        cmd.Parameters.AddWithValue("@dyrname", cmbdyer.Text)
        cmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
        cmd.Parameters.AddWithValue("@address", cmbsubmaterial.Text)
        cmd.Parameters.AddWithValue("@quantity", Val(txtqty.Text))
        cmd.ExecuteNonQuery()
        ' After each save, the list is rebuilt from every line saved under this pass and dyer.
        ' Because the pass number is not advanced, later saves add more lines to the same pass.
        ListView1.Items.Clear()
        cmd = New MySqlCommand("select material,address,quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname", con)
        cmd.Parameters.AddWithValue("@pchno", txtpchno.Text)
        cmd.Parameters.AddWithValue("@dyrname", cmbdyer.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            ListView1.Items.Add(New ListViewItem(New String() {dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3)}))
        End While
        dr.Close()
        ' Only the quantity is cleared. Dyer, pass, challan and material stay filled for the next
        ' line.
        txtqty.Text = ""
        MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
