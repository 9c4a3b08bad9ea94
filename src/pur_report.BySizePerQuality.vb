' Builds a purchase report grouped by quality and converted size, in three stages that share the
' work table stdsiz2. First it empties stdsiz2. It then fills it with one row per finishedstock
' bale that matches the quality, design, color, size and stock choices on the form and whose
' column-11 value passes the CheckGreaterMonth checks against Datfrom and Datto. Each row stores
' the bale's size converted through sizescale. Next it reads stdsiz2 back by quality and converted
' size, prices each bale from the purchase table, and totals pieces, area, gross, penalty and net
' per group. Each group becomes a classPayReport item, and the list is bound to BindingSource
' before ReportViewer1 is refreshed.
Partial Public Class pur_report
    Inherits Form

    ''' <summary>
    ''' Expects con to be open already, because every outer query runs on it without opening it.
    ''' Expects con1, con2, con3 and con5 to be closed, because each is opened here before use.
    ''' Nested lookups run on those other connections because a MySqlConnection allows only one open
    ''' data reader at a time, and the outer reader on con stays open while they run. The result is
    ''' delivered through BindingSource, not through a return value.
    ''' </summary>
    Function load_data_Size()
        Dim cmd, cmd1, cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd3, cmd4 As New MySql.Data.MySqlClient.MySqlCommand
        Dim ck1 As Boolean
        Dim glAREA, glAREA1, penaltytot As Decimal
        Dim m, j, q, b, A As Integer
        Dim Compname, CName, strpur, CC, PName, al As String
        Dim c As Decimal
        Dim FsizeInch, Ak, dec_pcs As Integer
        Dim titem As String
        Dim amount As Decimal
        ' Stdsiz first holds qualities from finishedstock and later qualities read back from
        ' stdsiz2. StdAttr1 holds the finished sizes to scan, and StdAttr holds the stdsiz values
        ' read back from stdsiz2.
        Dim Stdsiz, StdAttr, StdAttr1 As List(Of String)
        Dim x As String
        Dim Precord As MySql.Data.MySqlClient.MySqlDataReader
        Dim Precord3, Precord1, Precordp As MySql.Data.MySqlClient.MySqlDataReader
        ' Collects one classPayReport per quality and stdsiz pair that had a bale in range; it
        ' becomes the report's data source at the end.
        Dim pclssr As List(Of classPayReport)
        Dim Purchase, aReport, aremarks As String
        Dim rec15 As String
        StdAttr1 = New List(Of String)

        Stdsiz = New List(Of String)

        dec_pcs = 0
        PName = ""
        ck1 = False
        titem = ""
        pclssr = New List(Of classPayReport)
        ' Per-group running totals; as Decimal locals they start at zero and are reset after each
        ' group is handled.
        Dim grosstot, nettot, np, rate, penalty As Decimal

        ' With no quality chosen every distinct quality is scanned; otherwise the list holds only
        ' the chosen one, and only if finishedstock has it, so an unknown quality leaves nothing
        ' to scan.
        If cmbqlity.Text = "" Then
            aReport = "Select distinct (quality) from finishedstock order by quality"
        Else
            aReport = "Select distinct (quality) from finishedstock where quality =@quality"

        End If
        cmd2 = New MySql.Data.MySqlClient.MySqlCommand(aReport, con)
        ' The parameter is bound in both cases; the unfiltered query has no placeholder for it.
        cmd2.Parameters.AddWithValue("@quality", cmbqlity.Text)
        Precord1 = cmd2.ExecuteReader
        While Precord1.Read
            Stdsiz.Add(Precord1.GetString(0))
        End While
        Precord1.Close()
        If cmbsize.Text <> "" Then

            ' A chosen size is widened to each fsize that sizescale maps to it as msize, so the
            ' scan below runs once per such finished size.
            rec15 = "Select distinct (fsize) from sizescale where msize=@msize"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con)
            cmd.Parameters.AddWithValue("@msize", cmbsize.Text)
            Precord3 = cmd.ExecuteReader
            While Precord3.Read
                StdAttr1.Add(Precord3.GetString(0))
            End While
            Precord3.Close()

            ' Clears the work table before it is refilled. A failure here is swallowed, so the
            ' build carries on with whatever rows the table already holds.
            Try
                con2.Open()
                Dim m7 As String = "delete from stdsiz2"
                Dim cmds7 As New MySql.Data.MySqlClient.MySqlCommand(m7, con2)
                cmds7.ExecuteNonQuery()
                con2.Close()
            Catch ex As Exception
                con2.Close()
            End Try

            ' One finishedstock query runs per pair of quality and finished size; for example, 3
            ' qualities and 4 sizes give 12 queries.
            For j = 0 To Stdsiz.Count - 1
                For A = 0 To StdAttr1.Count - 1
                    ' RadioButton1 reads every matching bale; the other choice adds instock = 1.
                    ' By the branch order, design is applied whenever it is set, and color only
                    ' when no quality is chosen. @qlity binds the quality box text directly
                    ' instead of the current list entry.
                    If RadioButton1.Checked = True Then
                        If cmbsize.Text <> "" Then
                            If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @qlity order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality order by quality , siz "
                            End If

                        Else
                            If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @qlity order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality order by quality , siz "
                            End If

                        End If

                    Else
                        If cmbsize.Text <> "" Then
                            If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color and instock = '1' order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color and instock = '1' order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @qlity and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and instock = 1 order by quality , siz "
                            End If

                        Else
                            If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color and instock = '1' order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color and instock = '1' order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @qlity and instock = 1 order by quality , siz "
                            ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                                strpur = "select * from finishedstock where siz = @siz and quality = @quality and instock = 1 order by quality , siz "
                            End If

                        End If

                    End If

                    ' Every placeholder any branch might use is bound, so whichever text was
                    ' chosen finds its values; @siz and @quality come from the current loop pair.
                    Dim cmd12 As New MySql.Data.MySqlClient.MySqlCommand(strpur, con)
                    cmd12.Parameters.AddWithValue("@siz", StdAttr1(A))
                    cmd12.Parameters.AddWithValue("@quality", Stdsiz(j))
                    cmd12.Parameters.AddWithValue("@qlity", cmbqlity.Text)
                    cmd12.Parameters.AddWithValue("@design", cmbdegn.Text)
                    cmd12.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ' This reader on con stays open for the whole row loop, which is why the
                    ' lookups and inserts inside use con1 and con5.
                    Dim record6 As MySql.Data.MySqlClient.MySqlDataReader = cmd12.ExecuteReader
                    Try
                        While record6.Read
                            ' A row is kept only when CheckGreaterMonth is true both for Datfrom
                            ' against column 11 and for column 11 against Datto. VB's And
                            ' evaluates both calls even when the first is false.
                            If CheckGreaterMonth(Me.Datfrom.Text, record6.GetValue(11)) And CheckGreaterMonth(record6.GetValue(11), Me.Datto.Text) = True Then
                                con1.Open()
                                ' Takes the first msize that sizescale lists for this bale's
                                ' finished size in column 4. With no row, x keeps the previous
                                ' bale's value; x starts as Nothing, which VB compares equal to an
                                ' empty string, so a first bale with no mapping is skipped.
                                rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con1)
                                cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                Precord3 = cmd.ExecuteReader
                                While Precord3.Read
                                    x = Precord3.GetString(0)
                                    Exit While
                                End While
                                Precord3.Close()
                                con1.Close()

                                If x <> "" Then

                                    Trim(x)

                                    PName = x

                                    ' Reads the number before the first x or X as an Integer:
                                    ' "12x18" stops at q = 3 and gives 12. With no x, FsizeInch
                                    ' keeps the previous bale's value, 0 at first. A non-numeric
                                    ' prefix throws into the Catch below, which skips the
                                    ' remaining rows of this size.
                                    For q = 1 To Len(x)
                                        If Mid(x, q, 1) = "x" Or Mid(x, q, 1) = "X" Then
                                            FsizeInch = Mid(x, 1, q - 1)
                                            Exit For
                                        End If
                                    Next
                                    ' PName is cleared so that an empty lookup below falls back to
                                    ' the raw finished size.
                                    PName = ""
                                    ' The threshold swaps which sizescale column is read. At 28 or
                                    ' less, radfeet picks msize and the other choice ysize; above
                                    ' 28, radfeet picks ysize and the other choice msize. For
                                    ' example, a prefix of 30 with radfeet checked reads ysize.
                                    If FsizeInch <= 28 Then
                                        con5.Open()
                                        If radfeet.Checked = True Then
                                            rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                        Else
                                            rec15 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                        End If
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con5)
                                        cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                        Precord3 = cmd.ExecuteReader
                                        While Precord3.Read
                                            PName = Precord3.GetString(0)
                                            Exit While
                                        End While
                                        Precord3.Close()
                                        con5.Close()
                                    Else
                                        If FsizeInch >= 28 Then
                                            con5.Open()
                                            If radfeet.Checked = True Then
                                                rec15 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                            Else
                                                rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                            End If
                                            cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con5)
                                            cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                            Precord3 = cmd.ExecuteReader
                                            While Precord3.Read
                                                PName = Precord3.GetString(0)
                                                Exit While
                                            End While
                                            Precord3.Close()
                                            con5.Close()
                                        End If
                                    End If
                                    ' A converted size wins; with no sizescale row for the chosen
                                    ' column, the bale's own finished size is stored instead.
                                    If PName <> "" Then
                                        x = PName
                                    Else
                                        x = record6.GetString(4)
                                    End If
                                    con1.Open()
                                    Try
                                        ' Writes columns 1 and 4, the converted size, then columns
                                        ' 2 and 3. The first value is read back later as the bale
                                        ' number, and the third as the group's size label.
                                        Dim i1 As String = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(i1, con1)
                                        cmd.Parameters.AddWithValue("@p1", record6.GetValue(1).ToString())
                                        cmd.Parameters.AddWithValue("@p2", record6.GetValue(4).ToString())
                                        cmd.Parameters.AddWithValue("@p3", x)
                                        cmd.Parameters.AddWithValue("@p4", record6.GetValue(2).ToString())
                                        cmd.Parameters.AddWithValue("@p5", record6.GetValue(3).ToString())
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        con1.Close()
                                        con1.Open()
                                        Dim i1 As String = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(i1, con1)
                                        cmd.Parameters.AddWithValue("@p1", record6.GetValue(1).ToString())
                                        cmd.Parameters.AddWithValue("@p2", record6.GetValue(4).ToString())
                                        cmd.Parameters.AddWithValue("@p3", x)
                                        cmd.Parameters.AddWithValue("@p4", record6.GetValue(2).ToString())
                                        cmd.Parameters.AddWithValue("@p5", record6.GetValue(3).ToString())
                                        cmd.ExecuteNonQuery()
                                    End Try
                                    con1.Close()
                                End If
                            End If
                        End While
                        record6.Close()
                    Catch ex As Exception
                        record6.Close()
                        con1.Close()
                        con5.Close()
                        MsgBox(ex.Message)
                    End Try

                Next A

            Next j

        Else
            Try
                con2.Open()
                Dim m7 As String = "delete from stdsiz2"
                Dim cmds7 As New MySql.Data.MySqlClient.MySqlCommand(m7, con2)
                cmds7.ExecuteNonQuery()
                con2.Close()
            Catch ex As Exception
                con2.Close()
            End Try

            ' With no size chosen, every distinct finished size in sizescale is scanned with the
            ' same quality, design, color and stock choices.
            rec15 = "Select distinct (fsize) from sizescale "
            cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con)
            Precord3 = cmd.ExecuteReader
            While Precord3.Read
                StdAttr1.Add(Precord3.GetString(0))
            End While
            Precord3.Close()

            For j = 0 To Stdsiz.Count - 1
                For A = 0 To StdAttr1.Count - 1
                    ' cmbsize is always empty on this path, so its tests in these conditions
                    ' always hold and only the quality, design and color boxes decide the text.
                    If RadioButton1.Checked = True Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @qlity order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality order by quality , siz "
                        End If

                    Else
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color and instock = '1' order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and color = @color and instock = '1' order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @qlity and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text <> "" Then
                            strpur = "select * from finishedstock where siz = @siz and design = @design and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                            strpur = "select * from finishedstock where siz = @siz and quality = @quality and instock = 1 order by quality , siz "
                        End If

                    End If
                    Dim cmd12 As New MySql.Data.MySqlClient.MySqlCommand(strpur, con)
                    cmd12.Parameters.AddWithValue("@siz", StdAttr1(A))
                    cmd12.Parameters.AddWithValue("@quality", Stdsiz(j))
                    cmd12.Parameters.AddWithValue("@qlity", cmbqlity.Text)
                    cmd12.Parameters.AddWithValue("@design", cmbdegn.Text)
                    cmd12.Parameters.AddWithValue("@color", cmbcolor.Text)
                    Dim record6 As MySql.Data.MySqlClient.MySqlDataReader = cmd12.ExecuteReader
                    Try
                        While record6.Read
                            ' Same date filter, conversion and insert as the sized path, except
                            ' that the first msize lookup runs on con5. con5 is closed again
                            ' before the conversion lookup reopens it.
                            If CheckGreaterMonth(Me.Datfrom.Text, record6.GetValue(11)) And CheckGreaterMonth(record6.GetValue(11), Me.Datto.Text) = True Then
                                con5.Open()
                                rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con5)
                                cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                Precord3 = cmd.ExecuteReader
                                While Precord3.Read
                                    x = Precord3.GetString(0)
                                    Exit While
                                End While
                                Precord3.Close()
                                con5.Close()

                                If x <> "" Then

                                    Trim(x)

                                    PName = x

                                    For q = 1 To Len(x)
                                        If Mid(x, q, 1) = "x" Or Mid(x, q, 1) = "X" Then
                                            FsizeInch = Mid(x, 1, q - 1)
                                            Exit For
                                        End If
                                    Next
                                    PName = ""
                                    If FsizeInch <= 28 Then
                                        con5.Open()
                                        If radfeet.Checked = True Then
                                            rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                        Else
                                            rec15 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                        End If
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con5)
                                        cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                        Precord3 = cmd.ExecuteReader
                                        While Precord3.Read
                                            PName = Precord3.GetString(0)
                                            Exit While
                                        End While
                                        Precord3.Close()
                                        con5.Close()
                                    Else
                                        If FsizeInch >= 28 Then
                                            con5.Open()
                                            If radfeet.Checked = True Then
                                                rec15 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                            Else
                                                rec15 = "Select distinct(msize) from sizescale where fsize=@fsize"
                                            End If
                                            cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con5)
                                            cmd.Parameters.AddWithValue("@fsize", record6.GetString(4))
                                            Precord3 = cmd.ExecuteReader
                                            While Precord3.Read
                                                PName = Precord3.GetString(0)
                                                Exit While
                                            End While
                                            Precord3.Close()
                                            con5.Close()
                                        End If
                                    End If
                                    If PName <> "" Then
                                        x = PName
                                    Else
                                        x = record6.GetString(4)
                                    End If
                                    con1.Open()
                                    Try
                                        Dim i1 As String = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(i1, con1)
                                        cmd.Parameters.AddWithValue("@p1", record6.GetValue(1).ToString())
                                        cmd.Parameters.AddWithValue("@p2", record6.GetValue(4).ToString())
                                        cmd.Parameters.AddWithValue("@p3", x)
                                        cmd.Parameters.AddWithValue("@p4", record6.GetValue(2).ToString())
                                        cmd.Parameters.AddWithValue("@p5", record6.GetValue(3).ToString())
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        con1.Close()
                                        con1.Open()
                                        Dim i1 As String = "insert into stdsiz2 values(@p1,@p2,@p3,@p4,@p5)"
                                        cmd = New MySql.Data.MySqlClient.MySqlCommand(i1, con1)
                                        cmd.Parameters.AddWithValue("@p1", record6.GetValue(1).ToString())
                                        cmd.Parameters.AddWithValue("@p2", record6.GetValue(4).ToString())
                                        cmd.Parameters.AddWithValue("@p3", x)
                                        cmd.Parameters.AddWithValue("@p4", record6.GetValue(2).ToString())
                                        cmd.Parameters.AddWithValue("@p5", record6.GetValue(3).ToString())
                                        cmd.ExecuteNonQuery()
                                    End Try
                                    con1.Close()
                                End If
                            End If
                        End While
                        record6.Close()
                    Catch ex As Exception
                        record6.Close()
                        con1.Close()
                        con5.Close()
                        MsgBox(ex.Message)
                    End Try

                Next A

            Next j

        End If
        Ak = 0

        StdAttr = New List(Of String)

        StdAttr.Clear()
        ' Both lists are refilled from stdsiz2 alone, so only qualities and sizes that received at
        ' least one bale are grouped below.
        Stdsiz.Clear()
        aReport = "select distinct (quality) from stdsiz2 order by stdsiz "
        cmd2 = New MySql.Data.MySqlClient.MySqlCommand(aReport, con)
        Precord1 = cmd2.ExecuteReader
        ' A read error closes the reader and is swallowed, leaving the list with whatever was read
        ' so far.
        Try
            While Precord1.Read
                Stdsiz.Add(Precord1.GetString(0))
            End While
            Precord1.Close()
        Catch ex As Exception
            Precord1.Close()
        End Try
        rec15 = "select distinct (stdsiz) from stdsiz2 order by stdsiz "
        cmd = New MySql.Data.MySqlClient.MySqlCommand(rec15, con)
        Precord = cmd.ExecuteReader
        Try
            While Precord.Read
                StdAttr.Add(Precord.GetString(0))
            End While

            Precord.Close()
        Catch ex As Exception
            Precord.Close()
        End Try

        ' Yields at most one report item per pair of quality and stdsiz value; pairs without a
        ' bale in range add nothing.
        For j = 0 To Stdsiz.Count - 1

            For Ak = 0 To StdAttr.Count - 1

                strpur = "select * from stdsiz2  where stdsiz =@stdsiz and quality =@quality"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(strpur, con)
                cmd1.Parameters.AddWithValue("@stdsiz", StdAttr(Ak))
                cmd1.Parameters.AddWithValue("@quality", Stdsiz(j))
                ' This reader on con stays open while con1 and con3 answer the per-bale lookups
                ' inside.
                Dim record1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader
                Try
                    While record1.Read()
                        ' ck1 is cleared for each stdsiz2 row and set when that row's bale passes
                        ' the date check. The group is emitted below only if ck1 is set when the
                        ' loop ends.
                        ck1 = False
                        con1.Open()
                        ' Looks the bale up again in finishedstock by the number stored first in
                        ' stdsiz2, and re-applies the date filter to each match.
                        Purchase = "select * from finishedstock where baleno =@baleno"
                        cmd3 = New MySql.Data.MySqlClient.MySqlCommand(Purchase, con1)
                        cmd3.Parameters.AddWithValue("@baleno", record1.GetString(0))
                        Precord = cmd3.ExecuteReader
                        While Precord.Read
                            If CheckGreaterMonth(Me.Datfrom.Text, Precord.GetValue(11)) And CheckGreaterMonth(Precord.GetValue(11), Me.Datto.Text) = True Then
                                ' Column 8 holds a one-letter unit code that is spelled out before
                                ' it goes to calculateArea; any other code is passed on trimmed
                                ' but otherwise unchanged.
                                CC = Precord.GetString(8)
                                CC = CC.Trim()

                                ck1 = True

                                If CC = "M" Then
                                    CC = "Meter"
                                ElseIf CC = "F" Then
                                    CC = "Feet"
                                ElseIf CC = "I" Then
                                    CC = "Inch"
                                ElseIf CC = "Y" Then
                                    CC = "Yard"
                                ElseIf CC = "P" Then
                                    CC = "Piece"

                                End If
                                ' Counts finishedstock matches, so a bale number found on two
                                ' in-range rows counts as two pieces.
                                dec_pcs = dec_pcs + 1
                                ' CName comes from finishedstock column 2 and Compname from the
                                ' third stdsiz2 column, the converted size; the last bale read
                                ' supplies both for the group label.
                                CName = Precord.GetString(2)
                                calculateArea(Precord.GetString(4), CC)
                                Compname = record1.GetString(2)
                                ' The area is read from cAREA straight after calculateArea runs:
                                ' it is added to the group total and kept alone in glAREA1 for
                                ' pricing this bale.
                                glAREA = glAREA + cAREA
                                glAREA1 = cAREA
                                aremarks = False
                                con3.Open()
                                ' Prices the bale from purchase: rate, plus the remarks column,
                                ' which is used as the penalty amount.
                                aReport = "select rate,remarks from purchase where baleno =@baleno"
                                cmd4 = New MySql.Data.MySqlClient.MySqlCommand(aReport, con3)
                                cmd4.Parameters.AddWithValue("@baleno", record1.GetString(0))

                                Precordp = cmd4.ExecuteReader
                                Try
                                    ' All three are zeroed first, so a bale with no purchase row
                                    ' adds no gross and no penalty; with several rows, the last
                                    ' one wins. A non-numeric value throws, the Catch closes the
                                    ' reader and con3, and anything already assigned stays.
                                    rate = 0
                                    cAREA = 0
                                    penalty = 0

                                    While Precordp.Read
                                        rate = Precordp.GetString(0)
                                        penalty = Precordp.GetString(1)
                                        aremarks = True
                                    End While
                                    Precordp.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    Precordp.Close()
                                    con3.Close()
                                End Try
                                ' The penalty is summed even when the pricing step below fails.
                                penaltytot = penaltytot + penalty
                                Try
                                    ' Worked example: rate 100, area 6 and penalty 50 add 600 to
                                    ' gross and 550 to net.
                                    grosstot = grosstot + (rate * glAREA1)
                                    nettot = nettot + ((rate * glAREA1) - penalty)
                                Catch ex As Exception

                                End Try
                            End If

                        End While
                        ' con1 is closed after each bale so the next stdsiz2 row can open it
                        ' again.
                        Precord.Close()
                        con1.Close()

                    End While
                    ' Closing again covers a group with no stdsiz2 rows, and is harmless when the
                    ' loop already closed con1.
                    con1.Close()
                    record1.Close()
                Catch ex As Exception
                    con1.Close()
                    record1.Close()
                End Try
                If ck1 = True Then
                    ' np is net amount per unit of area: net 950 over area 10 gives 95. There is
                    ' no Try around the division, so a group with a total area of 0 throws out of
                    ' the whole method.
                    np = nettot / glAREA
                    amount = grosstot

                    ' Format rounds gross to two decimals as text, which converts back to Decimal
                    ' on assignment; for example, 600.456 becomes 600.46.
                    amount = Format(amount, "0.00")
                    Dim cls As New classPayReport

                    ' The label joins the last bale's column 2, the converted size, and the design
                    ' and color box text.
                    cls.Quality = CName & "  - " & Compname & "  - " & cmbdegn.Text & "   " & cmbcolor.Text
                    cls.dtfrom = Datfrom.Text
                    cls.dtto = Datto.Text
                    cls.company = CompanyNam
                    cls.companyad = CompanyAddress1
                    cls.Pcs = dec_pcs
                    cls.Area = glAREA
                    cls.GrossAmount = amount
                    cls.Penalty = penaltytot
                    amount = amount - penaltytot
                    ' NetAmount is the summed net, so every penalty is already taken off; AvgRate
                    ' receives np.
                    cls.NetAmount = nettot
                    amount = np
                    cls.AvgRate = amount
                    pclssr.Add(cls)
                End If
                ' Reset after every pair, emitted or not, so totals never carry into the next
                ' group.
                ck1 = False
                dec_pcs = 0
                amount = 0
                glAREA = 0
                CC = ""
                np = 0
                penaltytot = 0
                grosstot = 0
                nettot = 0
            Next
        Next

        ' Binding the finished list replaces the report data, and RefreshReport redraws
        ' ReportViewer1 from it.
        BindingSource.DataSource = pclssr
        Me.ReportViewer1.RefreshReport()
    End Function

End Class
