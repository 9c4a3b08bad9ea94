' Both functions fill ListView1 with the items issued under the id typed into txtissueto, grouped
' by each distinct osno found in issueorder. For each osno they rebuild a set of class-level
' parallel lists indexed like tno_list, then turn sizes into areas, then write rows from those
' lists. The lists are tno_list, isu_qnty, quality_list, design_list, color_list, size_list and
' area_list. Every query runs on the shared connection con, and each reader is closed before the
' next command runs, because a MySqlConnection allows only one open reader at a time. Calculate
' runs once after all osno groups are written. LoadSlipData_byid2 can also narrow by slip number
' and, through CheckBox2 and CheckBox3, switch detail sources and list single units.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one ListView1 row per tno or one row per issued unit, with columns quality, design,
    ''' colour, size, area, quantity and a running serial number slno.
    ''' </summary>
    Function LoadSlipData_byid2() As Boolean
        Dim query As String
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()
        Dim cmd2 As MySqlCommand
        Dim dr2, dr3, dr4 As MySqlDataReader
        Dim osnobyid As New List(Of String)
        Dim tno_byid As List(Of String)
        Dim quant As List(Of String)
        Dim len_byid As List(Of String)
        Dim siz_byid As List(Of String)
        Dim rowlen As Integer

        osnobyid.Clear()
        ' An empty slip number means every slip for the id is loaded. When both boxes are filled,
        ' only that slip is loaded.
        If txtslipno.Text = "" And txtissueto.Text <> "" Then
            query = "select distinct(osno) from issueorder where id=@id order by osno,paymode"
        ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
            query = "select distinct(osno) from issueorder where slipno=@slipno and id=@id order by osno,paymode"
        End If
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader

        cmd = New MySqlCommand(query, con)
        ' Both parameters are always added, so the same command setup serves either query text.
        ' The unused @slipno is simply ignored when the query has no such placeholder.
        cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        dr = cmd.ExecuteReader

        While dr.Read
            osnobyid.Add(dr.GetString(0))
        End While
        ' The reader must be closed here, because the per-osno commands below reuse con and cannot
        ' run while this reader is open.
        dr.Close()


        Dim index As Integer = 0
        ' The shared lists are cleared at the start of each pass, so each osno's rows are built
        ' only from that osno's tno values.
        For index = 0 To osnobyid.Count - 1
            If txtslipno.Text = "" And txtissueto.Text <> "" Then
                query = "select distinct(tno) from issueorder where osno=@osno and id=@id"
            ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                query = "select distinct(tno) from issueorder where slipno=@slipno and osno=@osno and id=@id"
            End If

            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
            cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
            dr2 = cmd2.ExecuteReader

            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()
            ' tno_list fixes the order and count that every other list must follow by index.
            While dr2.Read()
                tno_list.Add(dr2.GetValue(0))
            End While
            dr2.Close()

            For index2 As Integer = 0 To tno_list.Count - 1
                If txtslipno.Text = "" And txtissueto.Text <> "" Then
                    query = "select quantity from issueorder where  tno=@tno and osno=@osno and id=@id"
                ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                    query = "select quantity from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                End If
                cmd2 = New MySqlCommand(query, con)
                cmd2.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
                dr2 = cmd2.ExecuteReader
                ' The quantities of all matching issueorder rows for this tno are added together.
                ' For example, rows holding "3" and "2" give qnty 5.
                Dim qnty As Integer = 0
                While dr2.Read
                    ' GetString returns text, which VB converts to a number for the addition. A
                    ' non-numeric value throws here.
                    qnty = qnty + dr2.GetString(0)
                End While
                dr2.Close()
                isu_qnty.Add(qnty)

            Next


            ' quality_list, design_list, color_list, size_list and area_list stay aligned with
            ' tno_list: a tno with no details row gets a blank quality, design and colour.
            For index2 As Integer = 0 To tno_list.Count - 1
                ' With CheckBox2 cleared, the details come from sheetdetails by osno and tno only.
                ' With it checked, they come from isudetails, filtered like the issueorder
                ' queries.
                If CheckBox2.Checked = False Then
                    query = "select quality,design,color from sheetdetails where osno=@osno and tno=@tno"
                    cmd2 = New MySqlCommand(query, con)
                    cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                    cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                    dr2 = cmd2.ExecuteReader
                    'quality
                    While dr2.Read
                        quality_list.Add(dr2.GetValue(0))
                        design_list.Add(dr2.GetValue(1))
                        color_list.Add(dr2.GetValue(2))
                        ' Exit While keeps only the first matching row, so each tno adds at most
                        ' one entry to each list.
                        Exit While
                    End While
                    dr2.Close()

                Else
                    'quality
                    If txtslipno.Text = "" And txtissueto.Text <> "" Then
                        ' The ph and wp columns are stored in design_list and color_list, and they
                        ' fill those display columns when CheckBox2 is checked.
                        query = "select quality,ph,wp from isudetails where osno =@osno and wf =@tno and id =@id"
                    ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                        query = "select quality,ph,wp from isudetails where osno =@osno and wf =@tno and slipno=@slipno and id =@id"
                    End If
                    cmd2 = New MySqlCommand(query, con)
                    cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                    cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                    cmd2.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
                    dr2 = cmd2.ExecuteReader
                    While dr2.Read
                        quality_list.Add(dr2.GetValue(0))
                        design_list.Add(dr2.GetValue(1))
                        color_list.Add(dr2.GetValue(2))
                        Exit While
                    End While
                    dr2.Close()

                End If
                ' Each earlier pass added exactly one entry, so Count equals index2 only when this
                ' pass found no row.
                If quality_list.Count = index2 Then
                    quality_list.Add("")
                    design_list.Add("")
                    color_list.Add("")
                End If
                'size
                If txtslipno.Text = "" And txtissueto.Text <> "" Then
                    query = "select paymode from issueorder where  tno=@tno and osno=@osno and id=@id"
                ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                    query = "select paymode from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                End If
                cmd2 = New MySqlCommand(query, con)
                cmd2.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
                dr2 = cmd2.ExecuteReader
                ' Only the first paymode value for this tno goes into size_list. That value is
                ' what calculateArea converts below.
                While dr2.Read
                    size_list.Add(dr2.GetString(0))
                    Exit While
                End While
                dr2.Close()
            Next

            'len
            Dim unit_size As String = ""
            ' len is read once per osno, not per tno. Its first value decides the unit for every
            ' size in this osno.
            If txtslipno.Text = "" And txtissueto.Text <> "" Then
                query = "select len from issueorder where osno=@osno and tno=@tno and id=@id"
            ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                query = "select len from issueorder where osno=@osno and tno=@tno and slipno=@slipno and id=@id"
            End If
            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
            ' The tno comes from position i of tno_list. i is a member outside this method, not
            ' one of the loop indexes here.
            cmd2.Parameters.AddWithValue("@tno", tno_list.Item(i))
            cmd2.Parameters.AddWithValue("@slipno", txtslipno.Text)
            cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
            dr3 = cmd2.ExecuteReader
            dr3.Read()
            unit_size = dr3.GetValue(0)
            dr3.Close()

            'size convert
            calc_siz_list.Clear()
            ' calc_siz_list is rebuilt per osno as a copy of size_list, in the same order.
            For index4 As Integer = 0 To size_list.Count - 1
                calc_siz_list.Add(size_list.Item(index4))
                If unit_size = "M" Then
                    calculateArea(size_list.Item(index4), "Meter")
                ElseIf unit_size = "F" Then
                    calculateArea(size_list.Item(index4), "Feet")
                ElseIf unit_size = "Y" Then
                    calculateArea(size_list.Item(index4), "Yard")
                ElseIf unit_size = "I" Then
                    calculateArea(size_list.Item(index4), "Inch")
                ElseIf unit_size = "P" Then
                    calculateArea(size_list.Item(index4), "Piece")
                End If
                ' cAREA is read after calculateArea returns. If unit_size matches none of the five
                ' letters, no call is made and the value cAREA already holds is added.
                area_list.Add(cAREA)
            Next

            ' slno restarts at 1 for each osno. With CheckBox2 checked, it also restarts for each
            ' tno.
            Dim slno As Integer = 1
            For index2 As Integer = 0 To tno_list.Count - 1
                ' When CheckBox2 is checked, each issued unit becomes its own row with quantity
                ' "1".
                If CheckBox2.Checked Then
                    slno = 1
                    ' isu_qnty gives the loop count. A quantity of 3 gives three rows with slno 1,
                    ' 2 and 3, unless mapno filters some out.
                    For index4 As Integer = 0 To isu_qnty.Item(index2) - 1
                        Dim fl As String = False
                        ' With CheckBox3 checked, a unit is listed only if mapno has no entry with
                        ' its slno and the same quality, design, colour and size.
                        If CheckBox3.Checked Then
                            If txtslipno.Text = "" And txtissueto.Text <> "" Then
                                query = "select * from mapno where id =@id and sno = @sno And quality = @quality And design = @design And colour =@colour And siz = @siz"
                            ElseIf txtslipno.Text <> "" And txtissueto.Text <> "" Then
                                query = "select * from mapno where slipno=@slipno and id =@id and sno = @sno And quality = @quality And design = @design And colour =@colour And siz = @siz"
                            End If
                            Dim cmd_1 As MySqlCommand = New MySqlCommand(query, con)
                            cmd_1.Parameters.AddWithValue("@slipno", txtslipno.Text)
                            cmd_1.Parameters.AddWithValue("@id", txtissueto.Text)
                            ' The serial number is sent as text, so it is matched against mapno's
                            ' sno as a string.
                            cmd_1.Parameters.AddWithValue("@sno", CStr(slno))
                            cmd_1.Parameters.AddWithValue("@quality", quality_list(index2))
                            cmd_1.Parameters.AddWithValue("@design", design_list(index2))
                            cmd_1.Parameters.AddWithValue("@colour", color_list(index2))
                            cmd_1.Parameters.AddWithValue("@siz", size_list(index2))
                            Dim dr_1 As MySqlDataReader = cmd_1.ExecuteReader
                            Try
                                While dr_1.Read()
                                    fl = True
                                End While
                                ' A match means the unit is already in mapno, so no row is added.
                                ' slno still advances, so with quantity 3 and sno 2 mapped, rows 1
                                ' and 3 appear.
                                If fl = True Then

                                Else
                                    ListView1.Items.Add(quality_list.Item(index2))
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(index2))
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(index2))
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(index2))
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(index2))
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add("1")
                                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(slno)
                                End If

                                slno += 1
                                dr_1.Close()
                            Catch ex As Exception
                                dr_1.Close()
                            End Try
                        Else
                            ' Without CheckBox3, every unit gets a row, and slno counts them
                            ' consecutively.
                            ListView1.Items.Add(quality_list.Item(index2))
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(index2))
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(index2))
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(index2))
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(index2))
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add("1")
                            ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(slno)
                            slno += 1
                        End If
                    Next
                Else
                    ' If an entry is missing, the exception is swallowed, the partial row is
                    ' removed and slno does not advance.
                    rowlen = ListView1.Items.Count
                    Try
                        ListView1.Items.Add(quality_list.Item(index2))
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(index2))
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(index2))
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(index2))
                        ' The row's area is the unit area times the summed quantity. An area of 6
                        ' with quantity 4 shows 24.
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(index2) * isu_qnty.Item(index2))
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(isu_qnty.Item(index2))
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(slno)
                        slno += 1
                    Catch ex As Exception
                        If ListView1.Items.Count > rowlen Then ListView1.Items.RemoveAt(ListView1.Items.Count - 1)

                    End Try

                End If
            Next
        Next
        ' Calculate runs once, after rows for every osno are in ListView1.
        Call Calculate()
        ' Every path that reaches the end returns False.
        Return False
    End Function

    ''' <summary>
    ''' Does the same as LoadSlipData_byid2, but filters only by the id in txtissueto. Details
    ''' always come from sheetdetails, and rows have no serial-number column.
    ''' </summary>
    Function LoadSlipData_byid() As Boolean
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()
        Dim cmd2 As MySqlCommand
        Dim dr2, dr3 As MySqlDataReader
        Dim osnobyid As New List(Of String)
        Dim tno_byid As List(Of String)
        Dim quant As List(Of String)
        Dim len_byid As List(Of String)
        Dim siz_byid As List(Of String)
        Dim rowlen As Integer

        osnobyid.Clear()
        ' Every slip for the id is included, because no slip number filter is applied.
        Dim query As String = "select distinct(osno) from issueorder where id=@id order by osno,paymode"
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader

        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        dr = cmd.ExecuteReader

        While dr.Read
            osnobyid.Add(dr.GetString(0))
        End While
        dr.Close()


        Dim index As Integer = 0
        For index = 0 To osnobyid.Count - 1
            ' tno values are gathered per osno, and the shared lists are cleared just after the
            ' command is built.
            query = "select distinct(tno) from issueorder where id=@id and osno=@osno"
            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
            cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
            dr2 = cmd2.ExecuteReader

            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()
            While dr2.Read()
                tno_list.Add(dr2.GetValue(0))
            End While
            dr2.Close()

            For index2 As Integer = 0 To tno_list.Count - 1
                query = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno"
                cmd2 = New MySqlCommand(query, con)
                cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                dr2 = cmd2.ExecuteReader
                Dim qnty As Integer = 0
                While dr2.Read
                    ' The text quantities are converted and summed, so "3" and "2" give 5, and a
                    ' non-numeric value throws.
                    qnty = qnty + dr2.GetString(0)
                End While
                dr2.Close()
                isu_qnty.Add(qnty)

            Next


            For index2 As Integer = 0 To tno_list.Count - 1
                'quality
                query = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(query, con)
                cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                dr2 = cmd2.ExecuteReader
                While dr2.Read
                    quality_list.Add(dr2.GetValue(0))
                    design_list.Add(dr2.GetValue(1))
                    color_list.Add(dr2.GetValue(2))
                    Exit While
                End While
                dr2.Close()
                ' Each earlier pass added one entry, so Count equals index2 only when sheetdetails
                ' had no row for this tno. The blanks keep the lists at equal length.
                If quality_list.Count = index2 Then
                    quality_list.Add("")
                    design_list.Add("")
                    color_list.Add("")
                End If
                'size
                query = "select paymode from issueorder where id=@id and tno=@tno and osno=@osno"
                cmd2 = New MySqlCommand(query, con)
                cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list.Item(index2))
                cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
                dr2 = cmd2.ExecuteReader
                While dr2.Read
                    size_list.Add(dr2.GetString(0))
                    Exit While
                End While
                dr2.Close()
            Next

            'len
            Dim unit_size As String = ""
            ' A single len lookup per osno, keyed by tno_list at the member index i, sets the unit
            ' used for every size in the group.
            query = "select len from issueorder where osno=@osno and tno=@tno and id=@id"
            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@osno", osnobyid.Item(index))
            cmd2.Parameters.AddWithValue("@tno", tno_list.Item(i))
            cmd2.Parameters.AddWithValue("@id", txtissueto.Text)
            dr3 = cmd2.ExecuteReader
            dr3.Read()
            unit_size = dr3.GetValue(0)
            dr3.Close()

            'size convert
            calc_siz_list.Clear()
            For index4 As Integer = 0 To size_list.Count - 1
                calc_siz_list.Add(size_list.Item(index4))
                ' The same letter-to-unit mapping is used as in LoadSlipData_byid2. Any other
                ' letter skips calculateArea, so the cAREA value already held is reused.
                If unit_size = "M" Then
                    calculateArea(size_list.Item(index4), "Meter")
                ElseIf unit_size = "F" Then
                    calculateArea(size_list.Item(index4), "Feet")
                ElseIf unit_size = "Y" Then
                    calculateArea(size_list.Item(index4), "Yard")
                ElseIf unit_size = "I" Then
                    calculateArea(size_list.Item(index4), "Inch")
                ElseIf unit_size = "P" Then
                    calculateArea(size_list.Item(index4), "Piece")
                End If
                area_list.Add(cAREA)
            Next


            ' Rows depend on the parallel lists staying aligned by index with tno_list. A missing
            ' entry is swallowed and its partial row is removed.
            For index2 As Integer = 0 To tno_list.Count - 1
                rowlen = ListView1.Items.Count
                Try
                    ListView1.Items.Add(quality_list.Item(index2))
                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(index2))
                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(index2))
                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(index2))
                    ' The displayed area is the unit area multiplied by the total issued quantity
                    ' for this tno.
                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(index2) * isu_qnty.Item(index2))
                    ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Add(isu_qnty.Item(index2))
                Catch ex As Exception
                    If ListView1.Items.Count > rowlen Then ListView1.Items.RemoveAt(ListView1.Items.Count - 1)

                End Try
            Next
        Next
        ' Calculate runs once, after all osno groups have been added to ListView1.
        Call Calculate()
        Return False
    End Function
End Class
