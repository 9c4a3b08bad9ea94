' Builds a stock ledger in ListView1 for a material from the dyngissu2 issue table and the
' dyngrec2 receipt table, and can write each closing balance back to the materials and materials2
' tables. pur_date22 either handles the one item or color chosen in the combo boxes or walks every
' distinct item (or, with CheckBox2 ticked, every color of the chosen item), placing each value in
' the combo box so the shared queries pick it up. For each value it merges and sorts the distinct
' dates of both tables, then per date sums issue gate passes and receipt challans into a running
' balance. Only dates from Datfrom to Datto produce rows, while earlier dates feed the carried
' balance. A light green totals row closes each item, and releaseObject frees a COM reference.
Imports MySql.Data.MySqlClient
Imports excel = Microsoft.Office.Interop.Excel



Imports System.Threading.Thread
Imports System.Drawing.Color
Imports Num2Alpha.AlphaConversion
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rows are written through the index g, which starts at 0 and is assumed to equal the position
    ''' of the row just added, so ListView1 must hold no items when this is called.
    ''' </summary>
    Function pur_date22()
        ' iotm and iotm2 record whether an issue row or a receipt row has been shown yet for the
        ' current value, and they steer how the totals row is seeded. Both are cleared for each
        ' new value in the walk.
        Dim iotm As String = False
        Dim iotm2 As String = False
        If CheckBox3.Checked = True Then
            Label4.Text = " Please Wait Material Stock Data Updatinng "
        End If
        Dim c1 As MySqlCommand = New MySqlCommand
        Dim c2 As MySqlCommand = New MySqlCommand
        Dim ic, k As Integer
        Dim uqty, date_can_add As Boolean
        ' ipqty is the running balance (issues add, receipts subtract), ispqty the issue total and
        ' topr the receipt total for the totals row.
        Dim ipqty, ispqty, topr As Decimal
        ic = 0
        ipqty = 0
        topr = 0
        move_progress()
        ispqty = 0
        Dim enq_date, item_no, uo, cond As String
        enq_date = ""
        item_no = ""
        uo = ""
        date_can_add = False
        cond = ""
        ' g is the ListView row of the next entry; z indexes imli while walking several values.
        Dim g, z As Integer
        g = 0
        z = 0


        Dim enq_dat As List(Of String) = New List(Of String)()
        Dim a4, a5 As MySqlDataReader
        Dim c3, c4, senq As String
        ' cont True means a single item or color was chosen, so the outer loop runs once;
        ' otherwise imli is filled with the values to walk.
        Dim cont As Boolean
        cont = False
        Dim imli As List(Of String) = New List(Of String)()
        ' Without CheckBox2 the walk is over items, listed from dyngissu2 only, so an item that
        ' only has receipts is never visited.
        If CheckBox2.Checked = False Then
            If cmbitem.Text = "" Then
                cont = False
                c3 = "select distinct(item) from dyngissu2  order by item"

                c1 = New MySqlCommand(c3, con)

                a4 = c1.ExecuteReader
                While a4.Read
                    imli.Add(a4.GetString(0))
                End While

                a4.Close()

                move_progress()

            Else
                cont = True

            End If
        Else

            ' With CheckBox2 the walk is over the colors of the item in cmbitem.
            If cmbsubitem.Text = "" Then
                cont = False
                c3 = "select distinct(color) from dyngissu2 where item = @item order by color"

                c1 = New MySqlCommand(c3, con)
                c1.Parameters.AddWithValue("@item", cmbitem.Text)
                a4 = c1.ExecuteReader
                While a4.Read
                    imli.Add(a4.GetString(0))
                End While

                a4.Close()

            Else
                cont = True

            End If
        End If

        ' Runs until imli is used up, or after one pass when cont is True.
        While (1)

            If (CheckBox2.Checked = False) Then
                If (cont = False) Then
                    ' With an empty imli this is true at once and nothing is shown.
                    If (z = imli.Count()) Then
                        cmbitem.Text = ""
                        Exit While
                    Else
                        ' The value is placed in the combo box because every query below reads its
                        ' parameters from cmbitem and cmbsubitem.
                        cmbitem.Text = imli(z)
                        enq_dat.Clear()
                        iotm = False
                        iotm2 = False
                        topr = 0
                        ipqty = 0
                        ispqty = 0
                    End If
                End If
            Else
                ' Any exception from showing the labels is ignored.
                Try


                    Label3.Visible = True
                    Label4.Visible = True

                Catch ex As Exception

                End Try
                If (cont = False) Then
                    If (z = imli.Count()) Then
                        cmbsubitem.Text = ""
                        Exit While
                    Else
                        cmbsubitem.Text = imli(z)
                        enq_dat.Clear()
                        iotm = False
                        iotm2 = False
                        topr = 0
                        ipqty = 0
                        ispqty = 0
                    End If
                End If
            End If
            ' An empty cmbsubitem collects dates across all colors of the item; otherwise only
            ' that color's dates are collected.
            If (cmbsubitem.Text = "") Then
                c3 = "select distinct(dat) from dyngissu2 where item=@item  order by dat"
            Else
                If CheckBox1.Checked = True Then


                    c3 = "select distinct(dat) from dyngissu2 where item=@item and color =@color order by dat"
                Else


                    c3 = "select distinct(dat) from dyngissu2 where item=@item and color=@color order by dat"
                End If

            End If


            c1 = New MySqlCommand(c3, con)
            c1.Parameters.AddWithValue("@item", cmbitem.Text)
            c1.Parameters.AddWithValue("@color", cmbsubitem.Text)

            a4 = c1.ExecuteReader
            While a4.Read

                date_can_add = False
                enq_date = a4.GetString(0)
                ' Only dates passing CheckGreaterMonth against "01/04/2015" and Datto are kept;
                ' the others jump to iib, which ends the loop body and reads the next row.
                If (CheckGreaterMonth("01/04/2015", enq_date) = True And CheckGreaterMonth(enq_date, Datto.Text)) Then

                Else
                    GoTo iib
                End If


                ' Marks the date addable only when it matches no entry. Example: with the list
                ' holding one date d, reading d exits with False and it is skipped.
                For ic = 0 To enq_dat.Count - 1
                    If enq_dat(ic) = enq_date Then
                        date_can_add = False
                        Exit For
                    Else
                        date_can_add = True
                    End If
                Next
                ' With an empty list the For body never runs and date_can_add stays False, so the
                ' Count = 0 test lets the first date in.
                If date_can_add = True Or enq_dat.Count = 0 Then
                    enq_dat.Add(a4.GetString(0))
                End If
