' Builds a running stock ledger in ListView1 for one material, or one colour of a material, from
' two tables: dyngissu rows raise the balance and dyngrec rows lower it. The function runs in
' three stages. It first collects and orders every date with activity, then walks the dates
' posting each document as a row with its running balance, then appends a green total row. It can
' optionally write that total into materials and materials2. When the item or colour combo is left
' blank, the function loops over every distinct value through the Start label, resetting its
' counters between passes and adding each pass's rows to the same list.
Imports MySql.Data.MySqlClient
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function pur_date2_subitm()
        ' val1 is a String but is compared with and set to False and True. It records whether the
        ' current pass has listed its first row yet, which decides when y2 and yt are re-based.
        Dim constr, orderby, val1 As String
        Dim recob As MySqlDataReader
        val1 = False
        Dim flag As String = False
        Dim ki, ji As String
        Dim constr1, constr2 As String
        Dim count As Integer


        If CheckBox3.Checked = True Then
            Label4.Text = " Please Wait Material Stock Data Updatinng "
        End If

        Dim cmd1 As New MySqlCommand
        Dim cmd As New MySqlCommand
        ' b is the ListView1 index of the next row to add. It must stay equal to the number of
        ' rows added so far, because each row is filled through Items(b).
        Dim b As Integer = 0
        ' y is the running balance across all dates in the pass, yy is the quantity of the current
        ' document, and yt is the receipt total shown in the total row.
        Dim y, yy, yt As Decimal
        ' item1 holds the balance just before the current document. y2 is the issue total shown in
        ' the total row.
        Dim item1, y2 As Decimal
        move_progress()
        Dim recod As MySqlDataReader
        Dim total1 As Decimal
        Dim conss, prv_month As String
        prv_month = ""

        Dim ff As Boolean = False
        Dim gpno As String = ""
        count = 0
        Dim subgpno As String = ""
        Dim i As Integer = 0
        ' codelist1 collects the distinct activity dates for the current item or colour. It is
        ' cleared at the start of each pass.
        Dim codelist1 As New List(Of String)
        Dim val As Boolean = False
        ' codelist2 holds the values to loop over when the combo is blank. It stays empty when a
        ' value was chosen, and val then makes the function run a single pass.
        Dim codelist2 As New List(Of String)
        ' With CheckBox2 cleared the ledger is per item, and a blank cmbitem means every distinct
        ' item found in dyngissu. With CheckBox2 set it is per colour within cmbitem, and a blank
        ' cmbsubitem means every colour of that item.
        If CheckBox2.Checked = False Then
            If cmbitem.Text = "" Then
                val = False
                constr = "select distinct(item) from dyngissu  order by item"
                cmd1 = New MySqlCommand(constr, con)
                recod = cmd1.ExecuteReader
                While recod.Read
                    codelist2.Add(recod.GetString(0))
                End While
                recod.Close()
                move_progress()
            Else
                val = True
            End If
        Else
            If cmbsubitem.Text = "" Then
                val = False
                constr = "select distinct(color) from dyngissu where item = @item order by color"
                cmd1 = New MySqlCommand(constr, con)
                cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                recod = cmd1.ExecuteReader
                While recod.Read
                    codelist2.Add(recod.GetString(0))
                End While
                recod.Close()
            Else
                val = True
            End If
        End If

