' Builds a per-quality purchase summary of finished stock and hands it to a report viewer.
' load_data_Sample first lists the distinct qualities that match the quality, design, color and
' size filters. For each quality it reads the matching finishedstock pieces on a second
' connection, keeps those whose date falls in the from–to range, and prices each kept piece from
' the purchase row with the same bale number on a third connection. Area comes from calculateArea
' through the shared cAREA value, so that call must come before each use of cAREA. Totals for one
' quality become one classPayReport row, the accumulators are reset, and the finished list is
' bound to BindingSource.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class pur_report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns no value; its result is the list bound to BindingSource and the refreshed
    ''' ReportViewer1. con is used without being opened here, so it has to be open on entry, while
    ''' con1 and con3 are opened and closed per quality and per piece.
    ''' </summary>
    Function load_data_Sample()
        Dim str As String
        Dim cmd1 As New MySqlCommand
        Dim ccmd1 As New MySqlCommand
        Dim rdr1 As MySqlDataReader
        Dim cmd As New MySqlCommand
        Dim rdr As MySqlDataReader
        Dim rdr2 As MySqlDataReader
        Dim tstr1 As String
        ' Per-quality accumulators: tmpAMOUNT sums rate times area, ctmpAMOUNT sums the same less
        ' each piece's deduction, and both are zeroed after each quality.
        Dim tmpAMOUNT As Decimal = 0
        Dim ctmpAMOUNT As Decimal = 0
        Dim tGROSSAMT As Decimal = 0
        Dim coulumn As Integer = 0
        Dim uom1 As String = ""
        Dim tmpunit As String = ""
        ' p counts the pieces of the current quality that pass the date check and becomes the
        ' report's piece count.
        Dim p As Integer = 0
        Dim tAREAM As Decimal = 0
        Dim tAREAD As Decimal = 0
        Dim tGAREA As Decimal = 0
        ' proceed turns True once any piece of the current quality passes the date check; only
        ' then is a report row added.
        Dim proceed As Boolean = False
        Dim cRATE As Decimal = 0
        Dim fdval As Decimal = 0
        Dim vDAMT As Decimal = 0
        Dim tDescrp As String
        Dim dv As classPayReport
        Dim data As New List(Of classPayReport)
        Dim tstr4 As String

        Try

            ' Each branch matches one exact mix of filled and empty filters and puts only those
            ' filters in the query. Any other mix, for example quality and size filled with design
            ' and color empty, falls to the Else query, where an empty parameter makes its
            ' condition true.
            If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                ' The size filter goes through sizescale: a stock size qualifies when it is one of
                ' the fsize values listed for the chosen msize.
                tstr4 = "select distinct(quality) from finishedstock where quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size)order by design "

            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where quality = @quality and design = @design and color = @color"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where design = @design and color = @color"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where color = @color"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where design = @design"

            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where quality = @quality and design = @design"

            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock where quality = @quality order by design"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                tstr4 = "select distinct(quality) from finishedstock order by design"

            Else
                tstr4 = "select distinct(quality) from finishedstock where (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by quality"
            End If
            cmd1 = New MySqlCommand(tstr4, con)
            cmd1.Parameters.AddWithValue("@quality", cmbqlity.Text)
            cmd1.Parameters.AddWithValue("@design", cmbdegn.Text)
            cmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
            cmd1.Parameters.AddWithValue("@size", cmbsize.Text)
            ' The outer reader stays open on con for the whole loop, which is why the piece and
            ' purchase queries run on con1 and con3.
            rdr1 = cmd1.ExecuteReader
            While rdr1.Read
                proceed = False

                Try
                    con1.Open()

                    ' With RadioButton2 checked the piece queries add instock = '1'; otherwise
                    ' pieces are read whatever that column holds.
                    If RadioButton2.Checked Then

                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design and color = @color and instock = '1' and siz in (select distinct(fsize) from sizescale where msize = @size)order by design "

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design and color = @color and instock = '1' order by design "

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and design = @design and color = @color and instock = '1'"

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and color = @color and instock = '1'"

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and design = @design and instock = '1'"

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design and instock = '1' order by design "

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and instock = '1' order by design "

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then

                            tstr1 = "select * from finishedstock where quality=@stockquality and instock = '1' order by color "

                        Else
                            tstr1 = "select * from finishedstock where quality=@stockquality and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) and instock = '1' order by design "
                        End If
                    Else
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size)order by design "

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design and color = @color order by design "

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and design = @design and color = @color"

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and color = @color"

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and design = @design"

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality and design = @design order by design "

                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality and quality = @quality order by design "

                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            tstr1 = "select * from finishedstock where quality=@stockquality order by design "
                        Else
                            tstr1 = "select * from finishedstock where quality=@stockquality and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by design "
                        End If
                    End If

                    ccmd1 = New MySqlCommand(tstr1, con1)
                    ' @stockquality ties the piece query to the quality of the current outer row;
                    ' when the quality filter is filled it equals @quality, so both conditions
                    ' agree.
                    ccmd1.Parameters.AddWithValue("@stockquality", rdr1.GetString(0))
                    ccmd1.Parameters.AddWithValue("@quality", cmbqlity.Text)
                    ccmd1.Parameters.AddWithValue("@design", cmbdegn.Text)
                    ccmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ccmd1.Parameters.AddWithValue("@size", cmbsize.Text)
                    rdr = ccmd1.ExecuteReader
                    While rdr.Read

                        ' Column 11 is the piece's date. The piece is used only when
                        ' CheckGreaterMonth returns True for the pair (from date, piece date) and
                        ' for (piece date, to date); other pieces are skipped without touching any
                        ' total.
                        If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(11)) = True And CheckGreaterMonth(rdr.GetValue(11), Datto.Text) = True Then
                            ' Column 8 holds a one-letter unit code, trimmed and spelled out for
                            ' calculateArea; a code not in the list is passed on as trimmed.
                            tmpunit = rdr.GetString(8)
                            tmpunit = tmpunit.Trim
                            proceed = True
                            If tmpunit = "M" Then
                                tmpunit = "Meter"
                            ElseIf tmpunit = "F" Then
                                tmpunit = "Feet"
                            ElseIf tmpunit = "I" Then
                                tmpunit = "Inch"
                            ElseIf tmpunit = "Y" Then
                                tmpunit = "Yard"
                            ElseIf tmpunit = "P" Then
                                tmpunit = "Peice"
                            End If
                            p = p + 1

                            ' calculateArea takes the size text in column 4 and leaves its result
                            ' in cAREA, which the next two lines read: tGAREA adds it to the
                            ' quality's area and tAREAM keeps it for pricing this piece.
                            calculateArea(rdr.GetString(4), tmpunit)
                            tGAREA = tGAREA + cAREA
                            tAREAM = cAREA

                            con3.Open()
                            str = "select rate,remarks from purchase where baleno = @baleno"
                            cmd = New MySqlCommand(str, con3)
                            ' Column 1 of the stock row is the bale number that links the piece to
                            ' its purchase row.
                            cmd.Parameters.AddWithValue("@baleno", rdr.GetString(1))
                            ' Zeroing here keeps a piece with no purchase row from inheriting the
                            ' previous piece's rate and deduction.
                            cRATE = 0
                            vDAMT = 0
                            rdr2 = cmd.ExecuteReader
                            Try
                                ' If several purchase rows share the bale number, the last one's
                                ' rate and deduction are used. If there is none, cRATE and vDAMT
                                ' stay 0.
                                While rdr2.Read
                                    ' A rate or remarks value that will not convert to Decimal
                                    ' throws. The Catch below closes the reader and shows the
                                    ' error, and the piece is still totalled with whatever values
                                    ' were set before the failure.
                                    cRATE = CType(rdr2.GetString(0), Decimal)
                                    vDAMT = CType(rdr2.GetString(1), Decimal)

                                End While
                                rdr2.Close()
                                con3.Close()
                            Catch ex As Exception
                                rdr2.Close()
                                con3.Close()
                                MsgBox(ex.Message)
                            End Try
                            fdval = fdval + vDAMT
                            Try
                                ' Worked example: rate 50, area 10 and remarks 20 add 500 to
                                ' tmpAMOUNT and 480 to ctmpAMOUNT. A Decimal overflow here is
                                ' swallowed, so the sum that overflowed, and the second one as
                                ' well if the first did, is not updated for this piece.
                                tmpAMOUNT = tmpAMOUNT + (cRATE * tAREAM)
                                ctmpAMOUNT = ctmpAMOUNT + ((cRATE * tAREAM) - vDAMT)
                            Catch ex As Exception
                            End Try

                        End If

                    End While
                    rdr.Close()
                    con1.Close()
                Catch ex As Exception
                    ' An error in one quality shows a message and the loop moves on to the next
                    ' quality; totals gathered before the error are still reported below if
                    ' proceed is True.
                    If rdr IsNot Nothing Then rdr.Close()
                    con1.Close()
                    con3.Close()
                    MsgBox(ex.Message)
                End Try

                ' Average rate is net amount over total area, so deductions lower it: adding a
                ' second piece of rate 40, area 5 and no deduction gives area 15, gross 700, net
                ' 680 and an average rate of 680 / 15, about 45.33.
                If proceed = True Then

                    ' If the total area is zero, the average rate is shown as 0.
                    If tGAREA <> 0 Then cRATE = ctmpAMOUNT / tGAREA Else cRATE = 0

                    tGROSSAMT = tmpAMOUNT

                    ' Format returns text, which is converted back to Decimal on assignment, so
                    ' the gross amount is rounded to two places, for example 123.456 becomes
                    ' 123.46.
                    tGROSSAMT = Format(tGROSSAMT, "0.00")

                    dv = New classPayReport()

                    ' The description joins the stock quality with the design, color and size
                    ' filter texts, three spaces apart; empty filters leave empty gaps.
                    tDescrp = rdr1.GetString(0) & "   " & cmbdegn.Text & "   " & cmbcolor.Text & "   " & cmbsize.Text

                    dv.Quality = tDescrp & "; Stock Summery Of Quality " & cmbqlity.Text & " ( Total Stock )  Date :" & Datfrom.Text & _
                            " To " & Datto.Text

                    dv.dtfrom = Datfrom.Text
                    dv.dtto = Datto.Text
                    dv.company = CompanyNam
                    dv.companyad = CompanyAddress1
                    dv.Pcs = p
                    dv.Area = tGAREA
                    dv.GrossAmount = tGROSSAMT

                    dv.Penalty = fdval

                    tGROSSAMT = tGROSSAMT - fdval

                    ' NetAmount is the gross less deductions as summed per piece, not rounded.
                    dv.NetAmount = ctmpAMOUNT

                    ' tGROSSAMT is reused to carry the average rate computed above into AvgRate.
                    tGROSSAMT = cRATE
                    dv.AvgRate = tGROSSAMT

                    data.Add(dv)

                End If
                ' Reset before the next quality so each report row holds only its own quality's
                ' pieces; tAREAM needs no reset since every kept piece assigns it before use.
                proceed = False
                p = 0
                tGROSSAMT = 0
                tGAREA = 0
                tmpunit = ""
                cRATE = 0
                fdval = 0
                tmpAMOUNT = 0
                ctmpAMOUNT = 0
            End While

            rdr1.Close()
        Catch ex As Exception
            ' An error in the outer query or while reading it ends the loop, but rows already
            ' added are still bound below.
            If rdr1 IsNot Nothing Then rdr1.Close()
            MsgBox(ex.Message)
        End Try

        ' The viewer shows one row per quality with at least one piece in range; an empty list
        ' gives an empty report.
        BindingSource.DataSource = data
        Me.ReportViewer1.RefreshReport()

    End Function

End Class
