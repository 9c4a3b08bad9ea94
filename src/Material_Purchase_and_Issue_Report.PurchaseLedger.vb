' Builds a date-ordered stock ledger in ListView1 for a material, or for one submaterial of it,
' from five movement tables read over MySQL, and can write the closing balance back to the
' materials tables. pur_date first picks between one chosen name and a loop over every name. It
' then gathers the distinct movement dates, sorts them, and walks each date through
' purchasematerial, dyngissu, issuedmaterial, dyngrec and creditmaterial in that order while
' keeping a running balance. Every query gets its values from AddReportParameters, which reads the
' combo boxes at call time, so in loop mode the combo text set for each name steers all later
' queries. Nested reads use the separate connections con1 and con3 because the outer reader on con
' stays open, and a MySQL connection serves one open reader at a time.
Imports MySql.Data.MySqlClient
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no Return statement, so it returns Nothing; its results are the rows added to ListView1
    ''' and, with CheckBox3 checked, the updated stock rows.
    ''' </summary>
    Function pur_date()
        ' Only the status text is set here; the stock write-back itself runs after the total row
        ' for each name is built.
        If CheckBox3.Checked = True Then
            Label4.Text = " Please Wait Material Stock Data Updatinng "
        End If

        Dim q1 As String


        Dim cmd, icmd As New MySqlCommand
        Dim dr, idr As MySqlDataReader
        Dim j, x, srlno, lineno, icount, icount1 As Integer
        Dim openbal, qty As String
        Dim opbal, openbal1, iss, rec, clos, clos1, vdate, opbal1, q, lwt, inptotal, qtyrec, depduty, qtyiss, unit, tq1, tq2, tq3, empname, iss_rec, mr, scalc As String
        Dim a As Boolean


        Dim apdc As Decimal = 0.0
        ' stk accumulates every quantity that lowers the balance (dyngissu and issuedmaterial) for
        ' the current name, including rows dated before Datfrom.
        Dim stk As Decimal = 0.0
        Dim stk2 As Decimal = 0.0
        ' totstk accumulates every quantity that raises the balance (purchasematerial, dyngrec and
        ' creditmaterial) for the current name, including rows dated before Datfrom.
        Dim totstk As Decimal = 0.0
        ' cmp is the running balance shown in the last column. It moves in date order over every
        ' kept date, so documents earlier than Datfrom add no row but still shape the opening
        ' value of the first visible row.
        Dim cmp As Decimal = 0.0
        Dim vno As String = ""
        Dim wono As String = ""
        Dim chno As String = ""
        Dim slipno As String = ""
        Dim gpno As String = ""
        Dim rate As String = ""
        Dim c As Decimal
        move_progress()
        Dim d As Decimal = 0.0
        Dim dt As String = ""
        Dim issdt As String = ""
        Dim recdt As String = ""


        Dim itemfound As Boolean = False
        Dim supname As String = ""
        ' sno is the index of the next ListView1 row. Each row is filled through Items(sno) right
        ' after Items.Add, so this assumes ListView1 was empty when the function began.
        Dim sno As Integer = 0
        Dim not_print As Integer = 0


        ' datns collects each movement date once, across all five tables, for the current name.
        Dim datns As New List(Of String)
        ' allowprint True means one name was chosen and the function ends after a single pass;
        ' False means every name in grtlist is reported in turn.
        Dim allowprint As Boolean = False
        ' grtlist holds the names to loop over; it stays empty when a single name is chosen.
        Dim grtlist As New List(Of String)

        ' With CheckBox2 unchecked the report is per material; with it checked, per submaterial
        ' within the material in cmbitem.
        If CheckBox2.Checked = False Then
            If cmbitem.Text = "" Then
                allowprint = False
                ' An empty cmbitem selects loop mode over every distinct material, in name order.
                q1 = "select distinct(material) from materials  order by material"
                cmd = New MySqlCommand(q1, con)
                dr = cmd.ExecuteReader
                While dr.Read
                    grtlist.Add(dr.GetString(0))
                End While
                dr.Close()
                move_progress()


            Else
                allowprint = True

            End If


        Else


            If cmbsubitem.Text = "" Then
                allowprint = False
                ' With no submaterial chosen, the loop covers the submaterials of the material
                ' already in cmbitem, so cmbitem must hold a material for this list to be filled.
                q1 = "select distinct(submaterial) from materials where material= @item order by submaterial"
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, "", "")
                dr = cmd.ExecuteReader
                While dr.Read
                    grtlist.Add(dr.GetString(0))
                End While
                dr.Close()


            Else
                allowprint = True

            End If
        End If


        ' dc is the position in grtlist of the name being reported.
        Dim dc As Integer = 0