iib:
            End While


            a4.Close()

            ' Receipt dates are merged into the same list, so a date found in both tables appears
            ' once.
            If (cmbsubitem.Text = "") Then
                c3 = "select distinct(dat) from dyngrec2 where item=@item order by dat"
            Else
                If CheckBox1.Checked = True Then


                    c3 = "select distinct(dat) from dyngrec2 where item=@item and color =@color order by dat"
                Else

                    c3 = "select distinct(dat) from dyngrec2 where item=@item and color =@color order by dat"
                End If

            End If
            move_progress()
            c1 = New MySqlCommand(c3, con)
            c1.Parameters.AddWithValue("@item", cmbitem.Text)
            c1.Parameters.AddWithValue("@color", cmbsubitem.Text)

            a4 = c1.ExecuteReader
            While a4.Read

                date_can_add = False
                enq_date = a4.GetString(0)
                If (CheckGreaterMonth("01/04/2015", enq_date) = True And CheckGreaterMonth(enq_date, Datto.Text)) Then

                Else
                    GoTo iib2
                End If


                For ic = 0 To enq_dat.Count - 1
                    If enq_dat(ic) = enq_date Then
                        date_can_add = False
                        Exit For
                    Else
                        date_can_add = True
                    End If
                Next
                If date_can_add = True Or enq_dat.Count = 0 Then
                    enq_dat.Add(a4.GetString(0))

                End If