' Each pass starts here. In loop mode the next value from codelist2 is pushed into the combo, so
' every query below reads the current value from the combo's Text. When count reaches the list
' size the combo is blanked and the function ends. An empty list therefore ends it at once with no
' rows.
Start:
        If CheckBox2.Checked = False Then
            If val = False Then
                If count = codelist2.Count Then
                    cmbitem.Text = ""
                    Exit Function
                Else
                    cmbitem.Text = codelist2(count)
                    codelist1.Clear()
                    yt = 0
                    y = 0
                    ' y is reset only in loop mode. In single-value mode it starts at the Decimal
                    ' default of zero.
                    y2 = 0
                End If

            End If
        Else
            Try
                Label3.Visible = True
                Label4.Visible = True
            Catch ex As Exception
            End Try
            If val = False Then
                If count = codelist2.Count Then
                    cmbsubitem.Text = ""
                    Exit Function
                Else

                    cmbsubitem.Text = codelist2(count)
                    codelist1.Clear()
                    yt = 0
                    y = 0
                    y2 = 0
                End If

            End If
        End If
        ' A blank cmbsubitem leaves colour out of the filter. The @color parameter is still added
        ' but is unused by that query.
        Dim c As Integer
        If cmbsubitem.Text = "" Then
            conss = "select distinct(dat) from dyngissu where item=@item  order by dat"
        Else
            If CheckBox1.Checked = True Then
                conss = "select distinct(dat) from dyngissu where item=@item and color =@color order by dat"
            Else
                conss = "select distinct(dat) from dyngissu where item=@item and color=@color order by dat"
            End If
        End If
        cmd1 = New MySqlCommand(conss, con)
        cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
        cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
        recod = cmd1.ExecuteReader

        ' Only dates that pass both CheckGreaterMonth checks are kept: against the fixed start
        ' date on one side and Datto on the other. Earlier or later dates never take part in the
        ' balance.
        While recod.Read
            ff = False
            prv_month = recod.GetString(0)

            If CheckGreaterMonth("01/04/2017", prv_month) = True And CheckGreaterMonth(prv_month, Datto.Text) = True Then

            Else
                GoTo labeln
            End If

            ' This is a linear duplicate check. ff ends True only if no entry matched, and the
            ' Count = 0 test covers the first date, when the loop body never runs.
            For c = 0 To codelist1.Count - 1
                If codelist1(c) = prv_month Then
                    ff = False
                    GoTo labelm
                Else
                    ff = True
                End If
            Next
labelm:
            If ff = True Or codelist1.Count = 0 Then
                codelist1.Add(recod.GetString(0))
            End If
labeln:
        End While
        recod.Close()


        ' Receipt dates are merged into the same list, so a date that has only receipts still gets
        ' processed.
        If cmbsubitem.Text = "" Then
            conss = "select distinct(dat) from dyngrec where item=@item order by dat"
        Else
            If CheckBox1.Checked = True Then
                conss = "select distinct(dat) from dyngrec where item=@item and color =@color order by dat"
            Else
                conss = "select distinct(dat) from dyngrec where item=@item and color =@color order by dat"
            End If
        End If
        move_progress()
        cmd1 = New MySqlCommand(conss, con)
        cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
        cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
        recod = cmd1.ExecuteReader

        While recod.Read
            ff = False
            prv_month = recod.GetString(0)

            If CheckGreaterMonth("01/04/2017", prv_month) = True And CheckGreaterMonth(prv_month, Datto.Text) = True Then

            Else
                GoTo labelo
            End If

            For c = 0 To codelist1.Count - 1
                If codelist1(c) = prv_month Then
                    ff = False
                    GoTo labelp
                Else
                    ff = True
                End If
            Next
labelp:
            If ff = True Or codelist1.Count = 0 Then
                codelist1.Add(recod.GetString(0))
            End If