11:
        ' Loop head, re-entered through GoTo 11 for each name. In loop mode the combo text is set
        ' to grtlist(dc) so the following queries pick it up through AddReportParameters; once dc
        ' reaches the list count the combo is cleared and the function ends. For example, with
        ' three materials dc runs 0, 1 and 2, and the fourth entry exits.
        If CheckBox2.Checked = False Then
            If allowprint = False Then

                If dc = grtlist.Count Then
                    cmbitem.Text = ""
                    GoTo rep
                End If
                cmbitem.Text = grtlist(dc)
                ' Per-name state is reset here, but sno and ListView1 are not, so each name's rows
                ' follow the previous name's total row.
                datns.Clear()
                totstk = 0
                cmp = 0
                stk = 0



            End If

        Else
            Try
                Label3.Visible = True
                Label4.Visible = True
            Catch ex As Exception
            End Try

            If allowprint = False Then
                If dc = grtlist.Count Then
                    cmbsubitem.Text = ""
                    GoTo rep
                End If
                cmbsubitem.Text = grtlist(dc)

                datns.Clear()
                totstk = 0
                cmp = 0
                stk = 0

            End If

        End If


        ' With no submaterial, dates come from every row of the material; otherwise only from rows
        ' of that submaterial. The same split repeats for each table below.
        If cmbsubitem.Text = "" Then
            q1 = "select distinct(dat) from purchasematerial where material=@item order by dat"
        Else
            q1 = "select distinct(dat) from purchasematerial where material=@item and submaterial=@subitem order by dat"
        End If

        cmd = New MySqlCommand(q1, con)
        AddReportParameters(cmd, "", "")
        dr = cmd.ExecuteReader
        While dr.Read

            dt = dr.GetString(0)

            ' A date is kept only when both CheckGreaterMonth tests pass, bounding it by the fixed
            ' start date and Datto. Datfrom is not applied here, so earlier dates still feed the
            ' running balance.
            If CheckGreaterMonth("01/04/2010", dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
                move_progress()
            Else
                GoTo next2
            End If


            ' The first table's dates go in without a duplicate check; each later table is checked
            ' against this list.
            datns.Add(dr.GetString(0))
next2:
        End While
        dr.Close()

        ' In dyngissu the submaterial is matched against the color column.
        If cmbsubitem.Text = "" Then
            q1 = "select distinct(dat) from dyngissu where item=@item  order by dat"
        Else
            If CheckBox1.Checked = True Then
                q1 = "select distinct(dat) from dyngissu where item=@item and color =@subitem order by dat"
            Else
                q1 = "select distinct(dat) from dyngissu where item=@item and color=@subitem order by dat"
            End If
        End If

        cmd = New MySqlCommand(q1, con)
        AddReportParameters(cmd, "", "")
        dr = cmd.ExecuteReader

        While dr.Read
            a = False
            dt = dr.GetString(0)

            If CheckGreaterMonth("01/04/2010", dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
            Else
                GoTo next3
            End If
            ' Duplicate check: a ends True only if no entry matched. For example, with datns
            ' holding d1 and d2, reading d2 sets a True at d1, then False at the match, and skips
            ' the add. When datns is empty the loop does not run and a stays False, so the Count =
            ' 0 test adds the date.
            For isr = 0 To datns.Count - 1
                If datns(isr) = dt Then
                    a = False
                    GoTo next4
                End If
                a = True
            Next

next4:
            If a = True Or datns.Count = 0 Then
                datns.Add(dr.GetString(0))
            End If

next3:
        End While
        dr.Close()

        ' In dyngrec the submaterial is matched against the loss column.
        If cmbsubitem.Text = "" Then
            q1 = "select distinct(dat) from dyngrec where item=@item order by dat"
        Else
            If CheckBox1.Checked = True Then
                q1 = "select distinct(dat) from dyngrec where item=@item and loss =@subitem order by dat"
            Else
                q1 = "select distinct(dat) from dyngrec where item=@item and loss =@subitem order by dat"
            End If
        End If
        move_progress()
        cmd = New MySqlCommand(q1, con)
        AddReportParameters(cmd, "", "")
        dr = cmd.ExecuteReader

        While dr.Read
            a = False
            dt = dr.GetString(0)

            If CheckGreaterMonth("01/04/2010", dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
            Else
                GoTo next5
            End If
            For isr = 0 To datns.Count - 1
                If datns(isr) = dt Then
                    a = False
                    GoTo next6
                End If
                a = True
            Next

next6:
            If a = True Or datns.Count = 0 Then
                datns.Add(dr.GetString(0))
            End If

next5:
        End While
        dr.Close()

        Dim comp1 As String = ""

        ' Dates from issuedmaterial, with the same bounds and duplicate check as above.
        If cmbsubitem.Text = "" Then
            q1 = "select distinct(dat) from issuedmaterial where material=@item order by dat"
        Else
            q1 = "select distinct(dat) from issuedmaterial where material=@item and submaterial=@subitem order by dat"
        End If
        cmd = New MySqlCommand(q1, con)
        AddReportParameters(cmd, "", "")
        dr = cmd.ExecuteReader

        While dr.Read
            a = False
            dt = dr.GetString(0)

            If CheckGreaterMonth("01/04/2010", dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
            Else
                GoTo next7
            End If
            For isr = 0 To datns.Count - 1
                If datns(isr) = dt Then
                    a = False
                    GoTo next8
                End If
                a = True
            Next

next8:
            If a = True Or datns.Count = 0 Then
                datns.Add(dr.GetString(0))
            End If

next7:
        End While
        dr.Close()

        ' Dates from creditmaterial, the last of the five sources.
        If cmbsubitem.Text = "" Then
            q1 = "select distinct(dat) from creditmaterial where material=@item order by dat"
        Else
            q1 = "select distinct(dat) from creditmaterial where material=@item and submaterial=@subitem order by dat"
        End If
        cmd = New MySqlCommand(q1, con)
        AddReportParameters(cmd, "", "")
        dr = cmd.ExecuteReader

        While dr.Read
            a = False
            dt = dr.GetString(0)

            If CheckGreaterMonth("01/04/2010", dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
            Else
                GoTo next9
            End If
            For isr = 0 To datns.Count - 1
                If datns(isr) = dt Then
                    a = False
                    GoTo next10
                End If
                a = True
            Next

next10:
            If a = True Or datns.Count = 0 Then
                datns.Add(dr.GetString(0))
            End If

next9:
        End While
        dr.Close()
        Dim cld As Integer = 0
        Dim t, d1, d2 As String
        Dim itemfound1 As Boolean = False
        ' Bubble sort of the merged dates, needed because each table's dates arrive sorted on
        ' their own and the running balance must advance in date order. Each pass swaps neighbours
        ' whose pair fails the same CheckGreaterMonth test used for the bounds; with three dates
        ' the first pass makes two comparisons and the second makes one.
        For i2 As Integer = 1 To datns.Count - 1
            For j = 1 To datns.Count - i2
                If CheckGreaterMonth(datns(j - 1), datns(j)) = False Then
                    t = datns(j)
                    datns(j) = datns(j - 1)
                    datns(j - 1) = t
                End If
            Next

        Next


        Dim dumi As Decimal = 0
        itemfound1 = False
        Dim prevstock As Decimal = 0
        ' For each date the five movement kinds are applied in a fixed order: purchasematerial,
        ' dyngissu, issuedmaterial, dyngrec, creditmaterial. Within one date this order decides
        ' the opening and closing values shown on each row.
        For i = 0 To datns.Count - 1
            dumi = 0.0
            Try
                If cmbsubitem.Text = "" Then

                    ' A party in ComboBox1 narrows purchases by the name column; the later tables
                    ' filter the same value on dyrname or id.
                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(chno) from purchasematerial where material=@item and dat=@dat order by chno"
                    Else
                        q1 = "select distinct(chno) from purchasematerial where material=@item and dat=@dat and name =@party order by chno"
                    End If
                Else

                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(chno) from purchasematerial where material=@item and submaterial=@subitem and dat=@dat  order by chno"
                    Else
                        q1 = "select distinct(chno) from purchasematerial where material=@item and submaterial=@subitem and dat=@dat and name =@party order by chno"
                    End If
                End If
                ' The outer reader idr on con lists the document numbers; each number is then read
                ' in full on con1, because con cannot serve a second reader while idr is open.
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, datns(i), "")
                idr = cmd.ExecuteReader

                While idr.Read
                    dumi = 0.0
                    Try
                        ' con1 is opened and closed once per document number. The Catch closes
                        ' both the reader and the connection so the next Open starts from a closed
                        ' connection; the error itself is not reported.
                        con1.Open()


                        If cmbsubitem.Text = "" Then

                            If ComboBox1.Text = "" Then
                                q1 = "select * from purchasematerial where material=@item and dat=@dat and chno=@number"
                            Else
                                q1 = "select * from purchasematerial where material=@item and dat=@dat and chno=@number and name =@party"
                            End If
                        Else

                            If ComboBox1.Text = "" Then
                                q1 = "select * from purchasematerial where material=@item and submaterial=@subitem and dat=@dat and chno=@number"
                            Else
                                q1 = "select * from purchasematerial where material=@item and submaterial=@subitem and dat=@dat and chno=@number and name =@party"
                            End If
                        End If
                        icmd = New MySqlCommand(q1, con1)
                        AddReportParameters(icmd, datns(i), idr.GetString(0))
                        dr = icmd.ExecuteReader
                        While dr.Read
                            ' Column 6 is the quantity; the string is converted to Decimal using
                            ' the current culture, so all rows sharing a challan number on that
                            ' date sum into one ledger line.
                            dumi = dumi + dr.GetString(6)
                        End While
                        dt = dr.GetString(0)
                        ' prevstock keeps the balance before this document so it can be shown as
                        ' the row's opening value.
                        prevstock = cmp
                        ' Purchases raise both the running balance and the receipt total.
                        cmp = cmp + dumi
                        totstk = totstk + dumi


                        ' Only dates from Datfrom to Datto produce a visible row. For example, a
                        ' purchase of 100 before Datfrom and an issue of 40 inside the range give
                        ' one visible row with opening 100 and balance 60.
                        If CheckGreaterMonth(Datfrom.Text, dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then
                            ListView1.Items.Add(dr.GetString(0))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(9))
                            ' The third column joins two fields of the row with a '#'.
                            ListView1.Items(sno).SubItems.Add(dr.GetString(2) & "#" & dr.GetString(5))

                            ' The first visible row of a name, if it falls on the first date in
                            ' datns, takes its opening from ldqty instead of prevstock; itemfound1
                            ' makes this happen once per name.
                            If i = 0 And itemfound1 = False Then
                                itemfound1 = True
                                Dim ldqty As Decimal = 0
                                Try
                                    con3.Open()
                                    ' ldqty is summed from the name's purchases only when the
                                    ' CheckGreaterMonth test between Datfrom and the fixed start
                                    ' date passes; otherwise the opening shown is zero.
                                    If CheckGreaterMonth(Datfrom.Text, "01/04/2010") = True Then
                                        Try
                                            If cmbsubitem.Text = "" Then
                                                If ComboBox1.Text = "" Then
                                                    q1 = "select * from purchasematerial where material=@item"
                                                Else
                                                    q1 = "select * from purchasematerial where material=@item and name =@party"
                                                End If
                                            Else
                                                If ComboBox1.Text = "" Then
                                                    q1 = "select * from purchasematerial where material=@item and submaterial=@subitem"
                                                Else
                                                    q1 = "select * from purchasematerial where material=@item and submaterial=@subitem and name =@party"
                                                End If
                                            End If
                                            ' con3 is used because con still holds idr and con1
                                            ' still holds the document reader.
                                            cmd = New MySqlCommand(q1, con3)
                                            AddReportParameters(cmd, "", "")
                                            dr = cmd.ExecuteReader
                                            While dr.Read
                                                If CheckGreaterMonth(datns(i), "01/04/2010") = True Then
                                                    ldqty = ldqty + dr.GetString(6)
                                                End If

                                            End While
                                            dr.Close()
                                        Catch ex As Exception
                                            dr.Close()
                                        End Try

                                    Else
                                        ldqty = 0
                                    End If
                                    con3.Close()
                                Catch ex As Exception
                                    con3.Close()
                                End Try
                                ' Quantities are shown as text with three decimals.
                                ListView1.Items(sno).SubItems.Add(Format(ldqty, "0.000"))
                            Else
                                ListView1.Items(sno).SubItems.Add(Format(prevstock, "0.000"))
                            End If

                            ' The five quantity columns that follow are, in order: purchase,
                            ' dyngissu, issuedmaterial, dyngrec and creditmaterial. Each block
                            ' writes its total in its own column and zero in the others.
                            ListView1.Items(sno).SubItems.Add(dumi)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)

                            ' The last column is the running balance after this document.
                            ListView1.Items(sno).SubItems.Add(Format(cmp, "0.000"))
                            sno = sno + 1
                        End If
                        dr.Close()

                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()


                    End Try
                End While
                idr.Close()
            Catch ex As Exception
                idr.Close()


            End Try

            Try

                dumi = 0.0
                If cmbsubitem.Text = "" Then

                    If ComboBox1.Text = "" Then
                        ' dyngissu documents are grouped by gpno, and a party filters the dyrname
                        ' column.
                        q1 = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat order by gpno"
                    Else
                        q1 = "select distinct(gpno) from dyngissu where item=@item  and dat=@dat and dyrname =@party order by gpno"
                    End If
                Else

                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(gpno) from dyngissu where item=@item and color=@subitem and dat=@dat order by gpno"
                    Else
                        q1 = "select distinct(gpno) from dyngissu where item=@item and color=@subitem and dat=@dat and dyrname =@party order by gpno"
                    End If
                End If
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, datns(i), "")
                idr = cmd.ExecuteReader

                While idr.Read
                    dumi = 0.0
                    Try
                        con1.Open()
                        move_progress()
                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                q1 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@number"
                            Else
                                q1 = "select * from dyngissu where item=@item  and dat=@dat and gpno=@number and dyrname =@party"
                            End If
                        Else
                            If ComboBox1.Text = "" Then
                                q1 = "select * from dyngissu where item=@item and color=@subitem and dat=@dat and gpno=@number"
                            Else
                                q1 = "select * from dyngissu where item=@item and color=@subitem and dat=@dat and gpno=@number and dyrname =@party"
                            End If
                        End If


                        icmd = New MySqlCommand(q1, con1)
                        AddReportParameters(icmd, datns(i), idr.GetString(0))
                        dr = icmd.ExecuteReader
                        While dr.Read
                            ' Column 5 holds the quantity for this table.
                            dumi = dumi + dr.GetString(5)
                        End While
                        ' In this table the date is read from column 1 rather than column 0.
                        dt = dr.GetString(1)
                        prevstock = cmp
                        ' dyngissu lowers the balance and adds to the issue total stk.
                        cmp = cmp - dumi
                        stk = stk + dumi


                        If CheckGreaterMonth(Datfrom.Text, dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then

                            ListView1.Items.Add(dr.GetString(1))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(2))

                            ListView1.Items(sno).SubItems.Add(dr.GetString(0))
                            ' For this table and those after it, the first visible row shows an
                            ' opening of zero instead of prevstock.
                            If i = 0 And itemfound1 = False Then
                                itemfound1 = True
                                Dim ldqty As Decimal = 0

                                ListView1.Items(sno).SubItems.Add(Format(ldqty, "0.000"))
                            Else
                                ListView1.Items(sno).SubItems.Add(Format(prevstock, "0.000"))
                            End If
                            ListView1.Items(sno).SubItems.Add(0)
                            ' The quantity goes in the second quantity column.
                            ListView1.Items(sno).SubItems.Add(dumi)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)

                            ListView1.Items(sno).SubItems.Add(Format(cmp, "0.000"))
                            sno = sno + 1
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()


                    End Try
                End While
                idr.Close()
            Catch ex As Exception
                idr.Close()


            End Try

            Try

                dumi = 0.0
                If cmbsubitem.Text = "" Then
                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(slipno) from issuedmaterial where material=@item and dat=@dat order by slipno"
                    Else
                        ' issuedmaterial documents are grouped by slipno, and a party filters the
                        ' id column.
                        q1 = "select distinct(slipno) from issuedmaterial where material=@item and dat=@dat and id=@party order by slipno"
                    End If
                Else

                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(slipno) from issuedmaterial where material=@item and submaterial=@subitem and dat=@dat order by slipno"
                    Else
                        q1 = "select distinct(slipno) from issuedmaterial where material=@item and submaterial=@subitem and dat=@dat and id=@party order by slipno"
                    End If
                End If
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, datns(i), "")
                idr = cmd.ExecuteReader

                While idr.Read
                    dumi = 0.0

                    Try
                        con1.Open()
                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                q1 = "select * from issuedmaterial where material=@item  and dat=@dat and slipno=@number"
                            Else
                                q1 = "select * from issuedmaterial where material=@item  and dat=@dat and slipno=@number and id=@party"
                            End If
                        Else

                            If ComboBox1.Text = "" Then
                                q1 = "select * from issuedmaterial where material=@item and submaterial=@subitem and dat=@dat and slipno=@number"
                            Else
                                q1 = "select * from issuedmaterial where material=@item and submaterial=@subitem and dat=@dat and slipno=@number and id=@party"
                            End If
                        End If

                        icmd = New MySqlCommand(q1, con1)
                        AddReportParameters(icmd, datns(i), idr.GetString(0))
                        dr = icmd.ExecuteReader
                        While dr.Read
                            ' Column 7 is the quantity; this table's date sits in column 4, as
                            ' read below.
                            dumi = dumi + dr.GetString(7)
                        End While
                        dt = dr.GetString(4)
                        prevstock = cmp
                        ' Issued material lowers the balance and adds to stk.
                        cmp = cmp - dumi
                        stk = stk + dumi


                        If CheckGreaterMonth(Datfrom.Text, dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then

                            ListView1.Items.Add(dr.GetString(4))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(3))

                            ListView1.Items(sno).SubItems.Add(dr.GetString(0) & "#" & dr.GetString(6))
                            If i = 0 And itemfound1 = False Then
                                itemfound1 = True
                                Dim ldqty As Decimal = 0

                                ListView1.Items(sno).SubItems.Add(Format(ldqty, "0.000"))
                            Else
                                ListView1.Items(sno).SubItems.Add(Format(prevstock, "0.000"))
                            End If
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ' The quantity goes in the third quantity column.
                            ListView1.Items(sno).SubItems.Add(dumi)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)

                            ListView1.Items(sno).SubItems.Add(Format(cmp, "0.000"))
                            sno = sno + 1
                        End If

                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()


                    End Try
                End While
                idr.Close()
            Catch ex As Exception
                idr.Close()


            End Try

            Try
                If cmbsubitem.Text = "" Then
                    If ComboBox1.Text = "" Then
                        ' dyngrec documents are grouped by chno, and a party filters dyrname.
                        q1 = "select distinct(chno) from dyngrec where item=@item and dat=@dat order by chno"
                    Else
                        q1 = "select distinct(chno) from dyngrec where item=@item and dat=@dat and dyrname =@party order by chno"
                    End If
                Else

                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(chno) from dyngrec where item=@item and loss=@subitem and dat=@dat order by chno"
                    Else
                        q1 = "select distinct(chno) from dyngrec where item=@item and loss=@subitem and dat=@dat and dyrname =@party order by chno"
                    End If
                End If
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, datns(i), "")
                idr = cmd.ExecuteReader

                While idr.Read
                    dumi = 0.0
                    move_progress()
                    Try
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                q1 = "select * from dyngrec where item=@item and dat=@dat and chno=@number"
                            Else
                                q1 = "select * from dyngrec where item=@item and dat=@dat and chno=@number and dyrname =@party"
                            End If
                        Else
                            If ComboBox1.Text = "" Then
                                q1 = "select * from dyngrec where item=@item and loss=@subitem and dat=@dat and chno=@number"
                            Else
                                q1 = "select * from dyngrec where item=@item and loss=@subitem and dat=@dat and chno=@number and dyrname =@party"
                            End If
                        End If


                        icmd = New MySqlCommand(q1, con1)
                        AddReportParameters(icmd, datns(i), idr.GetString(0))
                        dr = icmd.ExecuteReader

                        While dr.Read
                            ' Column 9 is the quantity; column 2 holds the date.
                            dumi = dumi + dr.GetString(9)
                        End While
                        dt = dr.GetString(2)
                        prevstock = cmp
                        ' dyngrec raises the balance and adds to the receipt total totstk.
                        cmp = cmp + dumi
                        totstk = totstk + dumi


                        If CheckGreaterMonth(Datfrom.Text, dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then

                            ListView1.Items.Add(dr.GetString(2))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(3))

                            ListView1.Items(sno).SubItems.Add(dr.GetString(0))
                            If i = 0 And itemfound1 = False Then
                                itemfound1 = True
                                Dim ldqty As Decimal = 0

                                ListView1.Items(sno).SubItems.Add(Format(ldqty, "0.000"))
                            Else
                                ListView1.Items(sno).SubItems.Add(Format(prevstock, "0.000"))
                            End If
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ' The quantity goes in the fourth quantity column.
                            ListView1.Items(sno).SubItems.Add(dumi)
                            ListView1.Items(sno).SubItems.Add(0)

                            ListView1.Items(sno).SubItems.Add(Format(cmp, "0.000"))
                            sno = sno + 1
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()


                    End Try
                End While
                idr.Close()
            Catch ex As Exception
                idr.Close()


            End Try

            Try
                If cmbsubitem.Text = "" Then
                    If ComboBox1.Text = "" Then
                        ' creditmaterial documents are grouped by challan, and a party filters the
                        ' id column.
                        q1 = "select distinct(challan) from creditmaterial where material=@item and dat=@dat order by challan"
                    Else
                        q1 = "select distinct(challan) from creditmaterial where material=@item and dat=@dat and id =@party order by challan"
                    End If
                Else

                    If ComboBox1.Text = "" Then
                        q1 = "select distinct(challan) from creditmaterial where material=@item and submaterial=@subitem and dat=@dat order by challan"
                    Else
                        q1 = "select distinct(challan) from creditmaterial where material=@item and submaterial=@subitem and dat=@dat and id =@party order by challan"
                    End If
                End If
                cmd = New MySqlCommand(q1, con)
                AddReportParameters(cmd, datns(i), "")
                idr = cmd.ExecuteReader

                While idr.Read
                    dumi = 0.0
                    Try
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            If ComboBox1.Text = "" Then
                                q1 = "select * from creditmaterial where material=@item and dat=@dat and challan=@number"
                            Else
                                q1 = "select * from creditmaterial where material=@item and dat=@dat and challan=@number and id =@party"
                            End If
                        Else
                            If ComboBox1.Text = "" Then
                                q1 = "select * from creditmaterial where material=@item and submaterial=@subitem and dat=@dat and challan=@number"
                            Else
                                q1 = "select * from creditmaterial where material=@item and submaterial=@subitem and dat=@dat and challan=@number and id =@party"
                            End If

                        End If

                        icmd = New MySqlCommand(q1, con1)
                        AddReportParameters(icmd, datns(i), idr.GetString(0))
                        dr = icmd.ExecuteReader

                        While dr.Read
                            ' Column 5 is the quantity; column 2 holds the date.
                            dumi = dumi + dr.GetString(5)
                        End While
                        dt = dr.GetString(2)
                        prevstock = cmp
                        ' Credited material raises the balance and adds to totstk.
                        cmp = cmp + dumi
                        totstk = totstk + dumi


                        If CheckGreaterMonth(Datfrom.Text, dt) = True And CheckGreaterMonth(dt, Datto.Text) = True Then

                            ListView1.Items.Add(dr.GetString(2))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(8))
                            ListView1.Items(sno).SubItems.Add(dr.GetString(0) & "#" & dr.GetString(4))
                            If i = 0 And itemfound1 = False Then
                                itemfound1 = True
                                Dim ldqty As Decimal = 0

                                ListView1.Items(sno).SubItems.Add(Format(ldqty, "0.000"))
                            Else
                                ListView1.Items(sno).SubItems.Add(Format(prevstock, "0.000"))
                            End If
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ListView1.Items(sno).SubItems.Add(0)
                            ' The quantity goes in the fifth quantity column.
                            ListView1.Items(sno).SubItems.Add(dumi)

                            ListView1.Items(sno).SubItems.Add(Format(cmp, "0.000"))
                            sno = sno + 1
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()


                    End Try
                End While
                idr.Close()
            Catch ex As Exception
                idr.Close()


            End Try

        Next
        Dim closbal As Decimal = 0

        ' Total row for the name, dated Datto: stk sits under the second quantity column, totstk
        ' under the fourth, and the closing balance in the last column. Both totals include
        ' documents dated before Datfrom. sno is not advanced here; the loop tail does that.
        ListView1.Items.Add(Datto.Text)
        ListView1.Items(sno).SubItems.Add("Total")
        ' The third column names what was reported: the material, or the submaterial in
        ' submaterial mode.
        If CheckBox2.Checked = False Then

            ListView1.Items(sno).SubItems.Add(cmbitem.Text)

        Else
            ListView1.Items(sno).SubItems.Add(cmbsubitem.Text)
        End If

        ListView1.Items(sno).SubItems.Add("--")
        ListView1.Items(sno).SubItems.Add("--")
        ListView1.Items(sno).SubItems.Add(stk)
        ListView1.Items(sno).SubItems.Add("--")

        ListView1.Items(sno).SubItems.Add(totstk)
        ListView1.Items(sno).SubItems.Add("--")
        ' closbal is totstk minus stk. For example, 100 purchased + 5 returned + 2 credited = 107,
        ' less 40 + 10 issued = 50, gives 57.000. Format returns text that is converted back into
        ' the Decimal using the current culture, so closbal is rounded to three places: 57.12345
        ' becomes 57.123.
        closbal = Format(totstk - stk, "0.000")
        ListView1.Items(sno).SubItems.Add(closbal)
        ' The total row is highlighted to set it apart from the document rows.
        ListView1.Items(sno).BackColor = Color.LightGreen

        ' With CheckBox3 checked, the stock of the stored row for this material and submaterial
        ' is set to closbal. In loop mode this happens for every name.
        If CheckBox3.Checked = True Then


            Dim qry, qry2, qry3 As String
            Dim cmd3, cmd4, cmd5 As MySqlCommand
            Dim bal As String
            bal = "Kg."
            ' The update matches on both material and submaterial, so in material mode it uses
            ' whatever text cmbsubitem holds at that moment.
            qry = "update materials set quantity=@qty where material=@item and submaterial=@subitem"

            cmd3 = New MySqlCommand(qry, con)
            AddReportParameters(cmd3, "", "")
            cmd3.Parameters.AddWithValue("@qty", CStr(closbal))
            cmd3.Parameters.AddWithValue("@unit", bal)

            cmd3.ExecuteNonQuery()


            ' Errors in the materials2 steps are shown to the user; materials has already been
            ' updated.
            Try
                ' materials2 is cleared for the pair before the insert, so a successful delete
                ' followed by the insert leaves one row holding closbal. If the delete fails, the
                ' insert still runs.
                qry3 = "delete from materials2 where material=@item and submaterial=@subitem"
                cmd5 = New MySqlCommand(qry3, con)
                AddReportParameters(cmd5, "", "")

                cmd5.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Try
                ' Only @item, @subitem and @qty come from the ledger; the other values are fixed
                ' literals.
                qry2 = "insert into materials2 values(@item,@subitem,'0',@qty,'0','0','0')"
                cmd4 = New MySqlCommand(qry2, con)
                AddReportParameters(cmd4, "", "")
                cmd4.Parameters.AddWithValue("@qty", CStr(closbal))

                cmd4.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


            ' Shown after the write-back even when a materials2 step raised an error.
            Label4.Text = " DATA UPDATED SUCCESFULLY "
        End If



        ' Single-name mode ends after one pass. In loop mode the totals are reset, dc moves to the
        ' next name, and control jumps back to label 11.
        If allowprint = True Then
            GoTo rep
        End If
        totstk = 0
        stk = 0
        dc = dc + 1

        ' The total row sits at index sno without having advanced it, so this step keeps the next
        ' name from writing into it.
        sno = sno + 1

        GoTo 11

' Exit point for both modes, reached after a single pass or once grtlist is used up.
rep:
    End Function

    ''' <summary>
    ''' Binds the same five parameters to every command, whether or not its SQL uses them. item,
    ''' subitem and party are read from the combo boxes at call time; dat and number come from the
    ''' caller, with empty strings where a query has no date or document filter.
    ''' </summary>
    Private Sub AddReportParameters(ByVal command As MySqlCommand, ByVal dat As String, ByVal number As String)
        command.Parameters.AddWithValue("@item", cmbitem.Text)
        command.Parameters.AddWithValue("@subitem", cmbsubitem.Text)
        command.Parameters.AddWithValue("@party", ComboBox1.Text)
        command.Parameters.AddWithValue("@dat", dat)
        command.Parameters.AddWithValue("@number", number)
    End Sub

End Class
