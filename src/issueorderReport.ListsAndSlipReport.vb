' Fills the lookup combos of an issue-order report form from the issueorder table, and builds a
' list of issued against received quantities, areas and weights per tno for one id and slip. On
' load the id and osno combos are filled. Picking an id fills the slip combo, Enter in the slip
' combo fills id and date, and Enter in the id box calls showDataid. showData walks issueorder
' rows on con, runs its nested queries on con1, con2 and con3, converts each row's area by unit
' code and the two checkboxes, then appends a blank separator row and a totals row. sz and cAREA
' are not declared in these methods, so their values carry from one row to the next.
Imports MySql.Data.MySqlClient
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form


    Private Sub issueorderReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each call clears and refills only its own combo, so the order of these two calls does
        ' not matter.
        Me.loadId()
        Me.loadosno()

    End Sub
    ''' <summary>
    ''' Replaces the osno combo items with the distinct osno values, sorted. On a read error it
    ''' shows a message, and Finally closes the reader. Nothing is assigned to the result, so it
    ''' returns False.
    ''' </summary>
    Function loadosno() As Boolean
        Dim s As String = "select distinct(osno) from issueorder order by osno"
        Dim cmd As MySqlCommand = New MySqlCommand(s, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        Me.txtOrder.Items.Clear()
        Try
            While dr.Read()
                txtOrder.Items.Add(dr.GetValue(0)) 's id he id no save
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error in loading id.", MsgBoxStyle.Critical, "Error")
        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Same pattern as loadosno, but for the distinct ids, which go into txtId.
    ''' </summary>
    Function loadId() As Boolean
        Dim s As String = "select distinct(id) from issueorder order by id"
        Dim cmd As MySqlCommand = New MySqlCommand(s, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        Me.txtId.Items.Clear()
        Try
            While dr.Read()
                txtId.Items.Add(dr.GetValue(0)) 's id he id no save
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error in loading id.", MsgBoxStyle.Critical, "Error")
        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Lists the distinct slip numbers for the id currently in txtId. Errors are swallowed, so a
    ''' failure can leave the slip combo empty or partly filled.
    ''' </summary>
    Function loadSlip() As Boolean
        Dim s As String = "select distinct(slipno) from issueorder where id=@id"
        Dim cmd As MySqlCommand = New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        Try
            Me.cmbSlip.Items.Clear()
            While dr.Read()
                Me.cmbSlip.Items.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Each matching row overwrites txtOrder and txtDate, so the last row read wins. This method
    ''' also clears the slip combo's item list.
    ''' </summary>
    Function loadRecord() As Boolean
        Dim s As String = "select osno,dat from issueorder where slipno=@slipno and id=@id"
        Dim cmd As MySqlCommand = New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@slipno", Me.cmbSlip.Text)
        cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()

        Try
            Me.cmbSlip.Items.Clear()
            While dr.Read()
                Me.txtOrder.Text = dr.GetValue(0).ToString()
                Me.txtDate.Text = dr.GetValue(1).ToString()
            End While
            dr.Close()
        Catch ex As Exception

        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Looks rows up by slip alone. The date is overwritten on every row, but the id is set only
    ''' while txtId is blank. For example, rows (5, d1) then (7, d2) with a blank id leave id 5 and
    ''' date d2.
    ''' </summary>
    Function loadAllRecord() As Boolean
        Dim s As String = "select id,osno,dat from issueorder where slipno=@slipno "
        Dim cmd As MySqlCommand = New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@slipno", Me.cmbSlip.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        Try
            While dr.Read()
                If Me.txtId.Text = Nothing Then
                    Me.txtDate.Text = dr.GetValue(2).ToString()
                    Me.txtId.Text = dr.GetValue(0).ToString()
                Else
                    Me.txtDate.Text = dr.GetValue(2).ToString()

                End If


            End While
            dr.Close()
        Catch ex As Exception

        Finally
            dr.Close()
        End Try
    End Function
    Private Sub txtId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtId.KeyDown


        If e.KeyCode = Keys.Enter Then
            showDataid()
        End If
    End Sub

    Private Sub txtId_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txtId.SelectedIndexChanged
        ' In VB a String compared with Nothing using = is also true for "", so an empty selection
        ' stops here before any query runs.
        If Me.txtId.Text = Nothing Then
            Exit Sub
        End If
        loadSlip()
    End Sub

    Private Sub cmbSlip_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbSlip.KeyDown
        ' Enter fills id and date from the typed slip through loadAllRecord.
        If e.KeyCode = Keys.Enter Then
            loadAllRecord()

        End If
    End Sub

    ''' <summary>
    ''' Builds one list row per tno for the id in txtId and the slip in cmbSlip, then appends a
    ''' totals row. Any query error ends the loop, is shown, and keeps the rows built so far.
    ''' </summary>
    Function showData() As Boolean
        Dim area As String
        list.Items.Clear()
        Dim cmd As New MySqlCommand
        Dim cat1 As Decimal
        cat1 = 0
        Dim s As String = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id and slipno=@slipno "
        Dim cmd1 As MySqlCommand = New MySqlCommand(s, con)
        cmd1.Parameters.AddWithValue("@id", Me.txtId.Text)
        cmd1.Parameters.AddWithValue("@slipno", Me.cmbSlip.Text)
        ' The readers are declared up front so that Finally can close whichever ones were opened.
        Dim dr1, dr, dr2, dr3 As MySqlDataReader
        Dim k As Integer = 0
        Dim tot, bl1, e As Integer
        Try
            ' Opening a connection that is already open throws, so both are closed first and any
            ' error from closing is ignored.
            con1.Close()
            con2.Close()
        Catch ex As Exception

        End Try
        con1.Open()
        con2.Open()
        Dim cAR1, cbl2, c1, amt, twt, cat2, wt As Decimal
        amt = 0
        cbl2 = 0
        wt = 0
        c1 = 0
        cAR1 = 0
        twt = 0
        cat2 = 0
        Try

            ' MySQL Connector/NET allows one open reader per connection. dr1 holds con for the
            ' whole outer loop, so every nested query uses con1, con2 or con3.
            dr1 = cmd1.ExecuteReader()
            While dr1.Read
                ' The tno values are read in full and con3 is closed before the inner loop, so
                ' con3 is free again for the paymode lookup.
                Dim tnoArr As New List(Of Integer)
                Dim sbl, ebl, cat, dg, bl2, c2, bl3 As Integer
                sbl = 0
                ebl = 0
                cat = 0
                dg = 0
                bl2 = 0
                c2 = 0
                bl3 = 0
                con3.Open()
                Dim s1 As String = "select distinct(tno) from issueorder where id=@id and slipno=@slipno and osno=@osno "
                Dim cmdtno As MySqlCommand = New MySqlCommand(s1, con3)
                cmdtno.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmdtno.Parameters.AddWithValue("@slipno", dr1.GetValue(3))
                cmdtno.Parameters.AddWithValue("@osno", dr1.GetValue(0))
                Dim drtno As MySqlDataReader = cmdtno.ExecuteReader
                While drtno.Read
                    tnoArr.Add(drtno.GetValue(0))
                End While
                drtno.Close()
                con3.Close()
                For a1 As Integer = 0 To tnoArr.Count - 1
                    ' dg and bl2 restart for each tno, but cat does not, so cat counts rows across
                    ' every tno of this outer row.
                    dg = 0
                    bl2 = 0
                    sbl = dr1.GetValue(5)
                    sz = ""
                    Dim s2 As String
                    'taking paymode
                    Try
                        ' Only the first paymode row is kept, because of Exit While. If the query
                        ' fails, sz keeps the empty value set above.
                        con3.Open()
                        s2 = "select paymode from issueorder where osno=@osno and tno=@tno"
                        cmd = New MySqlCommand(s2, con3)
                        cmd.Parameters.AddWithValue("@osno", dr1.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", tnoArr(a1))
                        dr = cmd.ExecuteReader
                        While dr.Read
                            sz = dr.GetValue(0)
                            Exit While
                        End While
                        dr.Close()
                        con3.Close()
                    Catch ex As Exception
                        dr.Close()
                        con3.Close()
                    End Try

                    ' Runs on con1 while dr1 keeps con busy. Each sheetdetails row read below adds
                    ' one list row.
                    s = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmd1 = New MySqlCommand(s, con1)
                    cmd1.Parameters.AddWithValue("@osno", dr1.GetValue(0))
                    cmd1.Parameters.AddWithValue("@tno", tnoArr(a1))
                    dr = cmd1.ExecuteReader

                    While dr.Read


                        'code to add data in list view

                        list.Items.Add(dr1.GetValue(0))

                        ' Column order of each row: osno, design, color, sz, quality, then amount,
                        ' issued, received, balance, weight and ratio.
                        list.Items(k).SubItems.Add(dr.GetValue(1))
                        list.Items(k).SubItems.Add(dr.GetValue(3))
                        list.Items(k).SubItems.Add(sz)

                        list.Items(k).SubItems.Add(dr.GetValue(2))

                        'calulating area'
                        If dr1.GetValue(4) = "M" Then
                            ' The len value of the outer row picks the unit: M, F, Y or I, with
                            ' any other value treated as Piece. The area label records which unit
                            ' cAREA is in for the conversions below.
                            calculateArea(sz, "Meter")
                            area = "Sq.Mtr"
                        ElseIf dr1.GetValue(4) = "F" Then
                            calculateArea(sz, "Feet")
                            area = "Sq.Ft"
                        ElseIf dr1.GetValue(4) = "Y" Then
                            calculateArea(sz, "Yard")

                            area = "Sq.Yrd"
                        ElseIf dr1.GetValue(4) = "I" Then
                            calculateArea(sz, "Inch")

                            area = "Sq.Inch"
                        Else
                            calculateArea(sz, "Piece")
                            area = "Piece"

                        End If
                        'checking if the chkalMtr is checked or not
                        If ChkalMtr.Checked Then


                            ' With ChkalMtr checked, every unit except Piece is converted to
                            ' square meters, using 0.836 square meters per square yard.
                            If area = "Sq.Mtr" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Sq.Mtr"
                            ElseIf area = "Sq.Ft" Then
                                ' Example: 90 sq ft becomes 90 / 9 = 10 sq yd, then 10 × 0.836 =
                                ' 8.36 sq m.
                                cAREA = Format((cAREA / 9) * 0.836, "0.00")
                                area = "Sq.Mtr"
                            ElseIf area = "Sq.Inch" Then
                                ' Example: 2592 sq in becomes 2592 / 1296 = 2 sq yd, then 2 ×
                                ' 0.836 = 1.672, stored as 1.67.
                                cAREA = Format((cAREA / 1296) * 0.836, "0.00")
                                area = "Sq.Mtr"


                            ElseIf area = "Sq.Yrd" Then
                                cAREA = Format((cAREA) * 0.836, "0.00")
                                area = "Sq.Mtr"
                            ElseIf area = "Piece" Then
                                cAREA = Format(cAREA, "0.00")
                                area = "Piece"
                            End If
                        End If
                        'checking if the chkalYd is checked or not
                        If chkalYd.Checked Then
                            ' This block runs after the meter block, so with both boxes checked
                            ' the value ends in square yards. For example, 90 sq ft becomes 8.36
                            ' sq m, then 8.36 × 1.196 = 9.99856, stored as 10.00.
                            If area = "Sq.Mtr" Then
                                cAREA = Format((cAREA) * 1.196, "0.00")
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Ft" Then
                                cAREA = Format((cAREA / 9), "0.00")
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Inch" Then
                                cAREA = Format((cAREA / 1296), "0.00")
                                area = "Sq.Yrd"
                            ElseIf area = "Sq.Yrd" Then
                                cAREA = Format((cAREA), "0.00")
                                area = "Sq.Yrd"
                            ElseIf area = "Pcs" Then
                                cAREA = Format((cAREA), "0.00")
                                area = "Pcs"
                            End If

                        End If


                        ' Format returns text rounded to three places, and the assignment converts
                        ' it back into cAREA.
                        cAREA = Format(cAREA, "0.000")

                        con3.Open()
                        s = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and slipno=@slipno "
                        cmd1 = New MySqlCommand(s, con2)
                        cmd1.Parameters.AddWithValue("@osno", dr1.GetValue(0))
                        cmd1.Parameters.AddWithValue("@tno", tnoArr(a1))
                        cmd1.Parameters.AddWithValue("@slipno", dr1.GetValue(3))
                        ' Sums the issued quantity for this osno, tno and slip into dg. The query
                        ' runs on con2 because con1 still carries dr.
                        dr3 = cmd1.ExecuteReader

                        While dr3.Read
                            'inner while

                            'iner loop to calculate  total ton issue order
                            dg = dg + dr3.GetValue(0)
                            'to  take quantity
                            ebl = dr3.GetValue(1)
                            ' This count drives the outer-row skip after the tno loop.
                            cat = cat + 1

                        End While
                        c1 = 0

                        dr3.Close()
                        con3.Close()
                        ' Example: an area of 8.36 with dg = 3 gives c1 = 25.08. Any conversion
                        ' error leaves c1 at the 0 set above.
                        Try
                            'sub for calculating cumulative amut
                            c1 = cAREA * dg
                            c1 = Format(c1, "0.00")

                        Catch ex As Exception

                        End Try

                        ' The amount and the issued quantity go into their columns and into the
                        ' running totals amt and tot.
                        list.Items(k).SubItems.Add(c1)
                        amt = (amt + c1)
                        list.Items(k).SubItems.Add(dg)
                        tot = tot + dg

                        ' The received values are reset for each row, so a tno with no received
                        ' rows shows 0.
                        wt = 0
                        bl2 = 0
                        cAR1 = 0

                        ' Sums the received quantity into bl2 and the weight into wt for the same
                        ' osno, tno and slip. con2 is reused here because dr3 is already closed.
                        s = "select quantity,weight from recieved where osno=@osno and tno=@tno and slipno=@slipno "
                        cmd1 = New MySqlCommand(s, con2)
                        cmd1.Parameters.AddWithValue("@osno", dr1.GetValue(0))
                        cmd1.Parameters.AddWithValue("@tno", tnoArr(a1))
                        cmd1.Parameters.AddWithValue("@slipno", dr1.GetValue(3))

                        Try
                            dr2 = cmd1.ExecuteReader
                            'inner while
                            While dr2.Read


                                'iner loop to calculate  total ton issue order

                                bl2 = bl2 + dr2.GetValue(0)
                                'to  take quantity
                                wt = wt + dr2.GetValue(1)

                            End While
                            list.Items(k).SubItems.Add(bl2)
                            bl1 = (bl1 + bl2)
                            twt = (twt + wt)

                            ' Example: 3 issued and 1 received give a balance of 2, which is also
                            ' added to e.
                            c2 = dg - bl2

                            dr2.Close()

                            e = e + c2

                            'code to cumulative qq
                            list.Items(k).SubItems.Add(c2)
                        Catch ex As Exception
                            If dr2 IsNot Nothing Then dr2.Close()
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                            ' If the received query fails, the error is shown, received shows as 0
                            ' and the balance equals the full issued quantity.
                            list.Items(k).SubItems.Add(bl3)
                            c2 = dg - bl3
                            list.Items(k).SubItems.Add(c2)


                        End Try
                        ' cAR1 is the area of the received pieces, for example 8.36 × 1 = 8.36. It
                        ' is accumulated into cbl2 for the totals ratio.
                        Try
                            'sub for calculating cumulative amut
                            cAR1 = cAREA * bl2
                            cAR1 = Format(cAR1, "0.00")

                        Catch ex As Exception

                        End Try

                        cbl2 = (cbl2 + cAR1)

                        list.Items(k).SubItems.Add(wt)
                        Try
                            ' Weight per received area, for example 12 / 8.36 = 1.435…, stored as
                            ' 1.44. When nothing is received, cAR1 is 0, the Decimal division
                            ' throws, and the ratio becomes 0.
                            cat1 = wt / cAR1
                            cat1 = Format(cat1, "0.00")
                        Catch ex As Exception
                            cat1 = 0
                        End Try


                        list.Items(k).SubItems.Add(cat1)

                    End While
                    ' The reader is closed before the next tno so that con1 can run the next
                    ' sheetdetails query.
                    dr.Close()

                    ' k moves to the row to be added next, so a tno without a sheetdetails row
                    ' adds no row and shifts nothing. Items(k) addresses the row just added only
                    ' while each tno yields at most one sheetdetails row.
                    k = list.Items.Count

                Next

                ' Skips the rest of this osno's rows in the outer reader. cat counts the issueorder
                ' rows already summed for this osno and slip, the current row among them, so those
                ' rows are not listed again as new outer rows.
                For b2 As Integer = 0 To cat - 2 'j loop here


                    ' With cat = 3 the loop runs for b2 = 0 and 1, consuming two more outer rows.
                    ' With cat at 0 or 1 it does not run.
                    dr1.Read()
                Next
            End While
            dr1.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Closing everything here, on success or error, lets the next call's close-then-open
            ' sequence start from closed connections.
            If dr IsNot Nothing Then dr.Close()
            If dr2 IsNot Nothing Then dr2.Close()
            If dr1 IsNot Nothing Then dr1.Close()
            con1.Close()
            con2.Close()
            con3.Close()
        End Try


        ' The separator row has the item plus ten blank subitems, matching the eleven columns of a
        ' data row.
        Dim j1 As Integer = list.Items.Count

        list.Items.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")

        list.Items(j1).SubItems.Add("")

        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        j1 = j1 + 1


        ' The totals row lines up with the data columns: "Total: " sits under quality, then amt,
        ' tot, bl1, e and twt fall under amount, issued, received, balance and weight.
        list.Items.Add("")

        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")
        list.Items(j1).SubItems.Add("")

        list.Items(j1).SubItems.Add("Total: ")

        list.Items(j1).SubItems.Add(amt)
        list.Items(j1).SubItems.Add(tot)

        list.Items(j1).SubItems.Add(bl1)
        list.Items(j1).SubItems.Add(e)
        list.Items(j1).SubItems.Add(twt)

        Try
            ' The overall ratio divides total weight by total received area rather than averaging
            ' the row ratios, for example 24 / 16.72 = 1.435…, stored as 1.44. A zero cbl2 throws
            ' and gives 0.
            cat2 = twt / cbl2
            cat2 = Format(cat2, "0.00")
        Catch ex As Exception
            cat2 = 0
        End Try


        list.Items(j1).SubItems.Add(cat2)

    End Function
End Class