iib2:
            End While


            a4.Close()

            k = 0
            ' Bubble sort that swaps any adjacent pair failing CheckGreaterMonth(earlier, later).
            ' With three dates, pass ic = 1 compares positions 0-1 and 1-2, and pass ic = 2
            ' compares 0-1 again.
            For ic = 1 To enq_dat.Count - 1
                For k = 1 To enq_dat.Count - ic

                    If (CheckGreaterMonth(enq_dat(k - 1), enq_dat(k))) Then

                    Else
                        senq = enq_dat(k)
                        enq_dat(k) = enq_dat(k - 1)
                        enq_dat(k - 1) = senq
                    End If


                Next

            Next

            ' tipqty is the quantity of the current gate pass or challan; stockqt holds the
            ' balance just before it.
            Dim tipqty, stockqt As Decimal

            tipqty = 0
            uqty = False
            stockqt = 0
            ' On each date all issues are handled before any receipt, so the balance and row order
            ' follow that order.
            For ic = 0 To enq_dat.Count - 1


                tipqty = 0

                Try
                    tipqty = 0
                    ' A name in ComboBox1 restricts every issue and receipt query to that dyrname.
                    If (cmbsubitem.Text = "") Then
                        If (ComboBox1.Text = "") Then
                            c3 = "select distinct(gpno) from dyngissu2 where item=@item  and dat=@dat order by gpno"
                        Else
                            c3 = "select distinct(gpno) from dyngissu2 where item=@item  and dat=@dat and dyrname =@dyr order by gpno"
                        End If
                    Else
                        If (ComboBox1.Text = "") Then
                            c3 = "select distinct(gpno) from dyngissu2 where item=@item and color=@color and dat=@dat order by gpno"
                        Else
                            c3 = "select distinct(gpno) from dyngissu2 where item=@item and color=@color and dat=@dat and dyrname =@dyr order by gpno"
                        End If
                    End If

                    c1 = New MySqlCommand(c3, con)
                    c1.Parameters.AddWithValue("@item", cmbitem.Text)
                    c1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    c1.Parameters.AddWithValue("@dat", enq_dat(ic))
                    c1.Parameters.AddWithValue("@dyr", ComboBox1.Text)

                    a5 = c1.ExecuteReader
                    While a5.Read
                        tipqty = 0
                        Try
                            ' The inner query uses con1 because reader a5 is still open on con;
                            ' con1 is opened and closed for each gate pass.
                            con1.Open()
                            move_progress()

                            If (cmbsubitem.Text = "") Then
                                If (ComboBox1.Text = "") Then
                                    c4 = "select * from dyngissu2 where item=@item  and dat=@dat and gpno=@no"
                                Else
                                    c4 = "select * from dyngissu2 where item=@item  and dat=@dat and gpno=@no and dyrname =@dyr"
                                End If
                            Else
                                If (ComboBox1.Text = "") Then
                                    c4 = "select * from dyngissu2 where item=@item and color=@color and dat=@dat and gpno=@no"
                                Else
                                    c4 = "select * from dyngissu2 where item=@item and color=@color and dat=@dat and gpno=@no and dyrname =@dyr"
                                End If
                            End If

                            c2 = New MySqlCommand(c4, con1)
                            c2.Parameters.AddWithValue("@item", cmbitem.Text)
                            c2.Parameters.AddWithValue("@color", cmbsubitem.Text)
                            c2.Parameters.AddWithValue("@dat", enq_dat(ic))
                            c2.Parameters.AddWithValue("@no", a5.GetString(0))
                            c2.Parameters.AddWithValue("@dyr", ComboBox1.Text)

                            a4 = c2.ExecuteReader
                            While a4.Read
                                ' Adds column 5 of each row sharing this gate pass number,
                                ' converting the text to Decimal.
                                tipqty = tipqty + a4.GetString(5)
                            End While
                            enq_date = a4.GetString(1)
                            ' Example: with a balance of 10 and an issue of 4, stockqt is 10 and
                            ' ipqty becomes 14; the issue total also grows by 4.
                            stockqt = ipqty
                            ipqty = tipqty + ipqty
                            ispqty = ispqty + tipqty

                            ' The balance was already updated above, so issues dated before
                            ' Datfrom still count toward the brought-forward balance without
                            ' producing a row.
                            If CheckGreaterMonth(Datfrom.Text, enq_date) = True And CheckGreaterMonth(enq_date, Datto.Text) Then


                                ListView1.Items.Add(a4.GetString(1))
                                ListView1.Items(g).SubItems.Add(a4.GetString(2))
                                ' Without a dyer filter the third column shows column 0; with one
                                ' it shows columns 3 and 4 joined by " # ".
                                If (ComboBox1.Text = "") Then
                                    ListView1.Items(g).SubItems.Add(a4.GetString(0))
                                Else
                                    ListView1.Items(g).SubItems.Add(a4.GetString(3) & " # " & a4.GetString(4))
                                End If
                                ' Only a shown row on the first date, before any other shown row,
                                ' gets an opening balance of 0; all later rows show stockqt.
                                If (ic = 0 And uqty = False) Then
                                    uqty = True
                                    Dim stodi As Decimal = 0
                                    ListView1.Items(g).SubItems.Add(Format(stodi, "0.000"))
                                Else
                                    ListView1.Items(g).SubItems.Add(Format(stockqt, "0.000"))
                                End If

                                ' Issue quantity goes in the issue column and 0 in the receipt
                                ' column.
                                ListView1.Items(g).SubItems.Add(tipqty)

                                ' The first shown issue, unless a receipt was shown before it, resets
                                ' the issue total to the balance brought forward plus this issue and
                                ' the receipt total to 0, so the totals row nets to the
                                ' closing balance. Example: 30 issued and 20 received before
                                ' Datfrom gives 10. A shown issue of 5 makes this 15. A later
                                ' shown receipt of 3 gives a receipt total of 3, and 15 - 3 = 12.
                                If (iotm = False) Then
                                    If (iotm2 = False) Then
                                        ispqty = stockqt + tipqty
                                        topr = 0
                                    End If
                                    iotm = True
                                End If

                                ListView1.Items(g).SubItems.Add(0)

                                ListView1.Items(g).SubItems.Add(Format(ipqty, "0.000"))
                                ' A negative balance is labelled "Cr." and zero or positive "Dr.";
                                ' for example -2.5 gives "Cr.".
                                If (ipqty < 0) Then

                                    ListView1.Items(g).SubItems.Add("Cr.")


                                Else
                                    ListView1.Items(g).SubItems.Add("Dr.")
                                End If


                                g = g + 1

                            End If


                            a4.Close()
                            con1.Close()
                        Catch ex As Exception

                            a4.Close()
                            con1.Close()
                        End Try

                    End While

                    a5.Close()

                Catch ex As Exception

                    ' A failure in the gate pass list closes a5 and moves on to the receipts of
                    ' the same date.
                    a5.Close()
                End Try
                ' Receipts are grouped by challan number chno and handled the same way as issues.
                Try
                    If (cmbsubitem.Text = "") Then
                        If (ComboBox1.Text = "") Then
                            c3 = "select distinct(chno) from dyngrec2 where item=@item and dat=@dat order by chno"
                        Else
                            c3 = "select distinct(chno) from dyngrec2 where item=@item and dat=@dat and dyrname =@dyr order by chno"
                        End If
                    Else
                        If (ComboBox1.Text = "") Then
                            c3 = "select distinct(chno) from dyngrec2 where item=@item and color=@color and dat=@dat order by chno"
                        Else
                            c3 = "select distinct(chno) from dyngrec2 where item=@item and color=@color and dat=@dat and dyrname =@dyr order by chno"
                        End If
                    End If

                    c1 = New MySqlCommand(c3, con)
                    c1.Parameters.AddWithValue("@item", cmbitem.Text)
                    c1.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    c1.Parameters.AddWithValue("@dat", enq_dat(ic))
                    c1.Parameters.AddWithValue("@dyr", ComboBox1.Text)

                    a5 = c1.ExecuteReader
                    While a5.Read
                        tipqty = 0
                        move_progress()
                        Try
                            con1.Open()
                            If (cmbsubitem.Text = "") Then
                                If (ComboBox1.Text = "") Then
                                    c4 = "select * from dyngrec2 where item=@item and dat=@dat and chno=@no"
                                Else
                                    c4 = "select * from dyngrec2 where item=@item and dat=@dat and chno=@no and dyrname =@dyr"
                                End If
                            Else
                                If (ComboBox1.Text = "") Then
                                    c4 = "select * from dyngrec2 where item=@item and color=@color and dat=@dat and chno=@no"
                                Else
                                    c4 = "select * from dyngrec2 where item=@item and color=@color and dat=@dat and chno=@no and dyrname =@dyr"
                                End If
                            End If

                            c2 = New MySqlCommand(c4, con1)
                            c2.Parameters.AddWithValue("@item", cmbitem.Text)
                            c2.Parameters.AddWithValue("@color", cmbsubitem.Text)
                            c2.Parameters.AddWithValue("@dat", enq_dat(ic))
                            c2.Parameters.AddWithValue("@no", a5.GetString(0))
                            c2.Parameters.AddWithValue("@dyr", ComboBox1.Text)

                            a4 = c2.ExecuteReader
                            While a4.Read
                                ' Receipt quantity is read from column 9.
                                tipqty = tipqty + a4.GetString(9)
                            End While
                            enq_date = a4.GetString(2)
                            ' Receipts lower the balance and raise the receipt total. Example: a
                            ' balance of 14 and a receipt of 6 leaves 8.
                            stockqt = ipqty
                            ipqty = ipqty - tipqty
                            topr = topr + tipqty
                            If CheckGreaterMonth(Datfrom.Text, enq_date) = True And CheckGreaterMonth(enq_date, Datto.Text) Then
                                ListView1.Items.Add(a4.GetString(2))
                                ListView1.Items(g).SubItems.Add(a4.GetString(3))
                                If (ComboBox1.Text = "") Then
                                    ' The third column joins column 0 or, with a dyer filter,
                                    ' column 5, with column 7.
                                    ListView1.Items(g).SubItems.Add(a4.GetString(0) & " # " & a4.GetString(7))
                                Else
                                    ListView1.Items(g).SubItems.Add(a4.GetString(5) & " # " & a4.GetString(7))
                                End If
                                If (ic = 0 And uqty = False) Then
                                    uqty = True
                                    Dim stodi As Decimal = 0
                                    ListView1.Items(g).SubItems.Add(Format(stodi, "0.000"))
                                Else
                                    ListView1.Items(g).SubItems.Add(Format(stockqt, "0.000"))
                                End If

                                ' The receipt goes in the receipt column, with 0 under issues.
                                ListView1.Items(g).SubItems.Add(0)
                                ListView1.Items(g).SubItems.Add(tipqty)

                                ' The first shown receipt, unless an issue was shown before it, sets
                                ' the issue total to the brought-forward balance and the receipt
                                ' total to this receipt alone.
                                If (iotm2 = False) Then
                                    If (iotm = False) Then
                                        ispqty = stockqt
                                        topr = tipqty
                                    End If
                                    iotm2 = True
                                End If

                                ListView1.Items(g).SubItems.Add(Format(ipqty, "0.000"))
                                If (ipqty < 0) Then

                                    ListView1.Items(g).SubItems.Add("Cr.")


                                Else
                                    ListView1.Items(g).SubItems.Add("Dr.")
                                End If

                                g = g + 1

                            End If




                            a4.Close()
                            con1.Close()
                        Catch ex As Exception

                            a4.Close()
                            con1.Close()
                        End Try


                    End While

                    a5.Close()

                Catch ex As Exception

                    ' A failure in the challan list closes a5 and moves on to the next date.
                    a5.Close()


                End Try

            Next

            Dim amt As Decimal = 0

            ' The totals row is dated with Datto and shows the issue total, the receipt total and
            ' their difference.
            ListView1.Items.Add(Datto.Text)
            ListView1.Items(g).SubItems.Add("Total")
            ' The label column names the item, or the color when walking colors.
            If (CheckBox2.Checked = False) Then
                ListView1.Items(g).SubItems.Add(cmbitem.Text)
            Else

                ListView1.Items(g).SubItems.Add(cmbsubitem.Text)
            End If
            ListView1.Items(g).SubItems.Add("--")
            ListView1.Items(g).SubItems.Add(ispqty)

            ListView1.Items(g).SubItems.Add(topr)
            ' Format rounds the difference to three decimals as text, which is turned back into
            ' Decimal; for example 12.3456 becomes 12.346.
            amt = Format(ispqty - topr, "0.000")

            ListView1.Items(g).SubItems.Add(amt)
            If (amt < 0) Then

                ListView1.Items(g).SubItems.Add("Cr.")

            Else
                ListView1.Items(g).SubItems.Add("Dr.")
            End If


            ListView1.Items(g).BackColor = LightGreen
            ' With CheckBox3 ticked the closing balance of each value is written back as stock.
            If (CheckBox3.Checked = True) Then
                Dim unite As String
                unite = "Kg."


                ' The stock of the existing row for this material and sub-material is set to amt.
                Dim inserting2 As String = ("update materials set quantity=@qty where material=@item and submaterial=@color")
                Dim cmd4 As MySqlCommand = New MySqlCommand(inserting2, con)
                ' The quantity is passed as the text of amt.
                cmd4.Parameters.AddWithValue("@qty", CStr(amt))
                cmd4.Parameters.AddWithValue("@item", cmbitem.Text)
                cmd4.Parameters.AddWithValue("@color", cmbsubitem.Text)
                cmd4.ExecuteNonQuery()

                ' Failures on materials2 are shown to the user; materials has already been
                ' updated.
                Try
                    ' The materials2 row is replaced by deleting and re-inserting it; if the
                    ' delete fails the insert is still tried.
                    Dim inserting3 As String = ("delete from materials2 where material=@item and submaterial=@color")

                    Dim cmd5 As MySqlCommand = New MySqlCommand(inserting3, con)
                    cmd5.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd5.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    cmd5.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Try
                    ' The new row holds the item, the color, '0', the closing balance, then three
                    ' '0' values.
                    Dim inserting4 As String = ("insert into materials2 values(@item,@color,'0','" & amt & "','0','0','0')")

                    Dim cmd6 As MySqlCommand = New MySqlCommand(inserting4, con)
                    cmd6.Parameters.AddWithValue("@item", cmbitem.Text)
                    cmd6.Parameters.AddWithValue("@color", cmbsubitem.Text)
                    cmd6.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try


                Label4.Text = " DATA UPDATED SUCCESFULLY "
            End If

            ' A single chosen value needs only one pass.
            If cont = True Then
                Exit While
            End If

            ' Totals are cleared before the next value; the other accumulators are reset when the
            ' next value is taken.
            topr = 0
            ispqty = 0

            z = z + 1
            ' Moves g past the totals row, which was added at index g without advancing it.
            g = g + 1
        End While
    End Function

    ''' <summary>
    ''' Printing is handed to print().
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        print()

    End Sub


    ''' <summary>
    ''' Releases the COM reference held by obj; any exception from the release is swallowed, and the
    ''' Finally block forces a garbage collection in every case.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

End Class
