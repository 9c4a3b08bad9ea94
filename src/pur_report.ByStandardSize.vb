' Builds a purchase report grouped by standard size in two passes over the database. The first
' pass empties the stdsiz work table. It then walks finished-stock rows whose size maps to the
' chosen standard size, or to every standard size when none is chosen, and keeps those whose date
' passes the From/To test. For each kept bale it records the bale and a chosen standard size. The
' second pass reads stdsiz back one standard size at a time, totals pieces, area, gross and net
' amounts and penalties from finishedstock and purchase, and adds one classPayReport line per
' group before binding them to the report viewer.
Imports MySql.Data.MySqlClient
Partial Public Class pur_report
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads on con never open it, so con must already be open on entry. The nested lookups and
    ''' writes use con1, con2 and con3 because a MySqlConnection allows only one open data reader at
    ''' a time, and the outer reader on con is still being read. con1 and con3 are opened before
    ''' each use, so they must be closed when this runs, since opening an already open connection
    ''' throws.
    ''' </summary>
    Function load_data_Size2()
        Dim cmdf As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd2, cmd3 As New MySqlCommand
        Dim str, str2, str3 As String
        Dim book As Boolean
        Dim rate, avarate As Decimal
        Dim msr, totalMsr, totalMsr2, totalArea As Decimal
        Dim pcs, DOx, DOy As Integer
        Dim Rtype, sqlt, lMsr As String
        Dim SrNo, area As Integer
        Dim pieceArea As Decimal
        Dim penaltytot, penalty As Decimal
        Dim SizeFrom, sizeTo, size, scale, HeadQlt, mixqlt, remarks As String

        Dim rdr, DataReader, rdr1, rdr3 As MySqlDataReader
        Dim pmsr As List(Of classPayReport)
        Dim qlt As String
        Dim lst As New List(Of String)
        Dim st, st1, st2 As String
        Dim lst2 As New List(Of String)

        ' Running totals start at zero. The group totals are reset again after each standard size
        ' in the second pass. HeadQlt, mixqlt and scale are simply overwritten by the next piece
        ' read.
        pcs = 0
        avarate = 0
        msr = 0
        totalMsr = 0
        totalMsr2 = 0
        totalArea = 0
        pieceArea = 0
        Rtype = ""
        HeadQlt = ""
        mixqlt = ""
        rate = 0
        penaltytot = 0
        penalty = 0
        qlt = ""
        book = False
        scale = ""
        ' pmsr collects one report line per standard size and becomes the report's data source at
        ' the end.
        pmsr = New List(Of classPayReport)
        ' With a size chosen, only the finished sizes mapped to it are scanned. With none chosen,
        ' the Else branch repeats the same scan for every standard size found in sizescale.
        If cmbsize.Text <> "" Then
            sqlt = "Select distinct (fsize) from sizescale where msize=@msize"
            cmd1 = New MySqlCommand(sqlt, con)
            cmd1.Parameters.AddWithValue("@msize", cmbsize.Text)
            ' lst receives each fsize mapped to the chosen msize. An empty result leaves the loop
            ' below with nothing to scan, so stdsiz stays empty and the report gets no lines.
            DataReader = cmd1.ExecuteReader
            While DataReader.Read
                lst.Add(DataReader.GetString(0))
            End While
            DataReader.Close()
            ' stdsiz is cleared before refilling so rows from an earlier run do not mix into this
            ' report. A failed delete is swallowed and the inserts go ahead on top of whatever
            ' remains.
            Try
                con2.Open()
                Dim sq As String = "delete from stdsiz"
                Dim cmr As New MySqlCommand(sq, con2)
                cmr.ExecuteNonQuery()
                con2.Close()
            Catch ex As Exception
                con2.Close()
            End Try
            ' Each finished size is queried on its own, so every matching finishedstock row
            ' becomes a separate stdsiz row.
            For k As Integer = 0 To lst.Count - 1
                ' RadioButton1 selects all finished stock; otherwise the same queries add instock
                ' = 1. Each filled combo narrows by quality, design or color. Any mix not matched
                ' by the first four patterns, such as quality empty with design set, goes to the
                ' last query.
                If RadioButton1.Checked = True Then
                    If cmbsize.Text <> "" Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz order by quality , siz "
                        Else
                            ' In this catch-all an empty combo turns its condition into a
                            ' match-all. With quality and color empty but design set, @quality =
                            ' '' and @color = '' are true, so only design filters the rows.
                            str = "select * from finishedstock where siz = @siz and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) order by quality , siz "
                        End If
                    End If
                Else
                    If cmbsize.Text <> "" Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and instock = 1 order by quality , siz "
                        Else
                            str = "select * from finishedstock where siz = @siz and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and instock = 1 order by quality , siz "
                        End If
                    End If
                End If
                cmdf = New MySqlCommand(str, con)
                cmdf.Parameters.AddWithValue("@siz", lst(k))
                cmdf.Parameters.AddWithValue("@quality", cmbqlity.Text)
                cmdf.Parameters.AddWithValue("@design", cmbdegn.Text)
                cmdf.Parameters.AddWithValue("@color", cmbcolor.Text)
                ' rdr stays open on con while each row triggers lookups and inserts on con1, which
                ' is why those go through a second connection.
                rdr = cmdf.ExecuteReader
                Try
                    Do While rdr.Read = True
                        ' A row is kept only when both CheckGreaterMonth calls return True: the
                        ' first compares the From date with column 11, the second compares column
                        ' 11 with the To date.
                        If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(11)) = True And CheckGreaterMonth(rdr.GetValue(11), Datto.Text) Then
                            con1.Open()
                            ' First lookup is the msize mapped to this row's finished size in
                            ' column 4. Only the first row read is used.
                            sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                            cmd1 = New MySqlCommand(sqlt, con1)
                            cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                            DataReader = cmd1.ExecuteReader
                            While DataReader.Read
                                size = DataReader.GetString(0)
                                Exit While
                            End While
                            DataReader.Close()
                            con1.Close()
                            If size <> "" Then
                                Trim(size)
                                lMsr = size
                                With size
                                    ' The characters before the first x or X become area through
                                    ' an implicit string-to-Integer conversion. For "5x8" area is
                                    ' 5, for "150x240" area is 150. A non-numeric prefix throws
                                    ' InvalidCastException, which the outer Catch handles by
                                    ' ending this finished size's scan.
                                    For a As Integer = 1 To size.Length
                                        If Mid(size, a, 1) = "x" Or Mid(size, a, 1) = "X" Then
                                            area = Mid(size, 1, a - 1)
                                            Exit For
                                        End If
                                    Next
                                End With
                                lMsr = ""
                                ' The leading number picks the column to store. 28 or less takes
                                ' msize when radfeet is checked and ysize otherwise; anything
                                ' above 28 swaps them. Exactly 28 goes to the first branch because
                                ' it is tested first.
                                If area <= 28 Then
                                    con1.Open()
                                    ' Example: "5x8" with radfeet checked reads msize here, while
                                    ' "150x240" with radfeet checked falls to the next branch and
                                    ' reads ysize.
                                    If radfeet.Checked = True Then
                                        sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                                    Else
                                        sqlt = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                    End If
                                    cmd1 = New MySqlCommand(sqlt, con1)
                                    cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                                    DataReader = cmd1.ExecuteReader
                                    While DataReader.Read
                                        lMsr = DataReader.GetString(0)
                                        Exit While
                                    End While
                                    DataReader.Close()
                                    con1.Close()
                                ElseIf area >= 28 Then
                                    con1.Open()
                                    If radfeet.Checked = True Then
                                        sqlt = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                    Else
                                        sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                                    End If
                                    cmd1 = New MySqlCommand(sqlt, con1)
                                    cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                                    DataReader = cmd1.ExecuteReader
                                    While DataReader.Read
                                        lMsr = DataReader.GetString(0)
                                        Exit While
                                    End While
                                    DataReader.Close()
                                    con1.Close()
                                End If
                                ' When the chosen column yields nothing, the raw finished size
                                ' from column 4 is stored instead, so each inserted row gets a
                                ' non-empty stdsiz value.
                                If lMsr <> "" Then
                                    size = lMsr
                                Else
                                    size = rdr.GetString(4)
                                End If
                                con1.Open()
                                Try
                                    ' Each insert writes bale number (column 1), finished size,
                                    ' chosen standard size and quality (column 2) in stdsiz column
                                    ' order. The second pass reads them back by position: 0 is the
                                    ' bale, 2 the standard size.
                                    st = "insert into stdsiz values(@baleno, @siz, @stdsiz, @quality)"
                                    cmd2 = New MySqlCommand(st, con1)
                                    cmd2.Parameters.AddWithValue("@baleno", rdr.GetValue(1).ToString)
                                    cmd2.Parameters.AddWithValue("@siz", rdr.GetValue(4).ToString)
                                    cmd2.Parameters.AddWithValue("@stdsiz", size)
                                    cmd2.Parameters.AddWithValue("@quality", rdr.GetValue(2).ToString)
                                    cmd2.ExecuteNonQuery()
                                Catch
                                    con1.Close()
                                    con1.Open()
                                    st = "insert into stdsiz values(@baleno, @siz, @stdsiz, @quality)"
                                    cmd2 = New MySqlCommand(st, con1)
                                    cmd2.Parameters.AddWithValue("@baleno", rdr.GetValue(1).ToString)
                                    cmd2.Parameters.AddWithValue("@siz", rdr.GetValue(4).ToString)
                                    cmd2.Parameters.AddWithValue("@stdsiz", size)
                                    cmd2.Parameters.AddWithValue("@quality", rdr.GetValue(2).ToString)
                                    cmd2.ExecuteNonQuery()
                                End Try
                                con1.Close()
                            End If
                        End If
                    Loop
                    rdr.Close()
                Catch ex As Exception
                    con1.Close()
                    rdr.Close()
                End Try
            Next
        Else
            ' No size chosen: clear stdsiz the same way, then gather every distinct msize so each
            ' standard size is scanned in turn.
            Try
                con2.Open()
                Dim sq As String = "delete from stdsiz"
                Dim cmr As New MySqlCommand(sq, con2)
                cmr.ExecuteNonQuery()
                con2.Close()
            Catch ex As Exception
                con2.Close()
            End Try
            Try
                sqlt = "Select distinct (msize) from sizescale order by msize"
                cmd1 = New MySqlCommand(sqlt, con)
                rdr = cmd1.ExecuteReader
                While rdr.Read
                    lst2.Add(rdr.GetString(0))
                End While
                rdr.Close()
            Catch ex As Exception
                rdr.Close()
            End Try
            ' For each msize, lst is cleared and refilled with its fsizes before the same per-size
            ' queries and inserts run.
            For I As Integer = 0 To lst2.Count - 1
                lst.Clear()
                Try
                    sqlt = "Select distinct (fsize) from sizescale where msize=@msize"
                    cmd1 = New MySqlCommand(sqlt, con)
                    cmd1.Parameters.AddWithValue("@msize", lst2(I))
                    rdr = cmd1.ExecuteReader
                    While rdr.Read
                        lst.Add(rdr.GetString(0))
                    End While
                    rdr.Close()
                Catch ex As Exception
                    rdr.Close()
                End Try
                For k As Integer = 0 To lst.Count - 1
                    ' Query choice mirrors the single-size branch, with RadioButton1 again
                    ' choosing all stock or only rows with instock = 1.
                    If RadioButton1.Checked = True Then
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and color = @color order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz order by quality , siz "
                        Else
                            str = "select * from finishedstock where siz = @siz and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) order by quality , siz "
                        End If
                    Else
                        If cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality  and design = @design and color = @color and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality  and design = @design and color = @color and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and design = @design and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and quality = @quality and instock = 1 order by quality , siz "
                        ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
                            str = "select * from finishedstock where siz = @siz and instock = 1 order by quality , siz "
                        Else
                            str = "select * from finishedstock where siz = @siz and (@quality = '' or quality = @quality) and (@design = '' or design = @design) and (@color = '' or color = @color) and instock = 1 order by quality , siz "
                        End If
                    End If
                    cmdf = New MySqlCommand(str, con)
                    cmdf.Parameters.AddWithValue("@siz", lst(k))
                    cmdf.Parameters.AddWithValue("@quality", cmbqlity.Text)
                    cmdf.Parameters.AddWithValue("@design", cmbdegn.Text)
                    cmdf.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ' rdr is reused for each finished size's query after the msize and fsize
                    ' readers above have been closed, keeping a single open reader on con.
                    rdr = cmdf.ExecuteReader
                    Try
                        Do While rdr.Read = True
                            ' Same date test, size parsing, column choice and insert with one
                            ' retry as the single-size branch, applied to every finished size of
                            ' every standard size.
                            If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(11)) = True And CheckGreaterMonth(rdr.GetValue(11), Datto.Text) Then
                                con1.Open()
                                sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                                cmd1 = New MySqlCommand(sqlt, con1)
                                cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                                DataReader = cmd1.ExecuteReader
                                While DataReader.Read
                                    size = DataReader.GetString(0)
                                    Exit While
                                End While
                                DataReader.Close()
                                con1.Close()
                                If size <> "" Then
                                    Trim(size)
                                    lMsr = size
                                    With size
                                        For a As Integer = 1 To size.Length
                                            If Mid(size, a, 1) = "x" Or Mid(size, a, 1) = "X" Then
                                                area = Mid(size, 1, a - 1)
                                                Exit For
                                            End If
                                        Next
                                    End With
                                    lMsr = ""
                                    ' Same split at 28 as above: the leading number of the msize
                                    ' decides whether msize or ysize is stored, with radfeet
                                    ' swapping the two.
                                    If area <= 28 Then
                                        con1.Open()
                                        If radfeet.Checked = True Then
                                            sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                                        Else
                                            sqlt = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                        End If
                                        cmd1 = New MySqlCommand(sqlt, con1)
                                        cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                                        DataReader = cmd1.ExecuteReader
                                        While DataReader.Read
                                            lMsr = DataReader.GetString(0)
                                            Exit While
                                        End While
                                        DataReader.Close()
                                        con1.Close()
                                    ElseIf area >= 28 Then
                                        con1.Open()
                                        If radfeet.Checked = True Then
                                            sqlt = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                        Else
                                            sqlt = "Select distinct(msize) from sizescale where fsize=@fsize"
                                        End If
                                        cmd1 = New MySqlCommand(sqlt, con1)
                                        cmd1.Parameters.AddWithValue("@fsize", rdr.GetString(4))
                                        DataReader = cmd1.ExecuteReader
                                        While DataReader.Read
                                            lMsr = DataReader.GetString(0)
                                            Exit While
                                        End While
                                        DataReader.Close()
                                        con1.Close()
                                    End If
                                    If lMsr <> "" Then
                                        size = lMsr
                                    Else
                                        size = rdr.GetString(4)
                                    End If
                                    ' The insert runs on con1 while rdr is still open on con; its
                                    ' retry closes and reopens only con1.
                                    con1.Open()
                                    Try
                                        st = "insert into stdsiz values(@baleno, @siz, @stdsiz, @quality)"
                                        cmd2 = New MySqlCommand(st, con1)
                                        cmd2.Parameters.AddWithValue("@baleno", rdr.GetValue(1).ToString)
                                        cmd2.Parameters.AddWithValue("@siz", rdr.GetValue(4).ToString)
                                        cmd2.Parameters.AddWithValue("@stdsiz", size)
                                        cmd2.Parameters.AddWithValue("@quality", rdr.GetValue(2).ToString)
                                        cmd2.ExecuteNonQuery()
                                    Catch
                                        con1.Close()
                                        con1.Open()
                                        st = "insert into stdsiz values(@baleno, @siz, @stdsiz, @quality)"
                                        cmd2 = New MySqlCommand(st, con1)
                                        cmd2.Parameters.AddWithValue("@baleno", rdr.GetValue(1).ToString)
                                        cmd2.Parameters.AddWithValue("@siz", rdr.GetValue(4).ToString)
                                        cmd2.Parameters.AddWithValue("@stdsiz", size)
                                        cmd2.Parameters.AddWithValue("@quality", rdr.GetValue(2).ToString)
                                        cmd2.ExecuteNonQuery()
                                    End Try
                                    con1.Close()
                                End If
                            End If
                        Loop
                        rdr.Close()
                    Catch ex As Exception
                        con1.Close()
                        rdr.Close()
                    End Try
                Next
            Next
        End If
        ' Second pass: each distinct stdsiz value becomes one report group, sorted as text by the
        ' database.
        SrNo = 0
        Dim lst1 As New List(Of String)
        lst1.Clear()
        ' Text sorting places "10x14" before "5x8" because '1' sorts before '5'.
        sqlt = "select distinct (stdsiz) from stdsiz order by stdsiz "
        cmd1 = New MySqlCommand(sqlt, con)
        DataReader = cmd1.ExecuteReader
        Try
            While DataReader.Read
                lst1.Add(DataReader.GetString(0))
            End While
            DataReader.Close()
        Catch
            DataReader.Close()
        End Try
        ' For each standard size every stored bale is looked up again in finishedstock and priced
        ' from purchase.
        For j As Integer = 0 To lst1.Count - 1
            '1st
            st = "select * from stdsiz  where stdsiz = @stdsiz"
            cmdf = New MySqlCommand(st, con)
            cmdf.Parameters.AddWithValue("@stdsiz", lst1(j))
            rdr = cmdf.ExecuteReader
            Try
                While rdr.Read()
                    ' book is reset for each stdsiz row and set only when a finishedstock row for
                    ' that bale passes the date test. After the loop it reflects the last bale
                    ' read in the group.
                    book = False
                    con1.Open()
                    st1 = "select * from finishedstock where baleno = @baleno"
                    cmd2 = New MySqlCommand(st1, con1)
                    ' Column 0 of the stdsiz row is the bale number written first by the insert.
                    cmd2.Parameters.AddWithValue("@baleno", rdr.GetString(0))
                    rdr1 = cmd2.ExecuteReader
                    While rdr1.Read()
                        ' The date test is repeated here because stdsiz keeps only bale numbers,
                        ' and finishedstock may hold several rows per bale.
                        If CheckGreaterMonth(Datfrom.Text, rdr1.GetValue(11)) = True And CheckGreaterMonth(rdr1.GetValue(11), Datto.Text) Then
                            ' Column 8 holds a one-letter unit code expanded to the unit name
                            ' passed to calculateArea. An unlisted code is passed on as read, only
                            ' trimmed.
                            Rtype = rdr1.GetString(8)
                            Rtype = Rtype.Trim
                            book = True
                            If Rtype = "M" Then
                                Rtype = "Meter"
                            ElseIf Rtype = "F" Then
                                Rtype = "Feet"
                            ElseIf Rtype = "I" Then
                                Rtype = "Inch"
                            ElseIf Rtype = "Y" Then
                                Rtype = "Yard"
                            ElseIf Rtype = "P" Then
                                Rtype = "Peice"
                            End If
                            ' Each passing finishedstock row counts as one piece.
                            pcs = pcs + 1
                            HeadQlt = rdr1.GetString(2)
                            mixqlt = rdr1.GetString(3)
                            ' calculateArea sets the shared field cAREA, read just below. The call
                            ' must come before the totals use it.
                            calculateArea(rdr1.GetString(4), Rtype)
                            ' scale is the standard size from stdsiz column 2, the same for every
                            ' row of this group.
                            scale = rdr.GetString(2)
                            totalArea = totalArea + cAREA
                            pieceArea = cAREA
                            rate = 0
                            penalty = 0
                            ' rate and penalty start at zero for each piece, so a bale with no
                            ' purchase row adds a piece and its area but no money. penalty is
                            ' taken from the remarks column.
                            con3.Open()
                            st2 = "select rate,remarks from purchase where baleno = @baleno"
                            cmd3 = New MySqlCommand(st2, con3)
                            cmd3.Parameters.AddWithValue("@baleno", rdr.GetString(0))
                            rdr3 = cmd3.ExecuteReader
                            Try
                                ' If several purchase rows match, the last one read wins. A
                                ' non-numeric value makes CDec throw; the Catch closes the reader,
                                ' and whatever was read before stays.
                                Do While rdr3.Read = True
                                    rate = CDec(rdr3.GetString(0))
                                    penalty = CDec(rdr3.GetString(1))
                                Loop
                                rdr3.Close()
                                con3.Close()
                            Catch ex As Exception
                                rdr3.Close()
                                con3.Close()
                            End Try
                            ' Example: two pieces with areas 20 and 30 at rate 10 and penalty 5
                            ' each give totalArea 50, totalMsr 500, totalMsr2 490 and penaltytot
                            ' 10.
                            penaltytot = penaltytot + penalty
                            Try
                                ' Gross adds rate times this piece's area; net adds the same less
                                ' this piece's penalty.
                                totalMsr = totalMsr + (rate * pieceArea)
                                totalMsr2 = totalMsr2 + ((rate * pieceArea) - penalty)
                            Catch ex As Exception

                            End Try
                        End If
                    End While
                    rdr1.Close()
                    con1.Close()
                End While
                con1.Close()
                rdr.Close()
            Catch ex As Exception
                con1.Close()
                rdr.Close()
            End Try
            '3rd
            If book = True Then
                ' Average rate is net amount over total area: in the example above 490 / 50 gives
                ' 9.8. A zero totalArea with book set raises DivideByZeroException, which nothing
                ' here catches.
                rate = totalMsr2 / totalArea
                msr = totalMsr
                ' Formatting to "0.00" and assigning back to the Decimal rounds the gross amount
                ' to two places for the report.
                msr = Format(msr, "0.00")
                ' The label joins the head and mix quality of the last piece read, the standard
                ' size and the chosen color text. Pcs, Area, GrossAmount, Penalty, NetAmount and
                ' AvgRate carry the group totals.
                pmsr.Add(New classPayReport With {.Quality = HeadQlt & "  - " & mixqlt & "  - " & scale & "   " & cmbcolor.Text, .dtfrom = Datfrom.Text, .dtto = Datto.Text, .company = CompanyNam, .companyad = CompanyAddress1, .Pcs = pcs, .Area = totalArea, .GrossAmount = msr, .Penalty = penaltytot, .NetAmount = totalMsr2, .AvgRate = rate})
                msr = msr - penaltytot
                msr = rate
            End If
            ' Group totals are reset so the next standard size starts from zero.
            book = False
            pcs = 0
            msr = 0
            totalArea = 0
            Rtype = ""
            rate = 0
            penaltytot = 0
            totalMsr = 0
            totalMsr2 = 0
        Next
        ' Binding the list and refreshing redraws the report with one line for each group whose
        ' flag was set.
        BindingSource.DataSource = pmsr
        ReportViewer1.RefreshReport()
    End Function
End Class
