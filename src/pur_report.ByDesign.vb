Imports MySql.Data.MySqlClient
Partial Public Class pur_report
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Builds one report row per design that passes the filters and the date range, then binds the
    ''' list to BindingSource and refreshes ReportViewer1. Eight combinations of filled or blank
    ''' quality, design, color and size have their own queries; any other combination takes the
    ''' Else query, which skips the blank filters.
    ''' </summary>
    Public Function load_data_dgn()
        ' The outer reader runs on con, which this method never opens or closes, so con must
        ' already be open when this is called.
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim sql1 As String
        Dim cmd1 As New MySqlCommand
        ' The per-design reader runs on con1 while dr is still open on con; a MySQL connection
        ' carries only one open reader at a time, which is why each nested query has its own
        ' connection.
        Dim dr1 As MySqlDataReader
        Dim chk As Boolean
        Dim cmd2 As New MySqlCommand
        ' pcs, area, g_amt, amt and penaltytot total the pieces of one design; they are reset
        ' after each design's row is built, so no total carries into the next design.
        Dim pcs As Integer = 0
        Dim gg_rate As Decimal = 0
        Dim amt As Decimal = 0
        Dim g_amt As Decimal = 0
        Dim area As Decimal = 0
        Dim piecearea As Decimal = 0
        Dim unit As String = ""
        ' number first holds the purchase rate of the current piece; once a design is finished it
        ' is reused for that design's average rate.
        Dim number As Decimal
        Dim rate As Decimal
        ' number1 holds the per-piece deduction, read from the remarks column of purchase and
        ' added into penaltytot.
        Dim number1 As Decimal
        Dim penaltytot As Decimal
        Dim hh As Integer
        Dim rate2 As String = ""


        hh = 0
        chk = False
        ' Gets one classPayReport per design that has at least one piece in the date range, and
        ' becomes the report's data source.
        Dim transreports As New List(Of classPayReport)
        Try
            Dim sql3 As String
            ' Blank combo boxes decide the query. A combination such as quality and size filled
            ' with design and color blank matches no ElseIf, so it falls to the Else query.
            If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                sql3 = "select distinct(design) from finishedstock where quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size) order by design "
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where quality = @quality and design = @design and color = @color"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where design = @design and color = @color"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where color = @color"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where design = @design"
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where quality = @quality and design = @design"
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock where quality = @quality order by design"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                sql3 = "select distinct(design) from finishedstock order by design"
            Else
                sql3 = "select distinct(design) from finishedstock where (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by design"
            End If
            ' All four parameters are bound whatever query was chosen, so each branch can use any
            ' subset of them.
            cmd = New MySqlCommand(sql3, con)
            cmd.Parameters.AddWithValue("@quality", cmbqlity.Text)
            cmd.Parameters.AddWithValue("@design", cmbdegn.Text)
            cmd.Parameters.AddWithValue("@color", cmbcolor.Text)
            cmd.Parameters.AddWithValue("@size", cmbsize.Text)
            dr = cmd.ExecuteReader
            ' Each row of dr is one distinct design name, and it drives the per-design query
            ' below.
            Do While dr.Read
                chk = False
                Try
                    ' con1 is opened and closed once per design, so a failure for one design does
                    ' not stop the designs after it.
                    con1.Open()



                    ' With RadioButton2 checked, each query also requires instock = '1', so only
                    ' pieces still in stock are counted.
                    If RadioButton2.Checked = True Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design and color = @color and instock = '1' and siz in (select distinct(fsize) from sizescale where msize = @size) order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design and color = @color and instock = '1' order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and design = @design and color = @color and instock = '1' order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and color = @color and instock = '1' order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and design = @design and instock = '1' order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design and instock = '1' order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and instock = '1' order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            ' Every row here has the same design, so the sort order changes only
                            ' the order in which pieces are summed, not the totals.
                            sql1 = "select * from finishedstock where design=@dsgn and instock = '1' order by color "
                        Else
                            sql1 = "select * from finishedstock where design=@dsgn and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) and instock = '1' order by design "
                        End If
                    Else
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size) order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design and color = @color order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and design = @design and color = @color order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and color = @color order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and design = @design order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality and design = @design order by design "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn and quality = @quality order by design "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            sql1 = "select * from finishedstock where design=@dsgn order by design "
                        Else
                            sql1 = "select * from finishedstock where design=@dsgn and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by design "
                        End If
                    End If
                    cmd1 = New MySqlCommand(sql1, con1)
                    ' @dsgn ties this query to the design from the outer reader. The filter
                    ' parameters repeat the outer query's conditions, so the pieces read match the
                    ' rows that produced this design.
                    cmd1.Parameters.AddWithValue("@dsgn", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@quality", cmbqlity.Text)
                    cmd1.Parameters.AddWithValue("@design", cmbdegn.Text)
                    cmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
                    cmd1.Parameters.AddWithValue("@size", cmbsize.Text)
                    dr1 = cmd1.ExecuteReader
                    Do While dr1.Read
                        ' Column 11 is passed to CheckGreaterMonth against Datfrom and then
                        ' against Datto, with the argument order reversed for the second check. A
                        ' piece is counted only when both checks return True.
                        If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(11)) = True And CheckGreaterMonth(dr1.GetValue(11), Datto.Text) = True Then
                            ' Column 8 holds a one-letter unit code that is turned into the word
                            ' calculateArea receives. Any code other than M, F, I, Y or P is
                            ' passed on trimmed but unchanged.
                            unit = dr1.GetString(8)
                            unit = unit.Trim
                            chk = True
                            If unit = "M" Then
                                unit = "Meter"
                            ElseIf unit = "F" Then
                                unit = "Feet"
                            ElseIf unit = "I" Then
                                unit = "Inch"
                            ElseIf unit = "Y" Then
                                unit = "Yard"
                            ElseIf unit = "P" Then
                                unit = "Peice"

                            End If
                            pcs += 1
                            ' calculateArea returns nothing here and leaves its result in cAREA.
                            ' cAREA must therefore be read right after the call, before anything
                            ' else can change it.
                            Call calculateArea(dr1.GetString(4), unit)

                            area += cAREA
                            piecearea = cAREA

                            Dim rateSql As String
                            ' con3 is a third connection for the rate lookup, opened once for
                            ' every counted piece while both dr and dr1 are still open.
                            con3.Open()
                            rateSql = "select rate,remarks from purchase where baleno = @baleno"

                            cmd2 = New MySqlCommand(rateSql, con3)
                            ' Column 1 of finishedstock is the bale number, and it is used to find
                            ' this piece's purchase row.
                            cmd2.Parameters.AddWithValue("@baleno", dr1.GetString(1))
                            ' Both are zeroed first. A bale with no purchase row then adds its
                            ' area and piece count but nothing to the money totals.
                            number = 0
                            number1 = 0
                            Dim dr2 = cmd2.ExecuteReader
                            Try
                                ' When several purchase rows share the bale number, the last one
                                ' read wins.
                                Do While dr2.Read
                                    number = dr2.GetString(0)
                                    ' The remarks text is converted to Decimal. Text that is not a
                                    ' number raises an exception, which the Catch reports, and
                                    ' number1 keeps the value it held before the failing read.
                                    number1 = dr2.GetString(1)

                                Loop
                                dr2.Close()
                                con3.Close()
                            Catch ex As Exception
                                dr2.Close()
                                con3.Close()
                                MsgBox(ex.Message)
                            End Try

                            penaltytot += number1
                            Try
                                ' For example, a rate of 120 on a piece of 6.5 area with a
                                ' deduction of 30 adds 780 to g_amt and 750 to amt.
                                g_amt += number * piecearea
                                amt += ((number * piecearea) - number1)

                            Catch ex As Exception

                            End Try
                        End If
                    Loop
                    dr1.Close()
                    con1.Close()
                Catch ex As Exception
                    ' dr1 is still Nothing if the failure came before ExecuteReader. Whatever
                    ' totals were gathered before the failure stay, and the design can still
                    ' produce a row.
                    If dr1 IsNot Nothing Then dr1.Close()
                    con1.Close()
                    con3.Close()
                    MsgBox(ex.Message)
                End Try

                ' chk is True only if at least one piece of this design passed the date check, so
                ' designs with no pieces in range produce no row.
                If chk = True Then
                    ' Average rate is net over total area, so 750 over 6.5 gives about 115.38. If
                    ' area is 0, the average rate is shown as 0.
                    If area <> 0 Then number = amt / area Else number = 0
                    gg_rate = g_amt
                    ' Format returns text, and assigning it back to the Decimal rounds the gross
                    ' to two places: 780.456 becomes 780.46.
                    gg_rate = Format(gg_rate, "0.00")
                    Dim treportrow As New classPayReport
                    With treportrow
                        ' The label is the design name followed by the quality, color and size
                        ' filter texts, so blank filters leave empty gaps in it.
                        .Quality = dr.GetString(0) & " - " & cmbqlity.Text & "   " & cmbcolor.Text & "   " & cmbsize.Text
                        .dtfrom = Datfrom.Text
                        .dtto = Datto.Text
                        .company = CompanyNam
                        .companyad = CompanyAddress1
                        .Pcs = pcs
                        .Area = area
                        .GrossAmount = gg_rate
                        .Penalty = penaltytot
                        gg_rate = gg_rate - penaltytot
                        .NetAmount = amt
                        ' At this point number holds the average rate computed above, not the last
                        ' piece's purchase rate, and that value becomes AvgRate.
                        gg_rate = number
                        .AvgRate = gg_rate

                    End With
                    transreports.Add(treportrow)
                End If
                ' These resets must stay inside the loop after the row is added; without them each
                ' design's totals would include all earlier designs.
                chk = False
                pcs = 0
                gg_rate = 0
                area = 0
                unit = ""
                number = 0
                penaltytot = 0
                amt = 0
                g_amt = 0
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            MsgBox(ex.Message)
        End Try
        ' The list is bound even after an exception, so the report shows whatever rows were built
        ' before the failure.
        BindingSource.DataSource = transreports
        Me.ReportViewer1.RefreshReport()
    End Function

End Class
