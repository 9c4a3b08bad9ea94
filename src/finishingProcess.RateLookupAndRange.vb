' Looks up one carpet's quality, design and size, resolves its display size and finishing rate,
' and then lists a range of carpets for issue. lookupSizeAndRate reads the carpet number and finds
' its row in rawstock, or else in finishedstock. It maps the measured size through sizesetting,
' checks whether the carpet is already recorded for the chosen finisher, and sets rt and txtRate1
' from a rate table, asking the user when no rate exists. fin_issue2 then reads every carpet
' between the From and To numbers in finishingstock and adds one ListView1 row per carpet, each
' carrying txtRate1's current rate. Both methods use the shared connection con: lookupSizeAndRate
' closes and reopens it, while fin_issue2 runs its query without opening it.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox

    Dim bal As String
    ' True while the carpet lookupSizeAndRate last looked up is already recorded for the finisher;
    ' fin_issue then keeps its zero rate.
    Dim already As Boolean

    'To Find balno.'
    Public Function lookupSizeAndRate() As Boolean
        ' Returns False only when neither combo box holds a carpet number; every other path
        ' returns True and leaves its results in form state: ksz, TextBox3, rt, txtRate1,
        ' fill_rate, rate_found and already.
        Dim cmdcheck As MySqlCommand
        Dim checkbalno As MySqlDataReader
        Dim cty As Integer
        Dim size_f As Boolean
        Dim match As Boolean

        Dim mc, pd, ds As String
        mc = ""
        ds = ""
        pd = ""
        Dim cmdsize As MySqlCommand
        Dim csize As MySqlDataReader
        Dim cmdsize1 As MySqlCommand
        Dim csize1 As MySqlDataReader
        Dim cmdfinrate As MySqlCommand
        Dim finrat_dr As MySqlDataReader
        Dim finrate As String
        ' A non-empty ComboBox2 wins; for example, ComboBox2 "A12" with ComboBox1 "B7" looks up
        ' "A12", and an empty ComboBox2 falls back to ComboBox1.
        If ComboBox2.Text <> "" Or ComboBox2.Text <> Nothing Then
            bal = ComboBox2.Text
        Else
            bal = ComboBox1.Text
        End If
        If bal = "" Then
            MsgBox("Please Remove This Carpet No. From List And Again Write Carpet No.")
            ComboBox1.Focus()
            Return False
        End If
        cmdcheck = New MySqlCommand
        cty = 0
        ' Closing and reopening con means the queries below start on a freshly opened connection.
        con.Close()
        con.Open()
        Dim s As String
        s = "select * from rawstock where baleno= @bal"
        cmdcheck = New MySqlCommand(s, con)
        cmdcheck.Parameters.AddWithValue("@bal", bal)
        ' Columns 2, 3 and 4 become the quality (pd), design (ds) and measured size (mc) that
        ' later bind to @qlty, @design and @ms; when several rows match, the last one read wins.
        checkbalno = cmdcheck.ExecuteReader
        Do While checkbalno.Read
            cty = 1
            mc = checkbalno.GetString(4)
            pd = checkbalno.GetString(2)
            ds = checkbalno.GetString(3)
        Loop
        checkbalno.Close()
        ' finishedstock is searched only when rawstock had no row; if neither table has the
        ' carpet, mc, pd and ds stay empty and the size step below is skipped.
        If cty <> 1 Then

            s = "select * from finishedstock where baleno= @bal"
            cmdcheck = New MySqlCommand(s, con)
            cmdcheck.Parameters.AddWithValue("@bal", bal)
            checkbalno = cmdcheck.ExecuteReader
            Do While checkbalno.Read
                cty = 0
                mc = checkbalno.GetString(4)
                pd = checkbalno.GetString(2)
                ds = checkbalno.GetString(3)
            Loop

            checkbalno.Close()

        End If
        Dim checksizecmd As String = ""
        match = False
        ' In this block Checkbox1 picks sizesetting column 2, then rbkhap picks column 1, and
        ' otherwise column 0 is used; because stndsiz is checked here, one branch is always taken.
        If stndsiz.Checked = True Then
            If mc <> Nothing Or mc <> "" Then
                checksizecmd = "select * from sizesetting where ms=@ms"
                cmdsize = New MySqlCommand(checksizecmd, con)
                cmdsize.Parameters.AddWithValue("@ms", mc)
                csize = cmdsize.ExecuteReader
                Do While csize.Read
                    ' ksz is reset for every sizesetting row, so the last row read decides the
                    ' size shown in TextBox3.
                    ksz = ""
                    If Checkbox1.Checked = True Then
                        ksz = csize.GetString(2)
                        TextBox3.Text = csize.GetString(2)
                        match = True
                        size_f = True
                    ElseIf rbkhap.Checked = True Then
                        ksz = csize.GetString(1)
                        TextBox3.Text = csize.GetString(1)
                        match = True
                        size_f = True
                    ElseIf stndsiz.Checked = True Then
                        ksz = csize.GetString(0)
                        TextBox3.Text = csize.GetString(0)
                        match = True
                        size_f = True
                    End If
                    If match = False Then
                        ksz = mc
                        TextBox3.Text = mc
                    End If
                Loop
                ' size_f starts False and stays so when sizesetting has no row for mc, in which
                ' case the measured size is shown unchanged.
                If size_f = False Then
                    TextBox3.Text = mc
                    ksz = mc
                End If
                csize.Close()
            End If
        End If
        ' With stndsiz unchecked, Checkbox1 picks column 2 and rbkhap picks column 1; with neither
        ' checked, match stays False and the measured size mc is kept.
        If stndsiz.Checked = False Then
            If mc <> Nothing Or mc <> "" Then
                checksizecmd = "select * from sizesetting where ms=@ms"
                cmdsize1 = New MySqlCommand(checksizecmd, con)
                cmdsize1.Parameters.AddWithValue("@ms", mc)
                csize1 = cmdsize1.ExecuteReader
                Do While csize1.Read
                    ksz = ""
                    If Checkbox1.Checked = True Then
                        ksz = csize1.GetString(2)
                        TextBox3.Text = csize1.GetString(2)
                        match = True
                        size_f = True
                    ElseIf stndsiz.Checked = True Then
                        ksz = csize1.GetString(0)
                        TextBox3.Text = csize1.GetString(0)
                        match = True
                        size_f = True
                    ElseIf rbkhap.Checked = True Then
                        ksz = csize1.GetString(1)
                        TextBox3.Text = csize1.GetString(1)
                        match = True
                        size_f = True
                    End If
                    If match = False Then
                        ksz = mc
                        TextBox3.Text = mc
                    End If
                Loop
                If size_f = False Then
                    TextBox3.Text = mc
                    ksz = mc
                End If
                csize1.Close()
            End If
        End If
        Dim avail As Boolean = False
        ' Reset on every call so a flag from the previous carpet cannot suppress this carpet's
        ' rate lookup.
        already = False
        Dim returnf As MySqlDataReader
        Dim cmdr As MySqlCommand
        Dim qryf As String
        Dim fi_name As String = ""
        ' The finishing table name is "finishing" followed by the tablename stored for fi_type;
        ' the last row read wins.
        qryf = "select tablename from finishingtype where finishingname=@fintype"
        cmdr = New MySqlCommand(qryf, con)
        cmdr.Parameters.AddWithValue("@fintype", If(fi_type, ""))
        returnf = cmdr.ExecuteReader
        Do While returnf.Read
            fi_name = "finishing" & returnf.GetString(0)
        Loop
        returnf.Close()
        Dim ff As MySqlCommand
        Dim avail_dr As MySqlDataReader
        Dim checkavail As String

        ' With CheckBox2 checked the whole availability and rate step is skipped, so rt and
        ' txtRate1 keep their earlier values.
        If CheckBox2.Checked = False Then
            checkavail = "select * from " & fi_name & " where baleno=@bal and id=@id "
            ff = New MySqlCommand(checkavail, con)
            ff.Parameters.AddWithValue("@bal", bal)
            ff.Parameters.AddWithValue("@id", cmbFinId.Text)
            avail_dr = ff.ExecuteReader
            Do While avail_dr.Read
                avail = True
            Loop
            avail_dr.Close()
            ' A carpet already in the finishing table under this finisher id gets a zero rate, and
            ' rate_found is cleared so the next unrated carpet prompts again.
            If avail = True Then
                rt = "0.00"
                fill_rate = "0.00"
                rate_found = False
                txtRate1.Text = "0.00"
            End If
            rt = "0.00"
            already = avail
            ' FinsrRat unchecked uses the general finishingrate table, keyed by quality and
            ' design, or by quality alone when chkqlt is checked; FinsrRat checked uses
            ' finisherrate, keyed also by finisher id.
            If FinsrRat.Checked = False Then
                If chkqlt.Checked = False Then
                    finrate = "select * from finishingrate where qulty=@qlty and design=@design and fintype=@fintype"


                Else
                    finrate = "select * from finishingrate where qulty=@qlty and fintype=@fintype"

                End If
            Else

                finrate = "select * from finisherrate where quality=@qlty and design=@design and fid=@fid and fintype=@fintype"


            End If

            cmdfinrate = New MySqlCommand(finrate, con)
            cmdfinrate.Parameters.AddWithValue("@qlty", pd)
            cmdfinrate.Parameters.AddWithValue("@design", ds)
            cmdfinrate.Parameters.AddWithValue("@fid", cmbFinId.Text)
            cmdfinrate.Parameters.AddWithValue("@fintype", If(fi_type, ""))
            finrat_dr = cmdfinrate.ExecuteReader
            ' When already is True the reader is never read, so the zero rate set above stays; the
            ' rate sits in column 4 of finishingrate but column 3 of finisherrate, and the last
            ' matching row wins.
            Do While already = False AndAlso finrat_dr.Read
                If FinsrRat.Checked = False Then
                    rt = finrat_dr.GetString(4)
                    ' A rate found in the table ends any reuse of an earlier typed rate.
                    fill_rate = "0.00"
                    rate_found = False
                    txtRate1.Text = finrat_dr.GetString(4)
                Else
                    rt = finrat_dr.GetString(3)
                    fill_rate = "0.00"
                    rate_found = False
                    txtRate1.Text = finrat_dr.GetString(3)
                End If

                avail = True
            Loop
            ' avail is False only when the carpet is not yet recorded and no rate row matched.
            If avail = False Then
                ' rate_found is a form field, so a rate typed in once is reused through fill_rate
                ' for later carpets without asking again, until a carpet with a set rate or one
                ' already recorded for the finisher clears it.
                If rate_found = False Then
                    MsgBox("Rate is not Set For This Quality", MsgBoxStyle.Information)

                    ' The prompt's text is converted to Decimal inside the Try
                    ' block.
                    Dim typedRate As String = InputBox("Enter rate", "Rate Required", "0")
                    ' Cancel returns an empty string and non-numeric text fails CDec; either
                    ' leaves the rate at 0.00 with rate_found still False, so the next carpet
                    ' prompts again. Typing "12.5" stores "12.50" in txtRate1, rt and fill_rate.
                    Try
                        txtRate1.Text = Format(CDec(typedRate), "0.00")
                        rt = Format(CDec(typedRate), "0.00")
                        fill_rate = Format(CDec(typedRate), "0.00")
                        rate_found = True
                    Catch ex As Exception
                        txtRate1.Text = "0.00"
                        rt = "0.00"
                        txtRate1.Focus()
                    End Try

                Else
                    txtRate1.Text = fill_rate
                    rt = fill_rate
                End If
            End If
            finrat_dr.Close()
        End If
        ' Returns True even when the rate step was skipped or the typed rate was rejected.
        ComboBox1.Focus()

        Return True
    End Function

    ''' <summary>
    ''' Index of the next ListView1 row fin_issue2 fills; the SubItems calls rely on it equalling
    ''' the new row's index, and it is shown in Label31 after each row.
    ''' </summary>
    Dim iissue As Integer

    Public Function fin_issue2() As Boolean
        If txtRate1.Text = "" Then
            MsgBox("Please Select Rate")

            Exit Function
        End If
        If ComboBox1.Text = "" Then
            MsgBox("Please Select From Carpet No")
            ComboBox1.Focus()

            Exit Function
        End If
        If ComboBox18.Text = "" Then
            MsgBox("Please Select To Carpet No")
            ComboBox18.Focus()
            Exit Function
        End If
        Dim ki As Integer
        ki = 0
        Dim stillin As Boolean = False
        ' The From carpet number is checked here against the first column of ListView1. Other
        ' carpets inside the range are skipped while reading when already listed.
        For tj = 0 To ListView1.Items.Count - 1
            ' Only the From carpet number is rejected here; carpets inside the range are filtered
            ' one by one while reading.
            If Trim(ComboBox1.Text) = Trim(ListView1.Items(tj).Text) Then
                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")

                ComboBox1.Focus()
                Return False
            End If
        Next
        ' The finishing type and finisher id are required only when CheckBox2 is unchecked,
        ' matching the check in lookupSizeAndRate.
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

        Dim firstbalno, lastballno As String
        Dim index As Integer
        ' stor_tbl ends as "rawstock" only if at least one carpet is added, and stays empty
        ' otherwise.
        stor_tbl = ""

        firstbalno = ComboBox1.Text
        lastballno = ComboBox18.Text

        Dim cmdissue As MySqlCommand
        Dim diag_dr As MySqlDataReader
        Dim diag As String
        Dim checkissue As Boolean
        Dim st As String
        ' With From "100" and To "105", every finishingstock row whose baleno falls between them
        ' is read and added unless it is already listed.
        diag = "select * from finishingstock where baleno >= @firstbal And baleno <= @lastbal"
        cmdissue = New MySqlCommand(diag, con)
        cmdissue.Parameters.AddWithValue("@firstbal", firstbalno)
        cmdissue.Parameters.AddWithValue("@lastbal", lastballno)
        index = 0
        diag_dr = cmdissue.ExecuteReader
        Try
            Do While diag_dr.Read
                Dim dupe As Boolean = False
                For tk = 0 To ListView1.Items.Count - 1
                    If Trim(diag_dr.GetString(1)) = Trim(ListView1.Items(tk).Text) Then dupe = True
                Next
                If dupe Then Continue Do
                stor_tbl = "rawstock"
                checkissue = True
                ' Row layout: item text is column 1, followed by columns 0, 2, 3, 5 and 4, then
                ' column 4 again as ksz, the area, the rate, column 10, the unit, "rawstock", "-"
                ' and column 12.
                ListView1.Items.Add(diag_dr.GetString(1))
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(0))
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(2))
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(3))
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(5))
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(4))
                ksz = diag_dr.GetValue(4)
                ListView1.Items(iissue).SubItems.Add(ksz)

                ' The unit code in column 8 selects the unit passed to calculateArea; for example
                ' "F" or "Feet" gives "Feet". Any other code skips the call, and the row then
                ' shows whatever cAREA already held.
                If diag_dr.GetValue(8) = "M" Or diag_dr.GetValue(8) = "Meter" Then
                    st = "Meter"

                    calculateArea(ksz, "Meter")
                ElseIf diag_dr.GetValue(8) = "F" Or diag_dr.GetValue(8) = "Feet" Then
                    st = "Feet"

                    calculateArea(ksz, "Feet")
                ElseIf diag_dr.GetValue(8) = "Y" Or diag_dr.GetValue(8) = "Yard" Then
                    st = "Yard"

                    calculateArea(ksz, "Yard")
                End If
                ListView1.Items(iissue).SubItems.Add(Format(cAREA, "0.00"))
                ' Every row gets the same rate: the current txtRate1 text, whether set by
                ' lookupSizeAndRate or typed in.
                ListView1.Items(iissue).SubItems.Add(txtRate1.Text)
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(10))
                ' With CheckBox2 checked the unit column shows "M" whatever unit is stored.
                If CheckBox2.Checked = False Then
                    ListView1.Items(iissue).SubItems.Add(diag_dr.GetString(8))
                Else
                    ListView1.Items(iissue).SubItems.Add("M")
                End If
                ListView1.Items(iissue).SubItems.Add("rawstock")
                ListView1.Items(iissue).SubItems.Add("-")
                ListView1.Items(iissue).SubItems.Add(diag_dr.GetValue(12))
                st = ""
                iissue = iissue + 1
                index = index + 1
                Label31.Text = iissue
            Loop
            diag_dr.Close()
        Catch ex As Exception
            ' iissue is not yet incremented when a row fails, so only the half-built row is
            ' removed; rows added earlier in the loop stay.
            If ListView1.Items.Count > iissue Then ListView1.Items.RemoveAt(iissue)
            MsgBox(ex.Message)
        Finally
            ' Runs even when reading fails, so the reader does not stay open on con.
            diag_dr.Close()
        End Try
    End Function
End Class
