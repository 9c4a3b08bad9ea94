' Edits and prints the costing rows of the ccosting table, one design at a time. When the form
' loads, the distinct designs fill the pick lists. Entering or choosing a design copies the first
' matching row into the boxes, and several rate boxes recompute their amount boxes, which in turn
' refresh the total. Update writes the boxes back to the row matched by design, quality, colour
' and PO number. The print panel reads the row again into an Excel template and saves a
' timestamped copy, with every query running on the shared connection con.
Imports MySql.Data.MySqlClient

Partial Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

    Sub update_data()
        Dim cmd As New MySqlCommand
        Try
            ' @qulty, @color and @pono appear in both SET and WHERE and are bound once each, so
            ' the update can never change the four key columns. A row is only found when those
            ' keys match exactly what the boxes hold.
            Dim quer As String = "update ccosting set dat=@dat,qulty =@qulty, color =@color, pono =@pono,maprate=@maprate,wool =@wool,woolqnty=@woolqnty,woolrate=@woolrate,tar =@tar,tarqnty =@tarqnty,tarrate=@tarrate,soot =@soot,sootqnty=@sootqnty,sootrate=@sootrate,tharry =@tharry,tharryqnty=@tharryqnty,tharryrate=@tharryrate,silk =@silk,silkqnty=@silkqnty,silkrate=@silkrate, othermat =@othermat,othermatqnty=@othermatqnty,othermatrate=@othermatrate,dyngchg =@dyngchg, weavchg =@weavchg, clipchg=@clipchg,strechg = @strechg,washchg =@washchg, bindchg =@bindchg, repchg =@repchg, finchg =@finchg where design =@design and qulty =@qulty and color =@color and pono =@pono"
            cmd = New MySqlCommand(quer, con)
            ' The picker's display text is stored, not its Value, so the saved date takes whatever
            ' format the picker shows.
            cmd.Parameters.AddWithValue("@dat", Me.DateTimePicker1.Text)
            cmd.Parameters.AddWithValue("@qulty", Me.txtqulty.Text)
            cmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
            cmd.Parameters.AddWithValue("@pono", Me.txtpono.Text)
            cmd.Parameters.AddWithValue("@maprate", Me.txtmaprat.Text)
            cmd.Parameters.AddWithValue("@wool", Me.txtwoolenyarn.Text)
            cmd.Parameters.AddWithValue("@woolqnty", Me.txtwoolqnty.Text)
            cmd.Parameters.AddWithValue("@woolrate", Me.txtwoolrat.Text)
            cmd.Parameters.AddWithValue("@tar", Me.txttar.Text)
            cmd.Parameters.AddWithValue("@tarqnty", Me.txttarqnty.Text)
            cmd.Parameters.AddWithValue("@tarrate", Me.txttarrat.Text)
            cmd.Parameters.AddWithValue("@soot", Me.txtsut.Text)
            cmd.Parameters.AddWithValue("@sootqnty", Me.txtsutqnty.Text)
            cmd.Parameters.AddWithValue("@sootrate", Me.txtsutrat.Text)
            cmd.Parameters.AddWithValue("@tharry", Me.txttharry.Text)
            cmd.Parameters.AddWithValue("@tharryqnty", Me.txttharryqnt.Text)
            cmd.Parameters.AddWithValue("@tharryrate", Me.txttharryrat.Text)
            cmd.Parameters.AddWithValue("@silk", Me.txtsilk.Text)
            cmd.Parameters.AddWithValue("@silkqnty", Me.txtsilkqnty.Text)
            cmd.Parameters.AddWithValue("@silkrate", Me.txtsilkrat.Text)
            cmd.Parameters.AddWithValue("@othermat", Me.txtothermat.Text)
            cmd.Parameters.AddWithValue("@othermatqnty", Me.txtothermatqnty.Text)
            cmd.Parameters.AddWithValue("@othermatrate", Me.txtothermatrat.Text)
            cmd.Parameters.AddWithValue("@dyngchg", Me.txtdyngrat.Text)
            cmd.Parameters.AddWithValue("@weavchg", Me.txtweavrat.Text)
            cmd.Parameters.AddWithValue("@clipchg", Me.txtclipngrat.Text)
            cmd.Parameters.AddWithValue("@strechg", Me.txtstrechngrat.Text)
            cmd.Parameters.AddWithValue("@washchg", Me.txtwashngrat.Text)
            cmd.Parameters.AddWithValue("@bindchg", Me.txtbindngrat.Text)
            cmd.Parameters.AddWithValue("@repchg", Me.txtreprngrat.Text)
            cmd.Parameters.AddWithValue("@finchg", Me.txtfinisngrat.Text)
            cmd.Parameters.AddWithValue("@design", Me.txtdesgnno.Text)
            ' The count of matched rows is read, so the success message below does not appear
            ' when no row matched the four keys.
            If cmd.ExecuteNonQuery() = 0 Then
                MsgBox("Unable to update")
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception (closed connection, bad value, SQL error) gives the same message as a
            ' zero-row update and skips the success message.
            MsgBox("Unable to update")
            Exit Sub
        End Try
        MsgBox("Data Updated Successfully !")
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The checks run in this order and only the first empty key is reported. Update runs only
        ' when all four WHERE keys are filled; an empty key would match no row.
        If txtdesgnno.Text = "" Then
            MsgBox("Please Enter txt design no Fields ")
        ElseIf txtqulty.Text = "" Then
            MsgBox("Please Enter Quality Fields ")
        ElseIf txtcolor.Text = "" Then
            MsgBox("Please Enter Colour Fields ")
        ElseIf txtpono.Text = "" Then
            MsgBox("Please Enter PoNo Fields ")
        Else
            update_data()
        End If
    End Sub

    Private Sub txtpono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpono.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Quality and design must be filled; colour may be empty and is still copied below.
        If txtqulty.Text = "" Or txtdesgnno.Text = "" Then
            txtqulty.Focus()
            MsgBox("Please Fill quality,Design ", vbExclamation, "Define quality")
            Exit Sub
        End If

        ' These three assignments must happen before ShowDialog, because the dialog opens modally
        ' and the values are not passed to it directly.
        Aq = txtqulty.Text
        Ac = txtcolor.Text
        Ad = txtdesgnno.Text
        Dim f As New DesignImage
        f.ShowDialog()

    End Sub

    Private Sub Ind_Orderdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The design lists are filled once per form instance, so designs saved afterwards appear
        ' only in a new instance.
        load_designs()

    End Sub

    Private Sub txtdesgnno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesgnno.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtdesgnno.Text = "" Then
                MsgBox("Please Enter Design ")
                Exit Sub
            Else
                ' Typing a design and pressing Enter loads it. An empty box is rejected here, so
                ' no query runs with an empty design.
                load_data()
            End If
        End If

    End Sub

    Private Sub txtdesgnno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesgnno.SelectedIndexChanged
        ' Picking from the list loads at once, with no empty check, because a picked item is never
        ' empty.
        load_data()

    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Closes this form and opens a new one modally, so the boxes start empty and the design
        ' lists are read from the table again.
        Me.Close()
        Dim f As New Ind_Orderdetail
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Fills the design pick lists (txtdesgnno and the print panel's cmbdesgn) with the saved costings.
    ''' </summary>
    Function load_designs() As Boolean
        ' The same design text is added to the drop-down items, the autocomplete source and
        ' cmbdesgn. The reader is closed afterwards so later commands on con can run.
        Dim cmd As New MySqlCommand("select distinct(design) from ccosting order by design", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            txtdesgnno.Items.Add(dr.GetString(0))
            txtdesgnno.AutoCompleteCustomSource.Add(dr.GetString(0))
            cmbdesgn.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function

    ' The boxes of ccosting columns 2 to 32, in column order (each quantity before its rate, so
    ' the rate's TextChanged computes the amount from the loaded quantity).
    Function costBoxes() As TextBox()
        Return New TextBox() {txtqulty, txtcolor, txtpono, txtmaprat, txtwoolenyarn, txtwoolqnty, txtwoolrat, txttar, txttarqnty, txttarrat, _
            txtsut, txtsutqnty, txtsutrat, txttharry, txttharryqnt, txttharryrat, txtsilk, txtsilkqnty, txtsilkrat, txtothermat, txtothermatqnty, _
            txtothermatrat, txtdyngrat, txtweavrat, txtclipngrat, txtstrechngrat, txtwashngrat, txtbindngrat, txtreprngrat, txtfinisngrat, txtothrrat}
    End Function

    ''' <summary>
    ''' Loads the first costing saved for the design in txtdesgnno into the boxes, so that Update can
    ''' change it.
    ''' </summary>
    Function load_data() As Boolean
        ' Only the first row read is used, even if several qualities, colours or PO numbers share
        ' the design. If no row matches, the boxes keep their previous text.
        Dim cmd As New MySqlCommand("select * from ccosting where design=@design", con)
        cmd.Parameters.AddWithValue("@design", txtdesgnno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        If dr.Read Then
            ' Column 1 holds the date text. If it cannot be split or forms no valid date, the
            ' exception is swallowed and the picker keeps its old value.
            Try
                sendDateToDTP(dr.GetString(1))
                DateTimePicker1.Value = New Date(strYEAR, strMONTH, strDATE)
            Catch ex As Exception
            End Try
            Dim boxes() As TextBox = costBoxes()
            For c As Integer = 0 To boxes.Length - 1
                ' Box c receives column c + 2: txtqulty (c = 0) gets column 2, txtmaprat (c = 3)
                ' gets column 5, and txtothrrat (c = 30) gets column 32. Loading each rate raises
                ' its TextChanged, which refreshes that amount.
                boxes(c).Text = dr.GetString(c + 2)
            Next
        End If
        dr.Close()
    End Function

    Private Sub txtstrechngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstrechngrat.TextChanged
        Try
            ' Each charge's amount comes from its own quantity and rate boxes. Any failure in the
            ' calculation shows 0 instead, so the total never rests on a stale value.
            TextBox78.Text = calculate_amount(txtstrechngqnty.Text, txtstrechngrat.Text)
        Catch ex As Exception
            TextBox78.Text = 0
        End Try
    End Sub

    Private Sub txtwashngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwashngrat.TextChanged
        Try
            TextBox79.Text = calculate_amount(txtwashngqnt.Text, txtwashngrat.Text)
        Catch ex As Exception
            TextBox79.Text = 0
        End Try
    End Sub

    Private Sub txtbindngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbindngrat.TextChanged
        Try
            TextBox80.Text = calculate_amount(txtbindngqnt.Text, txtbindngrat.Text)
        Catch ex As Exception
            TextBox80.Text = 0
        End Try
    End Sub

    Private Sub txtreprngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtreprngrat.TextChanged
        Try
            TextBox87.Text = calculate_amount(txtreprngqnt.Text, txtreprngrat.Text)
        Catch ex As Exception
            TextBox87.Text = 0
        End Try
    End Sub

    Private Sub txtfinisngrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinisngrat.TextChanged
        Try
            TextBox74.Text = calculate_amount(txtfinisngqnt.Text, txtfinisngrat.Text)
        Catch ex As Exception
            TextBox74.Text = 0
        End Try
    End Sub

    Private Sub txtothrrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtothrrat.TextChanged
        Try
            TextBox89.Text = calculate_amount(txtotherqnt.Text, txtothrrat.Text)
        Catch ex As Exception
            TextBox89.Text = 0
        End Try
    End Sub

    ' "Total Amt." is the sum of all amount boxes.
    Private Sub Amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, _
        TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged, TextBox82.TextChanged, TextBox83.TextChanged, TextBox84.TextChanged, _
        TextBox85.TextChanged, TextBox86.TextChanged, TextBox78.TextChanged, TextBox79.TextChanged, TextBox80.TextChanged, TextBox87.TextChanged, _
        TextBox74.TextChanged, TextBox89.TextChanged
        ' Val reads an empty or non-numeric box as 0, so a partly filled form still sums. For
        ' example, TextBox1 = "120", TextBox78 = "30.5" and all others empty gives 150.5.
        lblamt.Text = Val(TextBox1.Text) + Val(TextBox2.Text) + Val(TextBox3.Text) + Val(TextBox4.Text) + Val(TextBox5.Text) + Val(TextBox82.Text) + _
            Val(TextBox83.Text) + Val(TextBox84.Text) + Val(TextBox85.Text) + Val(TextBox86.Text) + Val(TextBox78.Text) + Val(TextBox79.Text) + _
            Val(TextBox80.Text) + Val(TextBox87.Text) + Val(TextBox74.Text) + Val(TextBox89.Text)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The design in the edit box is carried over as the default for printing.
        cmbdesgn.Text = txtdesgnno.Text
        Panel3.Visible = True
        Panel3.BringToFront()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Prints the saved costing of the design in cmbdesgn to the Costing.xls template: one row per
    ''' material or charge (name, quantity, rate, amount; charges count 1) and the total.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim cmd As New MySqlCommand("select * from ccosting where design=@design", con)
        cmd.Parameters.AddWithValue("@design", cmbdesgn.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' Only the first matching row is printed. With no match, the reader is closed before the
        ' message and Excel is never started.
        If Not dr.Read Then
            dr.Close()
            MsgBox("Please Select Design No", MsgBoxStyle.Exclamation, "Design")
            Exit Sub
        End If
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Costing.xls")
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oWB.Worksheets("sheet1")
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = CompanyAddress1
        ' The apostrophe makes Excel store the value as text, so leading zeros or digit-only
        ' values are not turned into numbers. Column 2 is quality, 3 is colour, 4 is PO number and
        ' 1 is the date, matching load_data.
        oSheet.Cells(4, 2) = "'" & dr.GetString(0)
        oSheet.Cells(4, 4) = dr.GetString(2)
        oSheet.Cells(4, 6) = dr.GetString(3)
        oSheet.Cells(5, 2) = "'" & dr.GetString(4)
        oSheet.Cells(5, 4) = "'" & dr.GetString(1)
        ' Per row: item, then the ccosting columns of its name, quantity and rate (-1: none).
        Dim items() As String = {"Map", "Wool", "Tar", "Soot", "Tharry", "Silk", "Other Material", "Dyeing", "Weaving", "Clipping", _
            "Stretching", "Washing", "Binding", "Repairing", "Finishing", "Other Charges"}
        ' Each row of cols lines up with items: Wool uses columns 6, 7 and 8. Map and the charges
        ' have only a rate column, which matches the charge boxes in costBoxes (Dyeing is 24 and
        ' Other Charges is 32).
        Dim cols(,) As Integer = {{-1, -1, 5}, {6, 7, 8}, {9, 10, 11}, {12, 13, 14}, {15, 16, 17}, {18, 19, 20}, {21, 22, 23}, _
            {-1, -1, 24}, {-1, -1, 25}, {-1, -1, 26}, {-1, -1, 27}, {-1, -1, 28}, {-1, -1, 29}, {-1, -1, 30}, {-1, -1, 31}, {-1, -1, 32}}
        Dim total As Double = 0
        For k As Integer = 0 To items.Length - 1
            ' A missing quantity column counts as 1, so a charge's amount equals its rate. Val
            ' turns empty text into 0, so a material with no quantity adds nothing to the total.
            Dim qty As Double = If(cols(k, 1) < 0, 1, Val(dr.GetString(cols(k, 1))))
            Dim rate As Double = Val(dr.GetString(cols(k, 2)))
            ' Items are written from sheet row 8 onward. For example, Wool (k = 1) goes to row 9,
            ' and a quantity of 2.5 at rate 40 prints 100.00.
            oSheet.Cells(k + 8, 1) = items(k)
            If cols(k, 0) >= 0 Then oSheet.Cells(k + 8, 2) = dr.GetString(cols(k, 0))
            oSheet.Cells(k + 8, 3) = qty
            oSheet.Cells(k + 8, 4) = rate
            oSheet.Cells(k + 8, 5) = Format(qty * rate, "0.00")
            ' The total adds the unrounded products; only the printed cells are formatted to two
            ' decimals.
            total = total + qty * rate
        Next
        dr.Close()
        ' With 16 items, the total goes on sheet row 24, directly under Other Charges on row 23.
        oSheet.Cells(items.Length + 8, 1) = "Total"
        oSheet.Cells(items.Length + 8, 5) = Format(total, "0.00")
        ' Excel is made visible before saving, and the workbook is left open for the user.
        oXl.Application.Visible = True
        ' The file name joins the design with a timestamp built from underscores, so repeated
        ' prints do not overwrite each other. xlNoChange keeps the workbook's access mode as it
        ' is.
        oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Costing_" & cmbdesgn.Text & "_" & Format(Date.Now, "d_M_yyyy_H_m_s"), _
            AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
    End Sub
End Class
