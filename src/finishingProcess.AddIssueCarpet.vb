' Adds one carpet, chosen by bale number in ComboBox1, as a new row in ListView1, and keeps the
' row count in Label31 and the total area in Label36 current. fin_issue first checks for
' duplicates and required selections. It then searches stock tables in a fixed order (rawstock,
' finishedstock, tempstock, finishingstock) and stops at the first that has the bale in stock,
' copying that table's columns plus size, area, rate and source table into the new row. It then
' looks up a finishing rate for the last row added, recomputes that row's area and sums the area
' column over every row. It reads and writes form-level state (ksz, rt, cAREA, fi_type, already,
' stor_tbl), and lookupSizeAndRate must succeed before any stock query runs.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the total area of all rows in ListView1, written by fin_issue after each carpet is
    ''' added.
    ''' </summary>
    Friend WithEvents Label36 As System.Windows.Forms.Label

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Hands the form to FadeClose instead of closing it directly.
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Returns True when at least one row was added. Returns False on a duplicate carpet, on a
    ''' missing finishing type or finisher id (checked only when CheckBox2 is unchecked), when
    ''' lookupSizeAndRate fails, or when no table has the bale. Rows are appended at index n, which
    ''' starts at the current item count, so ListView1.Items(n) addresses the row just added.
    ''' </summary>
    Function fin_issue() As Boolean
        Dim cm2 As MySqlCommand
        Dim rd As MySqlDataReader
        Dim t As Integer = 0
        Dim rd2 As MySqlDataReader
        Dim tmptxt As Boolean = False
        Dim j As Integer = 0
        Dim i As Integer
        Dim q As String
        ' Comparison is on trimmed text, so " B12 " and "B12" count as the same carpet.
        For i = 0 To ListView1.Items.Count - 1 Step 1
            If Trim(ComboBox1.Text) = Trim(ListView1.Items(i).Text) Then
                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                ComboBox1.Focus()
                Return False
            End If
        Next
        ' When CheckBox2 is checked these checks are skipped, and the rate query later runs with
        ' whatever fi_type and cmbFinId hold; a Nothing fi_type is sent as "".
        If CheckBox2.Checked = False Then
            If fi_type = "" Or fi_type = Nothing Then
                MsgBox("Please Select Finishing Type", MsgBoxStyle.Information)
                listIssue.Focus()
                Return False
            End If
            If cmbFinId.Text = "" Or cmbFinId.Text = Nothing Then
                MsgBox("Please Select Finisher Id", MsgBoxStyle.Information)
                cmbFinId.Focus()
                Return False
            End If
        End If


        ' stor_tbl is cleared, then set to the name of whichever table supplies a row, so it stays
        ' empty when nothing is found.
        stor_tbl = ""
        ' lookupSizeAndRate() must pass before any lookup.
        If Not lookupSizeAndRate() Then Return False
        Dim n As Integer = ListView1.Items.Count
        Dim totalArea As Decimal = 0
        CON.Close()
        ' CON is closed and reopened before the search; every query below runs on it except the
        ' tempstock size lookup.
        CON.Open()
        Dim z2 As String
        Dim tmp3
        Dim tmp As String
        z2 = Me.ComboBox1.Text
        tmp3 = "select * from rawstock where instock='1' and baleno= @baleno"
        cm2 = New MySqlCommand(tmp3, CON)
        cm2.Parameters.AddWithValue("@baleno", z2)
        j = 0
        rd2 = cm2.ExecuteReader
        ' Read errors are swallowed by the empty Catch, so rows already added stay in the list;
        ' the reader is closed in Finally either way.
        Try
            ' Each matching row becomes one list row in a fixed layout that later code reads by
            ' index: subitem 1 is column 0, 2 is column 2 (sent as quality to the rate query), 3
            ' is column 3, 4 is column 5, 5 is column 4, 6 is size, 7 is area, 8 is rate, 9 is
            ' column 10, 10 is column 8 (the unit), 11 is the source table, 12 is "-", and 13 is
            ' column 12.
            Do While rd2.Read
                stor_tbl = "rawstock"
                tmptxt = True
                ListView1.Items.Add(rd2.GetString(1))
                ListView1.Items(n).SubItems.Add(rd2.GetString(0))
                ListView1.Items(n).SubItems.Add(rd2.GetString(2))
                ListView1.Items(n).SubItems.Add(rd2.GetString(3))

                ListView1.Items(n).SubItems.Add(rd2.GetString(5))
                ListView1.Items(n).SubItems.Add(rd2.GetString(4))
                ' VB compares a Nothing string as equal to "", so this test is True exactly when
                ' ksz is non-empty; a size in ksz then replaces the stock size in subitem 6.
                If ksz <> Nothing Or ksz <> "" Then
                    ListView1.Items(n).SubItems.Add(ksz)
                    TextBox3.Text = ksz
                Else
                    If stndsiz.Checked = True Then
                        TextBox3.Text = rd2.GetString(4)
                    End If

                    ListView1.Items(n).SubItems.Add(rd2.GetString(4))
                End If

                ' Column 8 may hold the unit as a letter or a word, and both forms map to the same
                ' word for calculateArea. A unit matching none of the six values skips the call,
                ' so the cAREA written below is whatever it already held.
                If rd2.GetValue(8) = "M" Or rd2.GetValue(8) = "Meter" Then
                    tmp = "Meter"
                    calculateArea(ksz, "Meter")
                ElseIf rd2.GetValue(8) = "F" Or rd2.GetValue(8) = "Feet" Then
                    tmp = "Feet"
                    calculateArea(ksz, "Feet")
                ElseIf rd2.GetValue(8) = "Y" Or rd2.GetValue(8) = "Yard" Then
                    tmp = "Yard"
                    calculateArea(ksz, "Yard")
                End If
                ' Area is stored with two decimals; for example, 6 becomes "6.00".
                ListView1.Items(n).SubItems.Add(Format(cAREA, "0.00"))


                ' rt is whatever rate is current when the row is read; for the last row it is
                ' replaced after the rate query below.
                ListView1.Items(n).SubItems.Add(rt)
                ListView1.Items(n).SubItems.Add(rd2.GetString(10))
                ListView1.Items(n).SubItems.Add(rd2.GetString(8))
                ListView1.Items(n).SubItems.Add("rawstock")
                ListView1.Items(n).SubItems.Add("-")

                ListView1.Items(n).SubItems.Add(rd2.GetValue(12))
                tmp = ""
                t = 1
                n = n + 1
                j = j + 1
                Label31.Text = n
            Loop
            rd2.Close()

        Catch ex As Exception
        Finally
            rd2.Close()
        End Try
        ' finishedstock is searched only when rawstock supplied no row.
        If tmptxt = False Then


            Dim tmp2
            Dim cm6 As MySqlCommand
            Dim rd5 As MySqlDataReader

            tmp2 = "select * from finishedstock where baleno= @baleno and instock='1'"
            cm6 = New MySqlCommand(tmp2, CON)
            cm6.Parameters.AddWithValue("@baleno", z2)
            j = 0
            rd5 = cm6.ExecuteReader
            Try

                Do While rd5.Read
                    stor_tbl = "finishedstock"
                    tmptxt = True
                    ListView1.Items.Add(rd5.GetString(1))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(0))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(2))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(3))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(5))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(4))
                    ' Unlike the rawstock branch, TextBox3 takes ksz here only when Checkbox1 is
                    ' checked.
                    If ksz <> Nothing Or ksz <> "" Then
                        If Checkbox1.Checked = True Then
                            TextBox3.Text = ksz
                        End If

                        ListView1.Items(n).SubItems.Add(ksz)
                    Else
                        If stndsiz.Checked = True Then
                            TextBox3.Text = rd5.GetString(4)
                        End If
                        ListView1.Items(n).SubItems.Add(rd5.GetString(4))
                    End If
                    If rd5.GetValue(8) = "Meter" Or rd5.GetValue(8) = "M" Then
                        tmp = "Meter"
                        calculateArea(ksz, "Meter")
                    ElseIf rd5.GetValue(8) = "Feet" Or rd5.GetValue(8) = "F" Then
                        tmp = "Feet"
                        calculateArea(ksz, "Feet")
                    ElseIf rd5.GetValue(8) = "Yard" Or rd5.GetValue(8) = "Y" Then
                        tmp = "Yard"
                        calculateArea(ksz, "Yard")
                    End If
                    ListView1.Items(n).SubItems.Add(Format(cAREA, "0.00"))
                    ListView1.Items(n).SubItems.Add(rt)
                    ListView1.Items(n).SubItems.Add(rd5.GetString(10))
                    ListView1.Items(n).SubItems.Add(rd5.GetString(8))
                    ListView1.Items(n).SubItems.Add("finishedstock")
                    ListView1.Items(n).SubItems.Add("-")

                    ListView1.Items(n).SubItems.Add(rd5.GetValue(12))
                    tmp = ""
                    t = 1
                    n = n + 1
                    j = j + 1
                    Label31.Text = n
                Loop
                rd5.Close()

            Catch ex As Exception
            Finally
                rd5.Close()
            End Try
        End If
        ' j counts rows added by the last query that ran, so it is nonzero when rawstock or
        ' finishedstock supplied the carpet.
        If j <> 0 Then
            Try
                Dim c As Integer
                c = ListView1.Items.Count

                ' FinsrRat chooses between a rate by quality and finishing type, and a rate that
                ' also depends on the finisher id. @fid is added in both cases and simply goes
                ' unused by the first query.
                If FinsrRat.Checked = False Then
                    q = "select * from finishingrate where qulty=@qulty and fintype=@fintype "
                Else
                    q = "select * from finisherrate where quality=@qulty and fid=@fid and fintype=@fintype "
                End If
                Dim cmd_f As New MySqlCommand(q, CON)
                ' n - 1 is the last row added, so when several stock rows match, only the last one
                ' gets its rate and area refreshed.
                cmd_f.Parameters.AddWithValue("@qulty", ListView1.Items(n - 1).SubItems(2).Text)
                cmd_f.Parameters.AddWithValue("@fid", cmbFinId.Text)
                cmd_f.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                Dim rd_f As MySqlDataReader = cmd_f.ExecuteReader()
                ' A carpet already recorded for the finisher keeps the zero rate
                ' lookupSizeAndRate gave it.
                While already = False AndAlso rd_f.Read()
                    ' If several rate rows match, the last one read wins. The rate is column 4 of
                    ' finishingrate and column 3 of finisherrate.
                    rt = rd_f.GetString(If(FinsrRat.Checked, 3, 4))
                End While
                rd_f.Close()
                ' Area is recomputed from the row's own size (subitem 6) and unit (subitem 10)
                ' rather than from ksz, then written back with the rate. Any error here is
                ' swallowed, leaving the values set during the read loop.
                calculateArea(ListView1.Items(n - 1).SubItems(6).Text, ListView1.Items(n - 1).SubItems(10).Text)
                ListView1.Items(c - 1).SubItems(7).Text = Format(cAREA, "0.00")

                ListView1.Items(c - 1).SubItems(8).Text = rt

            Catch ex As Exception

            End Try
            ' Sums subitem 7 of every row through implicit string-to-Decimal conversion. This loop
            ' has no Try, so a cell that does not convert raises an exception to the caller.
            For j = 0 To ListView1.Items.Count - 1 Step 1
                totalArea = totalArea + ListView1.Items(j).SubItems(7).Text
            Next
            Label36.Text = totalArea
            ' ksz is cleared so the next carpet uses its stock size unless a new size is set.
            ksz = ""
            Return True
        Else
            Dim pq As Boolean = False
            ' tempstock is tried next. CON1 is closed first, ignoring errors, because it is opened
            ' again for the size lookup inside the loop.
            If tmptxt = False Then
                Try
                    CON1.Close()
                Catch ex As Exception
                End Try
                Dim cm5 As MySqlCommand
                Dim rd4 As MySqlDataReader
                Dim tmp5
                tmp5 = "select * from tempstock where instock='1' and baleno=@baleno"
                cm5 = New MySqlCommand(tmp5, CON)
                cm5.Parameters.AddWithValue("@baleno", z2)
                j = 0
                rd4 = cm5.ExecuteReader
                ' Only the first tempstock row is used: the loop always exits after one pass, and
                ' rd4 stays on that row, so its remaining columns are read after the loop.
                While rd4.Read
                    stor_tbl = "tempstock"
                    pq = True
                    tmptxt = True
                    ListView1.Items.Add(rd4.GetString(1))
                    ListView1.Items(n).SubItems.Add(rd4.GetString(0))
                    ListView1.Items(n).SubItems.Add(rd4.GetString(2))
                    ListView1.Items(n).SubItems.Add(rd4.GetString(3))
                    ListView1.Items(n).SubItems.Add(rd4.GetString(5))
                    ' The size lookup runs on CON1 because rd4 still holds CON open, and a MySql
                    ' connection allows only one open reader at a time.
                    CON1.Open()
                    Dim selsize
                    Dim cmd_size As MySqlCommand
                    Dim rd_size As MySqlDataReader
                    selsize = "select distinct(siz) from rawstock where baleno=@baleno"
                    cmd_size = New MySqlCommand(selsize, CON1)
                    cmd_size.Parameters.AddWithValue("@baleno", z2)
                    rd_size = cmd_size.ExecuteReader
                    Try
                        ' The empty loop only advances to the first distinct size. When rawstock
                        ' has no row for the bale, GetString throws and the Catch falls back to
                        ' tempstock column 4, so subitem 5 is always filled.
                        While rd_size.Read
                            Exit While
                        End While
                        ListView1.Items(n).SubItems.Add(rd_size.GetString(0))
                        rd_size.Close()
                        CON1.Close()
                    Catch ex As Exception
                        ListView1.Items(n).SubItems.Add(rd4.GetString(4))
                        rd_size.Close()
                        CON1.Close()
                    End Try
                    If ksz <> Nothing Or ksz <> "" Then
                        If Checkbox1.Checked = True Then
                            TextBox3.Text = ksz
                        End If
                        ListView1.Items(n).SubItems.Add(ksz)
                    Else
                        If stndsiz.Checked = True Then
                            TextBox3.Text = rd4.GetString(4)
                        End If
                        ListView1.Items(n).SubItems.Add(rd4.GetString(4))
                    End If
                    Exit While
                End While

                ' pq marks that a tempstock row was read. Here the unit is trimmed before
                ' matching, so " M " still maps to Meter.
                If pq = True Then
                    tmp = ""
                    tmp = rd4.GetString(8)

                    tmp = Trim(tmp)
                    If tmp = "Meter" Or tmp = "M" Then
                        tmp = "Meter"
                        calculateArea(ksz, "Meter")
                    ElseIf tmp = "Feet" Or tmp = "F" Then
                        tmp = "Feet"
                        calculateArea(ksz, "Feet")
                    ElseIf tmp = "Yard" Or tmp = "Y" Then
                        tmp = "Yard"
                        calculateArea(ksz, "Yard")
                    End If
                    ListView1.Items(n).SubItems.Add(Format(cAREA, "0.00"))

                    ListView1.Items(n).SubItems.Add(rt)
                    ListView1.Items(n).SubItems.Add(rd4.GetString(10))
                    ListView1.Items(n).SubItems.Add(rd4.GetString(8))
                    ListView1.Items(n).SubItems.Add("tempstock")
                    ListView1.Items(n).SubItems.Add("-")
                    ListView1.Items(n).SubItems.Add(rd4.GetValue(12))

                    ' j becomes 1, so finishingstock is skipped and the rate step below runs for
                    ' this row.
                    j = j + 1
                    n = n + 1
                    t = 1
                    Label31.Text = n
                End If
                rd4.Close()
            End If

            ' finishingstock is the last table searched, used only when the three before it found
            ' nothing.
            If tmptxt = False Then
                tmp3 = "select * from finishingstock where instock='1' and baleno= @baleno"
                cm2 = New MySqlCommand(tmp3, CON)
                cm2.Parameters.AddWithValue("@baleno", z2)
                j = 0
                rd = cm2.ExecuteReader
                Try
                    Do While rd.Read
                        stor_tbl = "finishingstock"
                        tmptxt = True
                        ListView1.Items.Add(rd.GetString(1))
                        ListView1.Items(n).SubItems.Add(rd.GetString(0))
                        ListView1.Items(n).SubItems.Add(rd.GetString(2))
                        ListView1.Items(n).SubItems.Add(rd.GetString(3))
                        ListView1.Items(n).SubItems.Add(rd.GetString(5))
                        ListView1.Items(n).SubItems.Add(rd.GetString(4))
                        If ksz <> Nothing Or ksz <> "" Then
                            ListView1.Items(n).SubItems.Add(ksz)
                            TextBox3.Text = ksz
                        Else
                            If stndsiz.Checked = True Then
                                TextBox3.Text = rd.GetString(4)
                            End If
                            ListView1.Items(n).SubItems.Add(rd.GetString(4))
                        End If
                        If rd.GetValue(8) = "M" Or rd.GetValue(8) = "Meter" Then
                            tmp = "Meter"
                            calculateArea(ksz, "Meter")
                        ElseIf rd.GetValue(8) = "F" Or rd.GetValue(8) = "Feet" Then
                            tmp = "Feet"
                            calculateArea(ksz, "Feet")
                        ElseIf rd.GetValue(8) = "Y" Or rd.GetValue(8) = "Yard" Then
                            tmp = "Yard"
                            calculateArea(ksz, "Yard")
                        End If
                        ListView1.Items(n).SubItems.Add(Format(cAREA, "0.00"))
                        ListView1.Items(n).SubItems.Add(rt)
                        ListView1.Items(n).SubItems.Add(rd.GetString(10))
                        ListView1.Items(n).SubItems.Add(rd.GetString(8))
                        ListView1.Items(n).SubItems.Add("finishingstock")
                        ListView1.Items(n).SubItems.Add("-")

                        ListView1.Items(n).SubItems.Add(rd.GetValue(12))


                        t = 1
                        n = n + 1
                        j = j + 1
                        Label31.Text = n
                    Loop
                    rd.Close()

                Catch ex As Exception
                Finally
                    rd.Close()
                End Try
            End If

            ' Same rate and area refresh for the last row as the earlier branch; this branch also
            ' shows the rate in txtRate1 and formats the total with two decimals.
            If j <> 0 Then
                Try
                    Dim c As Integer = ListView1.Items.Count
                    Dim fr As MySqlCommand
                    Dim f1 As MySqlDataReader
                    Dim ss As String
                    If FinsrRat.Checked = False Then
                        ss = "select * from finishingrate where qulty=@qulty and fintype=@fintype "
                    Else
                        ss = "select * from finisherrate where quality=@qulty and fid=@fid and fintype=@fintype "
                    End If
                    fr = New MySqlCommand(ss, CON)
                    fr.Parameters.AddWithValue("@qulty", ListView1.Items(n - 1).SubItems(2).Text)
                    fr.Parameters.AddWithValue("@fid", cmbFinId.Text)
                    fr.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                    f1 = fr.ExecuteReader()
                    ' A carpet already recorded for the finisher keeps the zero rate
                    ' lookupSizeAndRate gave it.
                    While already = False AndAlso f1.Read()
                        rt = f1.GetString(If(FinsrRat.Checked, 3, 4))
                    End While
                    f1.Close()
                    calculateArea(ListView1.Items(n - 1).SubItems(6).Text, ListView1.Items(n - 1).SubItems(10).Text)
                    ListView1.Items(c - 1).SubItems(7).Text = Format(cAREA, "0.00")
                    ListView1.Items(c - 1).SubItems(8).Text = rt
                Catch ex As Exception

                End Try
                For j = 0 To ListView1.Items.Count - 1 Step 1
                    Try
                        ' A cell that fails to convert adds zero instead of stopping the sum.
                        totalArea = totalArea + ListView1.Items(j).SubItems(7).Text
                    Catch ex As Exception
                        totalArea = totalArea + "0"
                    End Try
                Next
                Label36.Text = Format(totalArea, "0.00")
                ksz = ""
                txtRate1.Text = rt
                Return True
            Else

                ' t is set whenever a row is added, so 0 means none of the four tables has the
                ' bale with instock = '1'. When t is nonzero no branch returns, and the Function
                ' yields its default False.
                If t = 0 Then
                    MsgBox("This Carpet No.Does Not Exists !", MsgBoxStyle.Information)
                    ComboBox1.Focus()
                    Return False

                Else

                End If
            End If
        End If
    End Function

End Class
