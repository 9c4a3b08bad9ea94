' Builds a finishing report in ListView3 for one finishing type and one id, and adds the Button30
' handler that picks which report loader to run. lod_by_type_id first resolves the type's data
' table from finishingtype, then collects that table's distinct issue dates that fall within the
' Datfrom–Datto range and sorts them. It emits one row per record for each date, with each row's
' stock details looked up by bale number on the second connection con1. A final highlighted row
' shows the piece counts and the two running totals. The form-level counter trec must be reset
' before each run, which Button30_Click does.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are filled strictly in order, so every branch below must add the same number of
    ''' cells per row or later columns shift.
    ''' </summary>
    Function lod_by_type_id()
        ListView3.Items.Clear()
        Dim p, opr As Integer
        Dim y, y1 As Decimal
        y = 0
        y1 = 0
        Dim dlist As New List(Of String)
        Dim cmd As New MySqlCommand
        Dim flag As Boolean = False
        Dim cmd3 As New MySqlCommand
        Dim dr, dr1 As MySqlDataReader
        Dim sql As String

        Dim tablenamef As String = ""
        ' If several finishingtype rows match, the last one read wins; if none match, tablenamef
        ' stays empty, the query below fails, and the exception reaches Button30's message box.
        Dim sql1 As String = "select tablename from finishingtype where finishingname=@finishingname"
        Dim cmd2 As New MySqlCommand(sql1, con)
        cmd2.Parameters.AddWithValue("@finishingname", cmbfntyp.Text)
        Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
        While dr2.Read = True
            tablenamef = "finishing" & dr2.GetString(0)

        End While
        dr2.Close()

        ' The table name is concatenated because it comes from finishingtype, while the id and the
        ' dates go in as parameters.
        sql = "select distinct(issuedat) from " & tablenamef & " where id=@id order by issuedat"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        dr = cmd.ExecuteReader
        While dr.Read = True
            ' A date is kept only when CheckGreaterMonth holds both from Datfrom to the date and
            ' from the date to Datto.
            If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                dlist.Add(dr.GetString(0))
            End If

        End While
        dr.Close()

        ' A bubble sort using CheckGreaterMonth as the ordering test. With 4 dates, p runs 1 to 3
        ' and pass p compares adjacent pairs up to index 4-p, swapping any pair for which the test
        ' fails.
        For p = 1 To dlist.Count - 1
            For opr = 1 To dlist.Count - p
                If CheckGreaterMonth(dlist.Item(opr - 1), dlist.Item(opr)) = True Then

                Else
                    Dim tmp As String = dlist.Item(opr)
                    dlist.Item(opr) = dlist.Item(opr - 1)
                    dlist.Item(opr - 1) = tmp
                End If
            Next

        Next


        ' ctr is the index of the row being filled in ListView3, which is valid only because the
        ' list was cleared at the start; j counts issued pieces for the total row.
        Dim ctr, j, trec1 As Integer
        ctr = 0
        j = 0
        trec1 = 0

        ' flag is reset for each date and again after each row's stock lookup, so no row's result
        ' carries over to the next.
        For p = 0 To dlist.Count - 1
            flag = False
            sql = "select * from " & tablenamef & " where id=@id and issuedat=@issuedat"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", cmbid.Text)
            cmd.Parameters.AddWithValue("@issuedat", dlist.Item(p))
            dr = cmd.ExecuteReader
            ' The Finally closes the reader for this date even when a row throws, so the next
            ' date's query can open a new reader on con.
            Try
            While dr.Read = True
                Dim bno As String = ""

                ' Column 6 of the record becomes the row's first cell, and column 2 is the bale
                ' number used for the stock lookup.
                ListView3.Items.Add(dr.GetString(6))

                ListView3.Items(ctr).SubItems.Add(dr.GetString(2))
                bno = dr.GetString(2)

                ' The stock lookup uses con1 because dr still holds an open reader on con, and a
                ' MySQL connection allows only one open reader at a time. Any failure to reopen
                ' con1 is rethrown so the whole report aborts.
                Try
                    con1.Close()
                    con1.Open()
                Catch ex As Exception
                    Throw
                End Try

                Dim sql2 As String = "select * from rawstock where baleno=@baleno"
                cmd3 = New MySqlCommand(sql2, con1)
                cmd3.Parameters.AddWithValue("@baleno", bno)
                dr1 = cmd3.ExecuteReader
                ' A bale found in rawstock keeps that reader. Otherwise finishedstock is queried,
                ' and its reader is used whether or not it returned a row.
                If dr1.Read = True Then
                    flag = True
                  
                End If
                If flag = False Then
                    dr1.Close()
                    sql2 = "select * from finishedstock where baleno=@baleno"
                    cmd=new mysqlcommand(sql2,con1)
                    cmd.Parameters.AddWithValue("@baleno", bno)
                    dr1 = cmd.ExecuteReader
                    If dr1.Read = True Then
                        
                    End If
                    flag = False
                End If
                flag = False
                ' When neither table had a row, GetString throws and the catch adds three "-"
                ' cells instead, keeping the columns aligned.
                Try
                    ListView3.Items(ctr).SubItems.Add(dr1.GetString(2))
                    ListView3.Items(ctr).SubItems.Add(dr1.GetString(3))
                    ListView3.Items(ctr).SubItems.Add(dr1.GetString(5))
                    dr1.Close()
                    con1.Close()

                Catch ex As Exception
                    ListView3.Items(ctr).SubItems.Add("-")
                    ListView3.Items(ctr).SubItems.Add("-")
                    ListView3.Items(ctr).SubItems.Add("-")
                    dr1.Close()
                    con1.Close()

                End Try
                ' nCells marks the cell count before the measure and quantity cells, so the catch
                ' below can tell how many of the two were already added.
                Dim nCells As Integer = ListView3.Items(ctr).SubItems.Count
                Try
                    ' For the six named types, columns 10 and 11 are shown as stored and column 11
                    ' is added to y. Every other type gets an area computed from column 10.
                    If cmbfntyp.Text = "BINDING" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    ElseIf cmbfntyp.Text = "KHATTI" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    ElseIf cmbfntyp.Text = "CHARA" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    ElseIf cmbfntyp.Text = "CHUNAN" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    ElseIf cmbfntyp.Text = "THOKAI" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    ElseIf cmbfntyp.Text = "REPAIR" Then
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(11))
                        y = y + CDbl(dr.GetString(11))

                    Else
                        ListView3.Items(ctr).SubItems.Add(dr.GetString(10))
                        ' Column 4 selects the unit: "M" is meters, "F" is feet, and any other
                        ' value falls back to yard. cAREA is read as the result right after each
                        ' calculateArea call.
                        If dr.GetString(4) = "M" Then
                            calculateArea(dr.GetString(10), "Meter")
                            ListView3.Items(ctr).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf dr.GetString(4) = "F" Then
                            calculateArea(dr.GetString(10), "Feet")
                            ListView3.Items(ctr).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(dr.GetString(10), "Yard")
                            ListView3.Items(ctr).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                        ' y adds the rounded display value, so the total matches the sum of the
                        ' shown cells rather than the unrounded areas.
                        y = y + CDbl(Format(cAREA, "0.00"))
                    End If
                Catch ex As Exception
                    ' Pads only the missing cells. If column 10 was added before the failure, one
                    ' "-" is added; if nothing was added, "" and "-" are added.
                    If ListView3.Items(ctr).SubItems.Count < nCells + 1 Then ListView3.Items(ctr).SubItems.Add("")
                    If ListView3.Items(ctr).SubItems.Count < nCells + 2 Then ListView3.Items(ctr).SubItems.Add("-")
                End Try

                ListView3.Items(ctr).SubItems.Add(dr.GetString(14))
                ListView3.Items(ctr).SubItems.Add(dr.GetString(12))
                ListView3.Items(ctr).SubItems.Add(dr.GetString(15))
                ' netKg is quantity times column 12. For example, 2.5 × 4 shows "10.00" and adds
                ' 10.00 to y1.
                Dim netKg As Decimal = Nothing
                If cmbfntyp.Text = "BINDING" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        ' A record whose column 3 equals 1 shows 0 and is not counted in trec.
                        ' Only the other records raise trec, which drives the "Rec." and "Bal."
                        ' totals.
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If



                    Catch ex As Exception
                        ' If a column is not numeric, the cell is left blank so the column count
                        ' stays fixed, and neither y1 nor trec changes.
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                ElseIf cmbfntyp.Text = "KHATTI" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If
                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                ElseIf cmbfntyp.Text = "CHARA" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If
                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try

                ElseIf cmbfntyp.Text = "CHUNAN" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If

                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                ElseIf cmbfntyp.Text = "THOKAI" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If

                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                ElseIf cmbfntyp.Text = "REPAIR" Then
                    Try
                        netKg = CDbl(dr.GetString(11)) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If

                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                Else
                    Try
                        ' For area-based types the net uses cAREA from this row's area step. If
                        ' that step failed, cAREA still holds whatever value it had before.
                        netKg = CDbl(cAREA) * CDbl(dr.GetString(12))
                        If CDbl(dr.GetString(3)) = 1 Then
                            ListView3.Items(ctr).SubItems.Add("0")
                            y1 = y1 + 0
                        Else
                            ListView3.Items(ctr).SubItems.Add(Format(netKg, "0.00"))
                            trec = trec + 1
                            y1 = y1 + CDbl(Format(netKg, "0.00"))

                        End If

                    Catch ex As Exception
                        ListView3.Items(ctr).SubItems.Add("")
                        y1 = y1 + 0
                    End Try
                End If
                ' The selected id and column 7 close the row, after which both counters advance
                ' together.
                ListView3.Items(ctr).SubItems.Add(cmbid.Text)
                ListView3.Items(ctr).SubItems.Add(dr.GetString(7))
                ctr = ctr + 1
                j = j + 1
               
            End While
            Finally
            dr.Close()
            End Try
           
        Next

        ''---For Total:
        ListView3.Items.Add("-")
        ListView3.Items(ctr).BackColor = Color.LightSkyBlue
        ListView3.Items(ctr).SubItems.Add("Tot.Pcs")
        ListView3.Items(ctr).SubItems.Add("Isu." & j)
        ListView3.Items(ctr).SubItems.Add("Rec." & trec)
        ListView3.Items(ctr).SubItems.Add("Bal." & (j - trec))

        ListView3.Items(ctr).SubItems.Add("-")
        ' y and y1 are placed under the quantity and net columns, with "-" fillers keeping them
        ' aligned with the data rows.
        ListView3.Items(ctr).SubItems.Add(y)

        ListView3.Items(ctr).SubItems.Add("-")
        ListView3.Items(ctr).SubItems.Add("-")
        ListView3.Items(ctr).SubItems.Add("-")
        ListView3.Items(ctr).SubItems.Add(y1)
        ListView3.Items(ctr).SubItems.Add("-")
        ListView3.Items(ctr).SubItems.Add("-")


    End Function
    ''' <summary>
    ''' trec is reset first because the loaders only increment it.
    ''' </summary>
    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
        trec = 0
        ' The loader is chosen by which of order number, type and id are filled. Nothing runs when
        ' the type is empty.
        If cmbodrno.Text <> "" And cmbfntyp.Text <> "" And cmbid.Text = "" Then
            lod_by_odr_type()
        ElseIf cmbodrno.Text <> "" And cmbfntyp.Text <> "" And cmbid.Text <> "" Then
            lod_by_odr_type_id()

        ElseIf cmbodrno.Text = "" And cmbfntyp.Text <> "" And cmbid.Text = "" Then
            lod_by_type()
        ElseIf cmbodrno.Text = "" And cmbfntyp.Text <> "" And cmbid.Text <> "" Then
            ' Only this branch catches errors, showing the message instead of letting the
            ' exception leave the handler.
            Try
                lod_by_type_id()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
End Class
