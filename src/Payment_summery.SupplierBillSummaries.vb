' Builds per-bill supplier summaries in ListView1, one method for carpet purchases and one for
' material purchases. Both take the supplier from cmbnam, an optional bill number from cmbbilno,
' and a date range from Datfrom and Datto. Each runs in two passes. The first collects the
' distinct bill numbers that fall in range. The second reads each bill's rows through con, sums
' its payments through con3, and adds a grid row with that bill's balance and a running total.
' Before either method is called, con must already be open and con3 closed, and the class fields
' cAREA and Tot_pcs are shared with the rest of the form.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_datapursum()
        ' Carpet purchases: every bill row carries its own balance plus the running total of all
        ' bills listed before it.
        ListView1.Items.Clear()
        Dim cprSml As Decimal
        Dim inpt_list As New List(Of String)
        Dim cmd, cmd1, cmd4 As MySqlCommand
        Dim instrar2, st As String
        Dim Idnumb As Integer = 0
        Dim bs, bs2 As String
        Dim Blnce As Decimal
        Dim chek As Boolean
        Dim opnbal As Decimal
        Dim dattim As String = False
        Dim totBal As Decimal = 0
        Dim Drdpy, Drdpy2, Drdpy3, Drdpy4 As MySqlDataReader
        Dim intyp As Integer
        Dim Instr, bytmp, obdttmp, Instr4 As String
        Dim netbal As Decimal = 0.00
        Dim idn As Integer = 0
        If cmbbilno.Text <> "" Then
            ' DISTINCT applies to the bill and date pair, so a bill whose rows carry two dates is
            ' returned twice, and is taken into inpt_list only once.
            bs = "select distinct(challan),dat from purchase where sid= @sid and challan = @bilno"
        Else
            bs = "select distinct(challan),dat from purchase where sid= @sid"
        End If
        ' The command runs on con without opening it, so con must already be open when this method
        ' is called.
        cmd = New MySqlCommand(bs, con)
        cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        Drdpy = cmd.ExecuteReader
        Try
            Do While Drdpy.Read
                ' When a bill number is given, the query already filters on it and the date range
                ' is not checked at all.
                If cmbbilno.Text <> "" Then
                Else
                    ' Because And evaluates both CheckGreaterMonth calls, the row is kept only
                    ' when both return True; any other result skips it.
                    If CheckGreaterMonth(Datfrom.Text, Drdpy.GetValue(1)) = True And CheckGreaterMonth(Drdpy.GetValue(1), Datto.Text) Then
                    Else
                        Continue Do
                    End If
                End If
                If Not inpt_list.Contains(Drdpy.GetString(0)) Then inpt_list.Add(Drdpy.GetString(0))
            Loop
            Drdpy.Close()
        Catch ex As Exception
            Drdpy.Close()
        End Try
        chek = False
        intyp = 0
        ' The per-bill totals are reset for each bill, so each grid row shows only that bill's
        ' sums, while totBal carries across bills.
        For i As Integer = 0 To inpt_list.Count - 1
            chek = False
            cprSml = 0
            cmd1 = New MySqlCommand
            Dim Idn1 As Integer = 0
            Dim tqty, trate, tjrat, thvl, sbtot, tbal, Tpcrw, g2wt, g1wt, gotwt, netwt As Decimal
            tqty = 0
            trate = 0
            tjrat = 0
            thvl = 0
            sbtot = 0
            tbal = 0
            g2wt = 0
            Tpcrw = 0
            g1wt = 0
            gotwt = 0
            netwt = 0
            Idn1 = 0
            If cmbbilno.Text <> "" Then
                bs = "select * from purchase where challan =@challan and sid= @sid and challan = @bilno"
            Else
                bs = "select * from purchase where challan =@challan and sid= @sid"
            End If
            cmd = New MySqlCommand(bs, con)
            cmd.Parameters.AddWithValue("@challan", inpt_list(i))
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            Drdpy = cmd.ExecuteReader
            Try
                Do While Drdpy.Read
                    If cmbbilno.Text <> "" Then
                    Else
                        ' The date range is checked again for each row, because a bill's rows can
                        ' carry different dates; rows out of range add nothing to the sums.
                        If CheckGreaterMonth(Datfrom.Text, Drdpy.GetValue(1)) = True And CheckGreaterMonth(Drdpy.GetValue(1), Datto.Text) Then
                        Else
                            Continue Do
                        End If
                    End If
                    Idn1 = 0
                    chek = False
                    ' cAREA is a class field, so it is reset for each row. A row whose size cannot
                    ' be worked out then gets 0, not the previous row's area.
                    cAREA = 0
                    Try
                        ' Column 10 holds a unit code; any other code skips calculateArea, so
                        ' cAREA stays 0, as it does when the size cannot be worked out.
                        If Drdpy.GetString(10) = "M" Then
                            calculateArea(Drdpy.GetString(7), "Meter")
                        ElseIf Drdpy.GetString(10) = "F" Then
                            calculateArea(Drdpy.GetString(7), "Feet")
                        ElseIf Drdpy.GetString(10) = "Y" Then
                            calculateArea(Drdpy.GetString(7), "Yard")
                        ElseIf Drdpy.GetString(10) = "I" Then
                            calculateArea(Drdpy.GetString(7), "Inch")
                        ElseIf Drdpy.GetString(10) = "P" Then
                            calculateArea(Drdpy.GetString(7), "Piece")
                        End If
                    Catch ex As Exception
                    End Try

                    ' Idn1 goes from 0 to 1 on every row, so it multiplies gotwt by 1 and counts
                    ' one piece per row into Tot_pcs.
                    Idn1 = Idn1 + 1
                    instrar2 = ""
                    bytmp = ""
                    Instr = ""
                    Instr4 = ""
                    Dim dbrec As Decimal = 0
                    Try
                        instrar2 = Drdpy.GetString(5)
                        bytmp = Drdpy.GetString(6)
                        Instr = Drdpy.GetString(8)
                        Instr4 = Drdpy.GetString(2)
                    Catch ex As Exception
                    End Try

                    Try
                        ' The text in column 9 is converted to Decimal. A null or unreadable value
                        ' drops to the Catch and becomes 0, so that row adds nothing to gotwt.
                        g1wt = Drdpy.GetString(9)
                        dbrec = "0"
                    Catch ex As Exception
                        g1wt = "0"
                        dbrec = "0"
                    End Try

                    ' cprSml is added first. If column 11 cannot be converted, the rest of this
                    ' block is skipped, and the row adds nothing to gotwt or Tot_pcs.
                    Try
                        ''quantity
                        cprSml = cprSml + CDbl(Drdpy.GetString(11))
                        ' Format with "0" rounds to whole-number text, which is converted back to
                        ' Decimal. For example, cAREA 2.5 times g1wt 49.3 gives 123.25, which adds
                        ' 123.
                        gotwt = gotwt + Format(cAREA * g1wt * Idn1, "0")
                        netwt = netwt + Format(cAREA * dbrec * Idn1, "0")
                        Tot_pcs = Tot_pcs + Idn1
                        g1wt = "0"
                        dbrec = "0"
                    Catch ex As Exception
                    End Try
                Loop
                ' The payments query needs con3 because Drdpy is still open on con, and a MySQL
                ' connection allows only one open reader at a time. It is opened here and closed
                ' in the Finally, so it must be closed on entry.
                con3.Open()
                Dim totpay As Decimal = 0

                If cmbbilno.Text <> "" Then
                    ' Only payments recorded under 'Purchase Carpet' for this bill and supplier
                    ' are summed. A read error keeps whatever was summed before it.
                    bs2 = "select amount from payments where slipno =@slipno  and processof='Purchase Carpet'and id= @id and slipno = @bilno"
                Else
                    bs2 = "select amount from payments where slipno =@slipno  and processof='Purchase Carpet'and id= @id"
                End If
                cmd1 = New MySqlCommand(bs2, con3)
                cmd1.Parameters.AddWithValue("@slipno", inpt_list(i))
                cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                Drdpy2 = cmd1.ExecuteReader
                Try
                    Do While Drdpy2.Read
                        totpay = totpay + Drdpy2.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    Drdpy2.Close()
                    con3.Close()
                End Try
                ' Example: gotwt 1000, totpay 300, cprSml 50 and netwt 0 give 650. totBal then
                ' adds each bill's balance in list order.
                Blnce = ((gotwt - totpay) - cprSml) + netwt
                totBal = totBal + Blnce
                opnbal = netwt
                Drdpy2.Close()
                con3.Close()

                ' A failure from here on jumps to the Catch, which closes the reader and con3.
                ' That bill then gets no grid row, but totBal already includes its balance.
                Idnumb = ListView1.Items.Add(Drdpy.GetString(1)).Index
                ListView1.Items(Idnumb).SubItems.Add(cmbnam.Text & "" & "/" & Tot_pcs & " " & "Pcs")
                ListView1.Items(Idnumb).SubItems.Add(Drdpy.GetString(2))
                ListView1.Items(Idnumb).SubItems.Add(gotwt)
                ' The paid column shows payments plus the column-11 amounts, which matches the two
                ' terms subtracted in Blnce.
                ListView1.Items(Idnumb).SubItems.Add(totpay + cprSml)
                ListView1.Items(Idnumb).SubItems.Add(netwt)
                ListView1.Items(Idnumb).SubItems.Add(Blnce)
                ListView1.Items(Idnumb).SubItems.Add(totBal)
                Drdpy.Close()
            Catch ex As Exception
                con3.Close()
                Drdpy.Close()
            End Try
            ' Idnumb is taken from the row this bill added, so a bill whose Try block failed
            ' before adding it does not shift the rows of the later bills.
            Idnumb = Idnumb + 1
            intyp = intyp + 1
            ' Tot_pcs is a class field shown in the row label, so it is reset after each bill.
            ' Whatever it holds on entry is added to the first bill's count.
            Tot_pcs = 0
        Next
    End Sub
    Sub load_datapursummat()
        ' Material purchases: an opening balance row comes first, then one row per bill, with the
        ' running total starting from the opening amount.
        ListView1.Items.Clear()
        Dim cprSml As Decimal
        Dim inpt_list As New List(Of String)
        Dim cmd, cmd1, cmd4 As MySqlCommand
        Dim instrar2, st As String
        Dim Idnumb As Integer = 0
        Dim bs, bs2 As String
        Dim Blnce As Decimal
        Dim chek As Boolean
        Dim opnbal As Decimal
        ' dattim is a String, so it holds the text "False" and later "True". The If below converts
        ' that text back to Boolean.
        Dim dattim As String = False
        Dim totBal As Decimal = 0
        Dim Drdpy, Drdpy2, Drdpy3, Drdpy4 As MySqlDataReader
        Dim intyp As Integer
        Dim Instr, bytmp, Instr4 As String
        Dim obdttmp As String = ""
        Dim Obal As Decimal = 0
        Dim idn As Integer = 0
        Dim Obal2 As Decimal
        Dim Sam As String
        Dim lns As String

        ' If several netbal rows match, the loop keeps the date and amount of the last one read.
        bs = "select * from netbal where id= @id and remark2 ='Purchase Material'"
        cmd = New MySqlCommand(bs, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Drdpy = cmd.ExecuteReader()
        Try
            Do While Drdpy.Read
                obdttmp = Drdpy.GetString(1)
                Obal = Drdpy.GetValue(2)
                dattim = True
            Loop
            Drdpy.Close()
        Catch ex As Exception
            Drdpy.Close()
        End Try
        If dattim Then
            Sam = obdttmp
            Dim Arr() As String
            Dim d, m, y As String
            Dim dbo1 As Date
            ' The stored date is day/month/year; its parts make the date, and the range then
            ' starts at the opening balance date.
            Arr = Sam.Split("/")
            d = Arr(0)
            m = Arr(1)
            y = Arr(2)
            dbo1 = DateSerial(y, m, d)
            Datfrom.Text = dbo1
        End If
        ' The opening row is always added at index 0, since the list was just cleared. With no
        ' netbal row it shows an empty date and 0.
        ListView1.Items.Add(obdttmp)
        ListView1.Items(idn).SubItems.Add("Opening Balance")
        ListView1.Items(idn).SubItems.Add("Opn.Bal.")
        ListView1.Items(idn).SubItems.Add(Obal)
        ListView1.Items(idn).SubItems.Add("0.00")
        ListView1.Items(idn).SubItems.Add("0.00")
        ListView1.Items(idn).SubItems.Add(Obal)
        ListView1.Items(idn).SubItems.Add(Obal)
        idn = idn + 1
        ' Starting totBal from Obal makes every later running total include the opening balance.
        totBal = totBal + Obal

        If cmbbilno.Text <> "" Then
            bs = "select distinct(chno),dat from purchasematerial where name= @name and chno = @bilno"
        Else
            bs = "select distinct(chno),dat from purchasematerial where name= @name"
        End If
        cmd = New MySqlCommand(bs, con)
        cmd.Parameters.AddWithValue("@name", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        Drdpy = cmd.ExecuteReader
        Try
            Do While Drdpy.Read
                st = Drdpy.GetValue(0)
                ' As in the carpet pass, a given bill number bypasses the date range check.
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, Drdpy.GetValue(1)) = True And CheckGreaterMonth(Drdpy.GetValue(1), Datto.Text) Then
                    Else
                        Continue Do
                    End If
                End If
                If Not inpt_list.Contains(Drdpy.GetString(0)) Then inpt_list.Add(Drdpy.GetString(0))
            Loop
            Drdpy.Close()
        Catch ex As Exception
            Drdpy.Close()
        End Try
        chek = False
        intyp = 0
        ' Adding Materials
        For i As Integer = 0 To inpt_list.Count - 1
            chek = False
            cprSml = 0
            cmd1 = New MySqlCommand
            Dim Idn1 As Integer = 0
            Dim tqty, trate, tjrat, thvl, sbtot, tbal, Tpcrw, g2wt, g1wt, gotwt, netwt As Decimal
            tqty = 0
            trate = 0
            tjrat = 0
            thvl = 0
            sbtot = 0
            tbal = 0
            g2wt = 0
            Tpcrw = 0
            g1wt = 0
            gotwt = 0
            netwt = 0
            Idn1 = 0
            If cmbbilno.Text <> "" Then
                bs = "select * from purchasematerial where chno =@chno and name= @name and chno = @bilno"
            Else
                bs = "select * from purchasematerial where chno =@chno and name= @name"
            End If
            cmd = New MySqlCommand(bs, con)
            cmd.Parameters.AddWithValue("@chno", inpt_list(i))
            cmd.Parameters.AddWithValue("@name", cmbnam.Text)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            Drdpy = cmd.ExecuteReader
            Try
                Do While Drdpy.Read
                    If cmbbilno.Text <> "" Then
                    Else
                        ' Here the date is read from column 0 of the full row, and the same column
                        ' becomes the first cell of the grid row.
                        If CheckGreaterMonth(Datfrom.Text, Drdpy.GetValue(0)) = True And CheckGreaterMonth(Drdpy.GetValue(0), Datto.Text) Then
                        Else
                            Continue Do
                        End If
                    End If

                    g2wt = 0
                    chek = False
                    instrar2 = ""
                    bytmp = ""
                    Instr = ""
                    st = ""
                    Obal2 = 0
                    Try
                        ' g2wt is reset for each row, so it holds only this row's quantity from
                        ' column 6. A failed read leaves 0, and the row adds nothing.
                        g2wt = g2wt + Drdpy.GetValue(6)
                        st = Drdpy.GetString(9)
                    Catch ex As Exception
                    End Try
                    Try
                        ' Column 7 supplies the rate, and column 11 the GST %.
                        g1wt = Drdpy.GetValue(7)
                        Obal2 = Drdpy.GetValue(11)
                    Catch ex As Exception
                        ' A failed read sets the GST % to 0.
                        g1wt = "0"
                        Obal2 = "0"
                    End Try

                    Try
                        ''quantity
                        gotwt = gotwt + Format(g1wt * g2wt, "0.00")
                        ' Example: g1wt 10 and quantity 5 add 50 to gotwt; GST % (column 11) of 10
                        ' adds 5 to netwt, as load_purmat.
                        netwt = netwt + Format((g1wt * g2wt) * Obal2 / 100, "0.00")
                        ' Here Tot_pcs sums quantities rather than counting rows. It is reset
                        ' after each bill.
                        Tot_pcs = Tot_pcs + g2wt
                        g1wt = "0"
                        Obal2 = "0"
                    Catch ex As Exception
                    End Try
                Loop
                ' ----------------------- Calculating Balance ------------------------
                con3.Open()
                Dim totpay As Decimal = 0
                If cmbbilno.Text <> "" Then
                    bs2 = "select amount from payments where slipno =@slipno  and processof='Purchase Material'and id= @id and slipno = @bilno"
                Else
                    ' Only payments recorded under 'Purchase Material' for this bill and supplier
                    ' are summed.
                    bs2 = "select amount from payments where slipno =@slipno  and processof='Purchase Material'and id= @id"
                End If
                cmd1 = New MySqlCommand(bs2, con3)
                cmd1.Parameters.AddWithValue("@slipno", inpt_list(i))
                cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                Drdpy2 = cmd1.ExecuteReader
                Try
                    Do While Drdpy2.Read
                        totpay = totpay + Drdpy2.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    Drdpy2.Close()
                    con3.Close()
                End Try
                ' Tax is added before payments are subtracted. For example, gotwt 50, netwt 5 and
                ' totpay 20 give 35.
                Blnce = (gotwt + netwt) - totpay
                totBal = totBal + Blnce
                Obal2 = netwt
                Drdpy2.Close()
                con3.Close()

                ' idn takes the index of the new row, so a bill that failed earlier leaves no gap
                ' in the row numbers.
                idn = ListView1.Items.Add(Drdpy.GetString(0)).Index
                ListView1.Items(idn).SubItems.Add(cmbnam.Text)
                ListView1.Items(idn).SubItems.Add(Drdpy.GetString(9))
                ListView1.Items(idn).SubItems.Add(gotwt)
                ListView1.Items(idn).SubItems.Add(totpay)
                ListView1.Items(idn).SubItems.Add(netwt)
                ListView1.Items(idn).SubItems.Add(Blnce)
                ListView1.Items(idn).SubItems.Add(totBal)
                Drdpy.Close()
            Catch ex As Exception
                con3.Close()
                Drdpy.Close()
            End Try
            idn = idn + 1
            intyp = intyp + 1
            Tot_pcs = 0
        Next
    End Sub
End Class