labelo:
        End While
        recod.Close()




        Dim i1 As Integer

        ' This bubble sort swaps neighbours whenever CheckGreaterMonth(earlier, later) is False.
        ' That leaves the dates in the order CheckGreaterMonth treats as ascending, so the running
        ' balance is built chronologically rather than in database string order.
        For i1 = 1 To codelist1.Count - 1
            For i = 1 To codelist1.Count - i1
                If CheckGreaterMonth(codelist1.Item(i - 1), codelist1.Item(i)) = True Then

                Else
                    ji = codelist1.Item(i)
                    codelist1.Item(i) = codelist1.Item(i - 1)
                    codelist1.Item(i - 1) = ji
                End If
            Next
        Next

        yy = 0
        Dim res As Boolean = False
        item1 = 0

        ' For each date, all issue documents are posted before any receipt documents of the same
        ' day. Within each kind, documents follow gpno or chno order.
        For i1 = 0 To codelist1.Count - 1

            yy = 0
            Try

                yy = 0

                If cmbsubitem.Text = "" Then
                    If ComboBox1.Text = "" Then
                        conss = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat order by gpno"
                    Else
                        conss = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat and dyrname =@dyrname order by gpno"
                    End If
                Else
                    If ComboBox1.Text = "" Then
                        conss = "select distinct(gpno) from dyngissu where item=@item and color=@color and dat=@dat order by gpno"

                    Else
                        conss = "select distinct(gpno) from dyngissu where item=@item and color=@color and dat=@dat and dyrname =@dyrname order by gpno"

                    End If
                End If
                cmd1 = New MySqlCommand(conss, con)
                cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                cmd1.Parameters.AddWithValue("@dat", codelist1(i1))
                cmd1.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                ' recob keeps reading on con while each document is fetched on con1. This works
                ' because a MySqlConnection can carry only one open reader at a time.
                recob = cmd1.ExecuteReader
                While recob.Read


                    yy = 0



                    Try
                        ' con1 is opened and closed once per document. If anything in the block
                        ' throws, the catch closes both, and the rest of that document's update
                        ' and row are skipped.
                        con1.Open()
                        move_progress()

                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                constr2 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@gpno"
                            Else
                                constr2 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@gpno and dyrname =@dyrname"
                            End If
                        Else
                            If ComboBox1.Text = "" Then

                                constr2 = "select * from dyngissu where item=@item and color=@color and dat=@dat and gpno=@gpno"

                            Else
                                constr2 = "select * from dyngissu where item=@item and color=@color and dat=@dat and gpno=@gpno and dyrname =@dyrname"
                            End If
                        End If
                        cmd = New MySqlCommand(constr2, con1)
                        cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                        cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
                        cmd.Parameters.AddWithValue("@dat", codelist1(i1))
                        cmd.Parameters.AddWithValue("@gpno", recob.GetString(0))
                        cmd.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                        recod = cmd.ExecuteReader
                        While recod.Read
                            ' Column 5 of every dyngissu row sharing this gpno and date is added
                            ' up, with each string converted implicitly to Decimal. A document
                            ' spread over several rows therefore shows as one line.
                            yy = yy + recod.GetString(5)
                        End While
                        ' prv_month now takes the document's own date from the reader. That date
                        ' decides below whether the row is listed.
                        prv_month = recod.GetString(1)
                        item1 = y
                        ' Issues add to the running balance whether or not they are listed.
                        ' Documents before Datfrom therefore still feed the opening balance that
                        ' the first visible row shows.
                        y = yy + y
                        y2 = y2 + yy

                        ' Only documents dated from Datfrom through Datto become rows. Documents
                        ' before Datfrom still moved y, y2 and yt above.
                        If CheckGreaterMonth(Datfrom.Text, prv_month) = True And CheckGreaterMonth(prv_month, Datto.Text) = True Then
                            ListView1.Items.Add(recod.GetString(1))
                            ListView1.Items(b).SubItems.Add(recod.GetString(2))
                            ' With no dyer chosen the third column shows column 0 of the row. With
                            ' a dyer filter it shows columns 3 and 4 joined by " # ".
                            If ComboBox1.Text = "" Then
                                ListView1.Items(b).SubItems.Add(recod.GetString(0))
                            Else
                                ListView1.Items(b).SubItems.Add(recod.GetString(3) & " # " & recod.GetString(4))
                            End If
                            ListView1.Items(b).SubItems.Add(recod.GetString(8))
                            ListView1.Items(b).SubItems.Add(yy)
                            ' If the first listed row is an issue, y2 restarts as the balance before
                            ' it plus this document, and yt restarts at 0. Example: a prior balance
                            ' of 40 and an issue of 10 give y2 = 50, so the total row's issue column
                            ' includes the opening stock.
                            If val1 = False Then
                                y2 = item1 + yy
                                yt = 0
                                val1 = True
                            End If
                            ListView1.Items(b).SubItems.Add(0)
                            ListView1.Items(b).SubItems.Add(Format(y, "0.000"))
                            ' A negative balance is labelled Cr. and zero or above is labelled Dr.
                            ' This matches the sign of y.
                            If y < 0 Then
                                ListView1.Items(b).SubItems.Add("Cr.")
                            Else
                                ListView1.Items(b).SubItems.Add("Dr.")
                            End If
                            b = b + 1

                        End If

                        recod.Close()
                        con1.Close()


                    Catch ew As Exception
                        recod.Close()
                        con1.Close()
                    End Try
                End While
                recob.Close()
            Catch ex As Exception
                recob.Close()
            End Try

            Try


                If cmbsubitem.Text = "" Then
                    If ComboBox1.Text = "" Then
                        ' Receipt documents are grouped by chno, just as issues are grouped by
                        ' gpno.
                        conss = "select distinct(chno) from dyngrec where item=@item and dat=@dat order by chno"

                    Else
                        conss = "select distinct(chno) from dyngrec where item=@item and dat=@dat and dyrname =@dyrname order by chno"

                    End If
                Else
                    If ComboBox1.Text = "" Then
                        conss = "select distinct(chno) from dyngrec where item=@item and color=@color and dat=@dat order by chno"

                    Else
                        conss = "select distinct(chno) from dyngrec where item=@item and color=@color and dat=@dat and dyrname =@dyrname order by chno"

                    End If
                End If

                cmd1 = New MySqlCommand(conss, con)
                cmd1.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                cmd1.Parameters.AddWithValue("@dat", codelist1(i1))
                cmd1.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                recob = cmd1.ExecuteReader

                While recob.Read
                    yy = 0

                    move_progress()


                    Try
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                constr1 = "select * from dyngrec where item=@item and dat=@dat and chno=@chno"

                            Else
                                constr1 = "select * from dyngrec where item=@item and dat=@dat and chno=@chno and dyrname =@dyrname"

                            End If
                        Else
                            If ComboBox1.Text = "" Then
                                constr1 = "select * from dyngrec where item=@item and color=@color and dat=@dat and chno=@chno"

                            Else
                                constr1 = "select * from dyngrec where item=@item and color=@color and dat=@dat and chno=@chno and dyrname =@dyrname"

                            End If
                        End If

                        cmd = New MySqlCommand(constr1, con1)
                        cmd.Parameters.AddWithValue("@item", cmbitem.Text)
                        cmd.Parameters.AddWithValue("@color", cmbsubitem.Text)
                        cmd.Parameters.AddWithValue("@dat", codelist1(i1))
                        cmd.Parameters.AddWithValue("@chno", recob.GetString(0))
                        cmd.Parameters.AddWithValue("@dyrname", ComboBox1.Text)
                        recod = cmd.ExecuteReader

                        While recod.Read


                            ' For receipts the quantity comes from column 9 and the date from
                            ' column 2, so dyngrec uses a different column layout from dyngissu.
                            yy = yy + recod.GetString(9)

                        End While
                        prv_month = recod.GetString(2)
                        item1 = y
                        ' A receipt lowers the balance. For example, a balance of 40 followed by a
                        ' receipt of 15 gives y = 25, item1 = 40 and yt = 15 if this is the first
                        ' listed row. The total row then shows 40 − 15 = 25.
                        y = y - yy
                        yt = yt + yy

                        If CheckGreaterMonth(Datfrom.Text, prv_month) = True And CheckGreaterMonth(prv_month, Datto.Text) = True Then

                            ListView1.Items.Add(recod.GetString(2))
                            ListView1.Items(b).SubItems.Add(recod.GetString(3))
                            If ComboBox1.Text = "" Then
                                ' Both branches show columns 5 and 7 of the receipt row. The dyer
                                ' filter does not change this column for receipts.
                                ListView1.Items(b).SubItems.Add(recod.GetString(5) & " # " & recod.GetString(7))
                            Else
                                ListView1.Items(b).SubItems.Add(recod.GetString(5) & " # " & recod.GetString(7))
                            End If

                            ListView1.Items(b).SubItems.Add(recod.GetString(4))
                            ListView1.Items(b).SubItems.Add(0)
                            ListView1.Items(b).SubItems.Add(yy)

                            ' If the first listed row is a receipt, y2 restarts as the balance
                            ' before it and yt restarts from this document. Receipts before Datfrom
                            ' are then left out of the total row, having already been netted into
                            ' y2 through the opening balance.
                            If val1 = False Then
                                y2 = item1
                                yt = yy
                                val1 = True
                                flag = True
                            End If


                            ListView1.Items(b).SubItems.Add(Format(y, "0.000"))
                            If y < 0 Then
                                ListView1.Items(b).SubItems.Add("Cr.")
                            Else
                                ListView1.Items(b).SubItems.Add("Dr.")
                            End If

                            b = b + 1

                        End If

                        recod.Close()
                        con1.Close()
                    Catch ew As Exception
                        recod.Close()
                        con1.Close()
                    End Try

                End While
                recob.Close()
            Catch ex As Exception
                recob.Close()
            End Try


        Next i1

        total1 = 0
        ' After every date has been posted, the total row takes the index b. It shows y2 as issues
        ' and yt as receipts. Through the re-basing at the first listed row, y2 − yt ends up equal
        ' to the final running balance y. If no row fell in range, y2 and yt are simply the full
        ' issue and receipt totals.
        ListView1.Items.Add(Datto.Text)
        ListView1.Items(b).SubItems.Add("Total")
        If CheckBox2.Checked = False Then
            ListView1.Items(b).SubItems.Add(cmbitem.Text)
        Else
            ListView1.Items(b).SubItems.Add(cmbsubitem.Text)
        End If

        ListView1.Items(b).SubItems.Add("--")
        ListView1.Items(b).SubItems.Add(y2)
        ListView1.Items(b).SubItems.Add(yt)


        ' The difference is rounded to three decimals through Format and converted back into the
        ' Decimal total1. That rounded value is what the sign test and the stock update use.
        total1 = Format(y2 - yt, "0.000")
        ListView1.Items(b).SubItems.Add(total1)
        If total1 < 0 Then
            ListView1.Items(b).SubItems.Add("Cr.")
        Else
            ListView1.Items(b).SubItems.Add("Dr.")
        End If
        ListView1.Items(b).BackColor = Color.LightGreen
        ' With CheckBox3 set, the computed total becomes the stock quantity for the material and
        ' colour in materials. The row in materials2 is replaced by deleting it and inserting a
        ' fresh one. A blank cmbsubitem is matched literally as the submaterial value.
        If CheckBox3.Checked = True Then
            Dim uni As String = "Kg."
            ' The quantity is stored as the string form of total1. Any error from this update is
            ' not caught here, so the later steps and the loop would not run.
            Dim cond As String = "update materials set quantity=@stock where material=@material and submaterial=@submaterial"
            Dim cmd11 As New MySqlCommand(cond, con)
            cmd11.Parameters.AddWithValue("@material", cmbitem.Text)
            cmd11.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)
            cmd11.Parameters.AddWithValue("@stock", CStr(total1))
            cmd11.Parameters.AddWithValue("@unit", uni)
            cmd11.ExecuteNonQuery()
            ' Errors on materials2 are shown to the user; materials has already been updated.
            Try
                ' The delete runs before the insert so that materials2 keeps one row per material
                ' and submaterial. A failure in either step is shown but does not stop the other
                ' step.
                Dim cond2 As String = "delete from materials2 where material=@material and submaterial=@submaterial"
                Dim cmd1111 As New MySqlCommand(cond2, con)
                cmd1111.Parameters.AddWithValue("@material", cmbitem.Text)
                cmd1111.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)
                cmd1111.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Try


                Dim cond3 As String = "insert into materials2 values(@material,@submaterial,'0',@stock,'0','0','0')"
                Dim cmd11111 As New MySqlCommand(cond3, con)
                cmd11111.Parameters.AddWithValue("@material", cmbitem.Text)
                cmd11111.Parameters.AddWithValue("@submaterial", cmbsubitem.Text)
                cmd11111.Parameters.AddWithValue("@stock", CStr(total1))
                cmd11111.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Label4.Text = " DATA UPDATED SUCCESFULLY "
        End If
        ' A single chosen value means one pass, so the function returns here. In loop mode it
        ' continues to the next value.
        If val = False Then

        Else
            Exit Function
        End If
        ' The totals and the first-row marker are cleared so that the next value's total row
        ' starts fresh. y is reset at Start.
        yt = 0
        y2 = 0
        val1 = False
        flag = False
        count = count + 1
        ' b moves past the total row that was just added, so the next pass appends below it in the
        ' same list.
        b = b + 1
        GoTo Start

    End Function


End Class
