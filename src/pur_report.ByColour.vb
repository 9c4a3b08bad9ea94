' Builds a purchase summary with one line per colour from finished stock and shows it in
' ReportViewer1. load_data_colr first lists the distinct colours that match the quality, design,
' colour and size combo boxes. For each colour it reads the matching finishedstock rows on a
' second connection, limited to rows with instock '1' when RadioButton2 is checked. Each row that
' passes the date check adds a piece, an area from calculateArea, and the rate and remarks of its
' bale, read from purchase on a third connection. Each colour with at least one such row becomes a
' classPayReport, and the list is bound to BindingSource before the report is refreshed.
Imports MySql.Data.MySqlClient
Imports System
Imports Microsoft.Office.Interop
Partial Public Class pur_report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' con is never opened here, so it must already be open, while con1 and con3 are opened and
    ''' closed inside the loop and must be closed on entry. Separate connections are needed because
    ''' the colour reader stays open while the row and purchase readers run.
    ''' </summary>
    Function load_data_colr()
        Dim cmd, cmd1, cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim rd, rd1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim db As String
        Dim db1 As String
        Dim q As String

        Dim TotP As Integer = 0
        Dim TotA As Decimal = 0
        Dim TotAmt As Decimal = 0
        Dim amount As Decimal = 0
        Dim Area As Decimal = 0
        Dim A As Decimal = 0
        Dim unit As String = ""
        ' a1 holds a bale's rate and later the colour's average rate, a2 the running penalty, and
        ' a3 and a6 the bale's remarks value. All three start at 0 by default.
        Dim a1, a2, a3 As Decimal
        ' a4 totals the gross amount (rate × area) and a5 the net amount (gross minus the remarks
        ' value) for the current colour.
        Dim a4 As Decimal = 0
        Dim a5 As Decimal = 0
        Dim a6 As Decimal = 0
        Dim ser As Integer = 0
        Dim uni As String = ""
        Dim check As Boolean = False
        Dim Pbox As New List(Of classPayReport)

        Try
            ' The branches match which combo boxes are filled in. A selected size is turned into
            ' the fsize values of its sizescale rows with that msize.
            If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                q = "select distinct(color) from finishedstock where quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size)order by color "
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where quality = @quality and design = @design and color = @color"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where design = @design and color = @color"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where color = @color"

            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where design = @design"
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where quality = @quality and design = @design"
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock where quality = @quality"
            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                q = "select distinct(color) from finishedstock order by color"
            Else
                ' Any mix not listed above, such as a size with no colour, falls here. Each empty
                ' box makes its own test true, so that filter drops out.
                q = "select distinct(color) from finishedstock where (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by color"
            End If

            ' All four parameters are added whatever query was chosen. A query simply doesn't
            ' refer to the ones it doesn't use.
            cmd = New MySql.Data.MySqlClient.MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@quality", cmbqlity.Text)
            cmd.Parameters.AddWithValue("@design", cmbdegn.Text)
            cmd.Parameters.AddWithValue("@color", cmbcolor.Text)
            cmd.Parameters.AddWithValue("@size", cmbsize.Text)
            rd = cmd.ExecuteReader
            While rd.Read

                ' check turns True only when a row of this colour passes the date test. Colours
                ' with no such row add no report line.
                check = False

                Dim Pbox1 As New List(Of classfinishinventory)

                Try
                    con1.Open()
                    ' Both sets of branches repeat the colour-list filters with color = @clr
                    ' added, so each row query stays inside the colour found above. RadioButton2
                    ' also adds instock = '1'.
                    If RadioButton2.Checked = True Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design and color = @color and instock = '1' and siz in (select distinct(fsize) from sizescale where msize = @size) order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design and color = @color and instock = '1' order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and design = @design and color = @color and instock = '1'order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and color = @color and instock = '1'order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and design = @design and instock = '1'order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design and instock = '1' order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and instock = '1' order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and instock = '1' order by color "
                        Else
                            db = "select * from finishedstock where color=@clr and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) and instock = '1' order by color "
                        End If
                    Else
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design and color = @color and siz in (select distinct(fsize) from sizescale where msize = @size) order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design and color = @color order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and design = @design and color = @color order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and color = @color order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and design = @design order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality and design = @design order by color "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr and quality = @quality order by color "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            db = "select * from finishedstock where color=@clr order by color "
                        Else
                            db = "select * from finishedstock where color=@clr and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and (@size = '' or siz in (select distinct(fsize) from sizescale where msize = @size)) order by color "
                        End If
                    End If



                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(db, con1)
                    ' The current colour from the outer reader ties this row query to one report
                    ' line.
                    cmd1.Parameters.AddWithValue("@clr", rd.GetString(0))
                    cmd1.Parameters.AddWithValue("@quality", cmbqlity.Text)
                    cmd1.Parameters.AddWithValue("@design", cmbdegn.Text)
                    cmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
                    cmd1.Parameters.AddWithValue("@size", cmbsize.Text)
                    rd1 = cmd1.ExecuteReader
                    While rd1.Read
                        ' A row counts only when both CheckGreaterMonth calls return True: first
                        ' with the From date and column 11, then with column 11 and the To date.
                        If CheckGreaterMonth(Me.Datfrom.Text, rd1.GetValue(11)) = True And CheckGreaterMonth(rd1.GetValue(11), Me.Datto.Text) = True Then

                            ' The unit code in column 8 is trimmed before mapping, so padded codes
                            ' still match. A code not listed passes through unchanged.
                            unit = rd1.GetString(8)
                            unit = unit.Trim()
                            check = True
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


                            TotP = TotP + 1
                            ' calculateArea gets column 4 and the unit word, not the letter, so
                            ' the mapping above must come first. cAREA is read right after the
                            ' call.
                            calculateArea(rd1.GetString(4), unit)
                            TotA = TotA + cAREA
                            A = cAREA
                            ' con3 is opened for each counted row and closed in both the success
                            ' and error paths below.
                            con3.Open()
                            Dim rd6 As MySql.Data.MySqlClient.MySqlDataReader

                            Dim db2 As String
                            db2 = "select rate,remarks from purchase where baleno = @baleno"
                            cmd2 = New MySql.Data.MySqlClient.MySqlCommand(db2, con3)
                            cmd2.Parameters.AddWithValue("@baleno", rd1.GetString(1))
                            ' Resetting before the read means a bale with no purchase row adds
                            ' area but no money.
                            a1 = 0
                            a3 = 0
                            a6 = 0
                            rd6 = cmd2.ExecuteReader
                            Try

                                ' If several purchase rows share the bale number, the last one
                                ' read supplies the values; if none match, a1, a3 and a6 stay 0.
                                While rd6.Read

                                    ' The strings are turned into Decimal implicitly. A value that
                                    ' can't be converted throws, and the Catch below zeroes the
                                    ' three values.
                                    a1 = rd6.GetString(0)
                                    a6 = rd6.GetString(1)
                                    a3 = rd6.GetString(1)


                                End While
                                rd6.Close()

                                con3.Close()

                            Catch ex As Exception
                                ' After a failed read this row still counts for pieces and area,
                                ' but it adds 0 to the penalty, gross and net totals.
                                a1 = 0
                                a3 = 0
                                a6 = 0
                                rd6.Close()

                                con3.Close()
                                MessageBox.Show(ex.Message)

                            End Try
                            ' The same remarks value is added to the penalty here and taken off
                            ' the net below. For example, remarks of 5 and 3 on two bales give a
                            ' Penalty of 8.
                            a2 = a2 + a6
                            Try

                                ' Example: an area of 2.50 at a rate of 18 adds 45.00 to gross.
                                ' With remarks of 5 it adds 40.00 to net.
                                a4 = a4 + (a1 * A)
                                a5 = a5 + ((a1 * A) - a3)
                            Catch ex As Exception

                            End Try

                        End If
                    End While
                    rd1.Close()
                    con1.Close()

                Catch ex As Exception
                    ' rd1 is Nothing if the failure came before ExecuteReader. con3 is closed as
                    ' well in case the error came after it was opened. The loop then moves on to
                    ' the next colour, and totals gathered so far still make a line when check is
                    ' True.
                    If rd1 IsNot Nothing Then rd1.Close()
                    con1.Close()
                    con3.Close()
                    MessageBox.Show(ex.Message)
                End Try

                If check = True Then

                    ' The average rate is the net total over the total area. For example, 45.00 /
                    ' 4.00 = 11.25. A total area of 0 gives 0.
                    If TotA <> 0 Then a1 = a5 / TotA Else a1 = 0

                    amount = a4
                    ' Format rounds to two decimals as text and CDec parses it back, both under
                    ' the current culture. For example, 45.678 becomes 45.68.
                    amount = CDec(Format(amount, "0.00"))

                    Dim mybox As New classPayReport

                    ' Example: colour Red, quality Q1, no design and size 5x8 give "Red - Q1
                    ' 5x8", because the empty design leaves two three-space gaps together.
                    mybox.Quality = rd.GetString(0) & " - " & cmbqlity.Text & "   " & cmbdegn.Text & "   " & cmbsize.Text
                    mybox.dtfrom = Datfrom.Text
                    mybox.dtto = Datto.Text
                    mybox.company = CompanyNam
                    mybox.companyad = CompanyAddress1
                    mybox.Pcs = TotP
                    mybox.Area = TotA
                    mybox.GrossAmount = amount
                    ' Penalty is the summed remarks value, and NetAmount (a5) already has it taken
                    ' off per row.
                    mybox.Penalty = a2
                    amount = amount - a2
                    mybox.NetAmount = a5
                    amount = a1
                    ' AvgRate takes the net-over-area figure worked out above.
                    mybox.AvgRate = amount

                    Pbox.Add(mybox)

                End If

                ' The totals are cleared after each colour so the next line holds only its own
                ' rows.
                check = False
                TotP = 0
                amount = 0
                TotA = 0
                unit = ""
                a1 = 0
                a2 = 0
                a3 = 0
                a6 = 0
                a4 = 0
                a5 = 0

            End While

            rd.Close()
        Catch ex As Exception
            ' An outer failure stops the colour loop, but the lines built so far are still bound
            ' below.
            If rd IsNot Nothing Then rd.Close()
            MessageBox.Show(ex.Message)
        End Try

        ' The list is bound even when it is empty or only partly filled after an error.
        Me.BindingSource.DataSource = Pbox
        Me.ReportViewer1.RefreshReport()
    End Function
End Class
