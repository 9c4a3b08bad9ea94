' Builds a report in ListView3 of every finishing entry for one order and finishing type whose
' issue date falls between the two date pickers. It first finds the finishing table for the chosen
' type. It then collects the matching issue dates and sorts them with CheckGreaterMonth. Next it
' reads each date's rows and looks up each bale in rawstock, or in finishedstock when rawstock has
' none. It ends with a highlighted totals row. The size and piece-value columns depend on the
' finishing type, and area-based types share the cAREA value set by calculateArea.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and reads its inputs from cmbfntyp, cmbodrno, Datfrom, Datto and cmbid.
    ''' It runs queries on con without opening it, so con must already be open, or ExecuteReader
    ''' throws.
    ''' </summary>
    Function lod_by_odr_type()
        ' finishing incoming list
        Dim succ As Boolean
        ' n totals the piece values shown in the second-to-last numeric column, and n1 totals the
        ' size column (column 11, or the computed area).
        Dim n As Decimal = 0
        Dim n1 As Decimal = 0
        Dim finishincmd As New MySqlCommand
        Dim cmd As New MySqlCommand
        ' Clearing first keeps the running counter j equal to the index of the row just added,
        ' which every SubItems call relies on.
        ListView3.Items.Clear()

        succ = False
        Dim dat As New List(Of String)
        Dim j, t As Integer
        Dim a As Integer
        Dim temp As String
        Dim tname As String = ""
        Dim sql, sql1 As String
        Dim reada As MySqlDataReader

        ' If several rows match, the last one read wins. If none match, tname stays empty and the
        ' next query has no table name.
        sql = "select tablename from finishingtype where finishingname=@finishingname"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@finishingname", cmbfntyp.Text)
        reada = cmd.ExecuteReader
        While reada.Read
            tname = "finishing" & reada.GetString(0)
        End While
        reada.Close()
        cmd = New MySqlCommand
        j = 0
        t = 0

        ' A table name cannot be a command parameter, so it is joined into the SQL text. Its value
        ' comes from the finishingtype lookup above.
        sql = "select distinct(issuedat) from " & tname & " where osno=@osno order by issuedat"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        reada = cmd.ExecuteReader
        While reada.Read


            ' A date is kept only when CheckGreaterMonth returns True for both the (from, date)
            ' pair and the (date, to) pair. Because And does not short-circuit, both calls always
            ' run.
            If CheckGreaterMonth(Datfrom.Text, reada.GetValue(0)) = True And CheckGreaterMonth(reada.GetValue(0), Datto.Text) = True Then
                dat.Add(reada.GetString(0))
            End If

        End While
        reada.Close()

        ' Bubble sort: each pass swaps neighbours for which CheckGreaterMonth(previous, next) is
        ' False. With zero or one date the outer loop does not run.
        For j = 1 To dat.Count - 1
            For t = 1 To dat.Count - j
                If CheckGreaterMonth(dat(t - 1), dat(t)) = False Then


                    temp = dat(t)
                    dat(t) = dat(t - 1)
                    dat(t - 1) = temp
                End If
            Next t
        Next j
        j = 0
        t = 0
        ' One query per date, so rows appear grouped by issue date in the sorted order.
        For a = 0 To dat.Count - 1


            Dim pcs1 As Decimal = 0
            succ = False
            sql = "select * from " & tname & " where osno=@osno and issuedat=@issuedat"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
            cmd.Parameters.AddWithValue("@issuedat", dat(a))
            reada = cmd.ExecuteReader

            While reada.Read


                temp = ""

                ' Column 6 becomes the item text and column 2 becomes the first subitem. Column 2
                ' is also kept as the bale number for the stock lookup.
                ListView3.Items.Add(reada.GetString(6))
                ListView3.Items(j).SubItems.Add(reada.GetString(2))
                temp = reada.GetString(2)


                ' The second connection is needed because reada still holds con for reading, and
                ' MySQL Connector allows one open reader per connection. Open failures are ignored
                ' because con1 may already be open.
                Try
                    con1.Open()
                Catch ex As Exception
                End Try

                sql1 = "select * from rawstock where baleno=@baleno"

                finishincmd = New MySqlCommand(sql1, con1)
                finishincmd.Parameters.AddWithValue("@baleno", temp)
                ' The loop only records whether rawstock returned any row for this bale.
                Dim rd1 As MySqlDataReader = finishincmd.ExecuteReader
                While rd1.Read
                    succ = True
                End While
                ' When rawstock has no row for the bale, finishedstock is queried instead on the
                ' same connection.
                If succ = False Then
                    rd1.Close()
                    sql1 = "select * from finishedstock where baleno=@baleno"
                    cmd = New MySqlCommand(sql1, con1)
                    cmd.Parameters.AddWithValue("@baleno", temp)
                    rd1 = cmd.ExecuteReader

                    While rd1.Read


                    End While
                    succ = False
                End If


                ' Reset so the next row's rawstock check starts from False.
                succ = False
                Try


                    ' Columns 2, 3 and 5 of the stock reader fill three cells. If any read throws,
                    ' the catch fills all three with "-", so the row keeps its width either way.
                    ListView3.Items(j).SubItems.Add(rd1.GetString(2))

                    ListView3.Items(j).SubItems.Add(rd1.GetString(3))

                    ListView3.Items(j).SubItems.Add(rd1.GetString(5))

                    rd1.Close()
                    ' con1 is closed on both paths, so it is reopened for every row.
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(j).SubItems.Add("-")


                    ListView3.Items(j).SubItems.Add("-")
                    ListView3.Items(j).SubItems.Add("-")

                    rd1.Close()
                    con1.Close()

                End Try

                ' The cell count before the size pair lets the catch below add only the cells
                ' still missing.
                Dim nCells As Integer = ListView3.Items(j).SubItems.Count
                Try


                    ' The six named types all show columns 10 and 11 and add column 11 to n1. The
                    ' string is implicitly converted to Decimal, so "2.5" adds 2.5.
                    If cmbfntyp.Text = "BINDING" Then

                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)

                    ElseIf cmbfntyp.Text = "KHATTI" Then

                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)

                    ElseIf cmbfntyp.Text = "CHARA" Then
                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)


                    ElseIf cmbfntyp.Text = "CHUNAN" Then
                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)

                    ElseIf cmbfntyp.Text = "THOKAI" Then
                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)
                    ElseIf cmbfntyp.Text = "REPAIR" Then
                        ListView3.Items(j).SubItems.Add(reada.GetString(10))
                        ListView3.Items(j).SubItems.Add(reada.GetString(11))
                        n1 = n1 + reada.GetString(11)
                    Else
                        ' Any other type shows column 10 and an area computed from it. The unit
                        ' comes from column 4: "M" means meters, "F" means feet, and anything else
                        ' means yards.
                        ListView3.Items(j).SubItems.Add(reada.GetString(10))

                        If reada.GetString(4) = "M" Then
                            calculateArea(reada.GetString(10), "Meter")
                            ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf reada.GetString(4) = "F" Then
                            calculateArea(reada.GetString(10), "Feet")
                            ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(reada.GetString(10), "Yard")
                            ListView3.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                        ' n1 adds the area rounded to two decimals: a cAREA of 3.456 shows "3.46"
                        ' and adds 3.46.
                        n1 = n1 + Format(cAREA, "0.00")
                    End If
                Catch ex As Exception
                    ' These placeholders fill the two cells the failing step did not add, which keeps
                    ' the later columns in the same positions.
                    If ListView3.Items(j).SubItems.Count < nCells + 1 Then ListView3.Items(j).SubItems.Add("")
                    If ListView3.Items(j).SubItems.Count < nCells + 2 Then ListView3.Items(j).SubItems.Add("-")
                End Try

                ' GetValue(...).ToString() gives empty text for a null column instead of throwing
                ' as GetString would.
                ListView3.Items(j).SubItems.Add(reada.GetValue(14).ToString())
                ListView3.Items(j).SubItems.Add(reada.GetValue(12).ToString())

                ListView3.Items(j).SubItems.Add(reada.GetValue(15).ToString())
                ' Piece value is size times column 12. For example, column 11 "2.5" and column 12
                ' "4" give 10, shown as "10.00".
                If cmbfntyp.Text = "BINDING" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        ' When column 3 equals 1, the row shows "0" and is not counted in trec or
                        ' n. Otherwise the value is shown, trec is incremented, and n grows by the
                        ' rounded value.
                        If reada.GetString(3) = 1 Then
                            ListView3.Items(j).SubItems.Add("0")
                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            ' trec is a class-level counter, not a local, and it supplies the
                            ' received count in the totals row.
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ' On a conversion failure an empty cell is added, so the later columns
                        ' keep their positions.
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try
                ElseIf cmbfntyp.Text = "KHATTI" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        If reada.GetString(3) = 1 Then
                            ListView3.Items(j).SubItems.Add("0")

                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try

                ElseIf cmbfntyp.Text = "CHARA" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        If reada.GetString(3) = 1 Then
                            ListView3.Items(j).SubItems.Add("0")
                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try
                ElseIf cmbfntyp.Text = "CHUNAN" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        If reada.GetString(3) = 1 Then
                            ListView3.Items(j).SubItems.Add("0")

                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try
                ElseIf cmbfntyp.Text = "THOKAI" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        If reada.GetString(3) = 1 Then

                            ListView3.Items(j).SubItems.Add("0")

                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try
                ElseIf cmbfntyp.Text = "REPAIR" Then
                    Try


                        pcs1 = reada.GetString(11) * reada.GetString(12)
                        If reada.GetString(3) = 1 Then

                            ListView3.Items(j).SubItems.Add("0")

                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try

                Else

                    Try


                        ' Area types multiply by cAREA, which the same row's calculateArea call
                        ' set above, instead of by column 11.
                        pcs1 = cAREA * reada.GetString(12)
                        If reada.GetString(3) = 1 Then

                            ListView3.Items(j).SubItems.Add("0")

                            n = n + 0
                        Else
                            ListView3.Items(j).SubItems.Add(Format(pcs1, "0.00"))
                            trec = trec + 1
                            n = n + Format(pcs1, "0.00")

                        End If

                    Catch ex As Exception
                        ListView3.Items(j).SubItems.Add("")
                        n = n + 0
                    End Try
                End If


                ' The last two cells are the cmbid selection and column 7 of the finishing row.
                ListView3.Items(j).SubItems.Add(cmbid.Text)
                ListView3.Items(j).SubItems.Add(reada.GetString(7))

                ' j tracks the row index, and t counts every issued row across all dates for the
                ' totals row.
                j = j + 1
                t = t + 1
            End While
            reada.Close()
        Next a
        ' Once the loops finish, j equals the item count, so it indexes this new totals row.
        ListView3.Items.Add("-")
        ListView3.Items(j).BackColor = Color.LightSkyBlue
        ListView3.Items(j).SubItems.Add("Tot.Pcs")
        ListView3.Items(j).SubItems.Add("Isu." & t)
        ListView3.Items(j).SubItems.Add("Rec." & trec)
        ' In VB, & binds looser than -, so this is "Bal." & (t - trec). For example, t = 5 and
        ' trec = 3 give "Bal.2".
        ListView3.Items(j).SubItems.Add("Bal." & t - trec)
        ListView3.Items(j).SubItems.Add("-")
        ' The two totals go into the size column (n1) and the piece-value column (n), and "-"
        ' fills the cells in between.
        ListView3.Items(j).SubItems.Add(n1)

        ListView3.Items(j).SubItems.Add("-")
        ListView3.Items(j).SubItems.Add("-")
        ListView3.Items(j).SubItems.Add("-")
        ListView3.Items(j).SubItems.Add(n)
        ListView3.Items(j).SubItems.Add("-")
        ListView3.Items(j).SubItems.Add("-")

    End Function

End Class
