' Fills this form's pickers from MySQL through the shared connection con, and loads the items
' issued on one slip. The load handler fills the material, submaterial, shade and map-number lists
' and pre-fills the issue-to and slip fields from purnam and purchno. Picking an id in list2ID
' sets txtissueto and reloads that id's order numbers. LoadSlipData uses txtslipno and txtissueto
' as keys to build index-aligned shared lists per order and tno (quantity, details, area), then
' fills ListView1 and hands off to Calculate or Calculateshade. Each reader is closed before the
' next command runs, because a MySqlConnection allows only one open reader at a time.
Imports System.Data.DataTable
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panels are hidden and the pickers filled before the slip fields are pre-filled, and
    ''' lod_mapno runs last, after the pre-fill block.
    ''' </summary>
    Private Sub Issuematerial2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        panelorderno.Visible = False
        panelslip.Visible = False
        panelid.Visible = False
        show_material()
        show_Submaterial()
        show_shadeno()
        txtissueto.Focus()

        btnShowDetails.Enabled = False


        invoiceno()
        Panel3.Visible = False
        load_id()
        txtslipno.Focus()


        lodmap()
        txtordno.Enabled = True


        ' Any exception while copying purnam and purchno is swallowed, so lod_mapno still runs.
        Try

            txtissueto.Text = purnam
            txtslipno.Text = purchno
            ' The issue-to and slip fields are locked only when both values are non-empty; if
            ' either is empty, both stay editable.
            If purnam <> "" And purchno <> "" Then
                txtissueto.Enabled = False
                txtslipno.Enabled = False
            End If
        Catch ex As Exception

        End Try
        lod_mapno()


    End Sub
    ''' <summary>
    ''' Adds every map number, in mapno order, to TextBox1's autocomplete list. The list is not
    ''' cleared first, so each call appends the numbers again. Errors are swallowed and the function
    ''' always returns Nothing.
    ''' </summary>
    Function lod_mapno()
        Dim strsql As New MySqlCommand
        Dim sqlrdr As MySqlDataReader
        Try
            TextBox1.Text = ""
            Dim str As String
            str = "select mapno from map order by mapno"
            strsql = New MySqlCommand(str, con)
            sqlrdr = strsql.ExecuteReader

            Do While sqlrdr.Read
                TextBox1.AutoCompleteCustomSource.Add(sqlrdr.GetString(0))
            Loop
            sqlrdr.Close()

        Catch ex As Exception

        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Shows OSName when isOSName is True, otherwise POName. No value is returned, so the caller
    ''' always gets the Boolean default False.
    ''' </summary>
    Function checkOSName() As Boolean
        If isOSName = True Then
            lblOsNo.Text = OSName

        Else
            lblOsNo.Text = POName

        End If

    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Combo items are cleared before the refill but the autocomplete source is not. If a read
    ''' fails, the error is swallowed and the combo keeps whatever rows were added before the
    ''' failure.
    ''' </summary>
    Function show_material() As Boolean
        'to show material
        cmbmaterial.Items.Clear()
        Try
            Dim strsql As New MySqlCommand
            Dim sqlrdr As MySqlDataReader
            Dim str As String
            str = "select distinct material from materials order by material"

            strsql = New MySqlCommand(str, con)
            sqlrdr = strsql.ExecuteReader

            Do While sqlrdr.Read
                cmbmaterial.Items.Add(sqlrdr.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(sqlrdr.GetString(0))
            Loop
            sqlrdr.Close()

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Only the autocomplete source of txtcolor is filled; it gets one entry per distinct color in
    ''' color_code.
    ''' </summary>
    Function show_shadeno() As Boolean
        'to show Shade
        txtcolor.AutoCompleteCustomSource.Clear()
        Try
            Dim strsql As New MySqlCommand
            Dim sqlrdr As MySqlDataReader
            Dim str As String
            str = "select distinct color from color_code order by color"

            strsql = New MySqlCommand(str, con)
            sqlrdr = strsql.ExecuteReader

            Do While sqlrdr.Read
                txtcolor.AutoCompleteCustomSource.Add(sqlrdr.GetString(0))

            Loop
            sqlrdr.Close()

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Submaterials are distinct over the whole materials table, so the list does not depend on the
    ''' material chosen in cmbmaterial.
    ''' </summary>
    Function show_Submaterial() As Boolean
        'to show submaterial
        cmbsubmaterial.Items.Clear()
        Try
            Dim strsql As New MySqlCommand
            Dim sqlrdr As MySqlDataReader
            Dim str As String
            str = "select distinct submaterial from materials order by submaterial"
            strsql = New MySqlCommand(str, con)
            sqlrdr = strsql.ExecuteReader

            Do While sqlrdr.Read
                cmbsubmaterial.Items.Add(sqlrdr.GetString(0))
                cmbsubmaterial.AutoCompleteCustomSource.Add(sqlrdr.GetString(0))
            Loop
            sqlrdr.Close()

        Catch ex As Exception
        End Try

    End Function

    Private Sub txtissueto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes the id panel and moves focus to the next field for the current issTo mode: slip
    ''' number for "contractor", invoice for "finisher". For any other issTo value the panel stays
    ''' open.
    ''' </summary>
    Private Sub list2ID_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list2ID.DoubleClick


        'If info to be transfered to contractor form

        If issTo = "contractor" Then


            panelid.Visible = False
            txtslipno.Focus()

            'if info to be transfered to finishing form

        ElseIf issTo = "finisher" Then

            panelid.Visible = False
            txtinvoice.Focus()


        End If
    End Sub

    Private Sub list2ID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list2ID.SelectedIndexChanged

        ' When several rows are selected, each one overwrites txtissueto in turn, so the last
        ' selected index wins.
        indexs = list2ID.SelectedIndices
        For Each indx In indexs
            txtissueto.Text = list2ID.Items.Item(indx).Text
        Next

        Dim sqlrdr As MySqlDataReader = Nothing
        Try
            Dim str As String
            Dim strsql As MySqlCommand

            ' The order combo is emptied and refilled with the distinct osno values issued to this
            ' id. Its autocomplete source is not cleared, so earlier ids' orders remain as
            ' suggestions.
            str = "select distinct (osno) from issueorder where id=@id"

            strsql = New MySqlCommand(str, con)
            strsql.Parameters.AddWithValue("@id", txtissueto.Text)
            sqlrdr = strsql.ExecuteReader
            txtordno.Text = ""
            txtordno.Items.Clear()
            Do While sqlrdr.Read
                txtordno.Items.Add(sqlrdr.GetString(0))
                txtordno.AutoCompleteCustomSource.Add(sqlrdr.GetString(0))

            Loop
            sqlrdr.Close()

        Catch ex As Exception
            ' Closing the reader on failure frees the shared connection for the next command.
            If sqlrdr IsNot Nothing Then sqlrdr.Close()
        End Try

    End Sub


    Private Sub listvieworderno_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listvieworderno.DoubleClick

    End Sub


    Private Sub listvieworderno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles listvieworderno.GotFocus

    End Sub

    Private Sub listvieworderno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listvieworderno.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Hides the slip panel, moves focus to the date and loads the material request through
    ''' show_mat_req.
    ''' </summary>
    Private Sub ListViewslipno_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewslipno.DoubleClick
        panelslip.Visible = False
        cmbdate.Focus()
        Call show_mat_req()

    End Sub
    ''' <summary>
    ''' Clears ListView1, ListView2 and ListView4, then processes each order on the slip. For each
    ''' order it collects the tnos, their summed quantities, their details and their areas into
    ''' shared lists that must stay index-aligned with tno_list, and adds rows to ListView1. Only
    ''' the inner mapno lookup and the one-row-per-tno branch catch errors, so other query failures
    ''' reach the caller.
    ''' </summary>
    Function LoadSlipData() As Boolean
        '''''''load data for particular slip no
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()
        Dim strsql As MySqlCommand
        Dim j As Integer
        Dim orderfnd As New List(Of String)
        orderfnd.Clear()
        Dim strsqlr As MySqlDataReader
        Dim str As String
        ' Order numbers are read into orderfnd and the reader is closed before the loop, because
        ' the per-order queries need the connection free.
        str = "select distinct(osno) from issueorder where slipno=@slipno and id=@id order by osno,paymode"
        strsql = New MySqlCommand(str, con)
        strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
        strsql.Parameters.AddWithValue("@id", txtissueto.Text)
        strsqlr = strsql.ExecuteReader
        Do While strsqlr.Read
            orderfnd.Add(strsqlr.GetString(0))
        Loop
        strsqlr.Close()
        Dim k As Integer = 0
        For k = 0 To orderfnd.Count - 1


            Dim str1 As String
            str1 = "select distinct(tno) from issueorder where slipno=@slipno and osno=@osno and id=@id"
            strsql = New MySqlCommand(str1, con)
            strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
            strsql.Parameters.AddWithValue("@osno", orderfnd(k))
            strsql.Parameters.AddWithValue("@id", txtissueto.Text)
            strsqlr = strsql.ExecuteReader
            ' The shared lists are reset for each order; ListView1 rows are already written by the
            ' time the next order starts.
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()
            Do While strsqlr.Read
                tno_list.Add(strsqlr.GetValue(0))

            Loop
            strsqlr.Close()
            ' Sums quantity over every issueorder row for this slip, tno, order and id. The string
            ' is converted to Integer on each add, so rows "3" and "2" give 5. isu_qnty(i) belongs
            ' to tno_list(i).
            For i As Integer = 0 To tno_list.Count - 1

                Dim str2 As String
                str2 = "select quantity from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                strsql = New MySqlCommand(str2, con)
                strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
                strsql.Parameters.AddWithValue("@tno", tno_list(i))
                strsql.Parameters.AddWithValue("@osno", orderfnd(k))
                strsql.Parameters.AddWithValue("@id", txtissueto.Text)
                strsqlr = strsql.ExecuteReader
                Dim qnty As Integer = 0
                Do While strsqlr.Read
                    qnty += strsqlr.GetString(0)
                Loop
                strsqlr.Close()
                isu_qnty.Add(qnty)
            Next
            For p As Integer = 0 To tno_list.Count - 1

                ' CheckBox5 chooses the detail source. When checked, quality, design, color and
                ' size come from sheetdetails by order and tno. When unchecked, quality, ph and wp
                ' from isudetails (matched with wf = tno) go into the quality, design and color
                ' lists, and the size slot is taken from issueorder's paymode. In both branches
                ' Exit Do keeps only the first row.
                If CheckBox5.Checked = True Then
                    Dim str4 As String
                    str4 = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                    strsql = New MySqlCommand(str4, con)
                    strsql.Parameters.AddWithValue("@osno", orderfnd(k))
                    strsql.Parameters.AddWithValue("@tno", tno_list(p))
                    strsqlr = strsql.ExecuteReader
                    Do While strsqlr.Read
                        quality_list.Add(strsqlr.GetValue(0))
                        design_list.Add(strsqlr.GetValue(1))
                        color_list.Add(strsqlr.GetValue(2))
                        size_list.Add(strsqlr.GetValue(3))
                        Exit Do
                    Loop
                    strsqlr.Close()

                Else
                    Dim str4 As String
                    str4 = "select quality,ph,wp from isudetails where osno =@osno and wf =@wf and slipno=@slipno and id =@id"
                    strsql = New MySqlCommand(str4, con)
                    strsql.Parameters.AddWithValue("@osno", orderfnd(k))
                    strsql.Parameters.AddWithValue("@wf", tno_list(p))
                    strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    strsql.Parameters.AddWithValue("@id", txtissueto.Text)
                    strsqlr = strsql.ExecuteReader
                    Do While strsqlr.Read
                        quality_list.Add(strsqlr.GetValue(0))
                        design_list.Add(strsqlr.GetValue(1))
                        color_list.Add(strsqlr.GetValue(2))
                        Exit Do
                    Loop
                    strsqlr.Close()

                    Dim str5 As String
                    str5 = "select paymode from issueorder where  slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                    strsql = New MySqlCommand(str5, con)
                    strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    strsql.Parameters.AddWithValue("@tno", tno_list(p))
                    strsql.Parameters.AddWithValue("@osno", orderfnd(k))
                    strsql.Parameters.AddWithValue("@id", txtissueto.Text)
                    strsqlr = strsql.ExecuteReader
                    Do While strsqlr.Read
                        size_list.Add(strsqlr.GetString(0))
                        Exit Do
                    Loop
                    strsqlr.Close()
                End If
                ' A tno with no details row gets blank details, so the lists stay aligned.
                If quality_list.Count = p Then
                    quality_list.Add("")
                    design_list.Add("")
                    color_list.Add("")
                End If
                ' Size is padded separately because, in the unchecked branch, it comes from its
                ' own query, which can find a row when the details query did not.
                If size_list.Count = p Then size_list.Add("")
            Next
            Dim qlen As String = ""
            Dim sqllen As String
            ' The length unit is read once per order, from its first tno, and applied to every
            ' size in that order. If no row matches, the read fails and the exception leaves
            ' LoadSlipData.
            sqllen = "select len from issueorder where osno=@osno and tno=@tno and slipno=@slipno and id=@id"
            strsql = New MySqlCommand(sqllen, con)
            strsql.Parameters.AddWithValue("@osno", orderfnd(k))
            strsql.Parameters.AddWithValue("@tno", tno_list(0))
            strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
            strsql.Parameters.AddWithValue("@id", txtissueto.Text)
            Dim sqlrdr As MySqlDataReader
            sqlrdr = strsql.ExecuteReader
            sqlrdr.Read()
            qlen = sqlrdr.GetValue(0)
            sqlrdr.Close()
            ' calc_siz is declared outside the size loop without a value, so an unknown qlen code
            ' leaves it at the previous size's unit, or Nothing for the first size.
            Dim calc_siz As String

            calc_siz_list.Clear()
            For j = 0 To size_list.Count - 1
                calc_siz_list.Add(size_list(j))

                If qlen = "M" Then
                    calculateArea(size_list(j), "Meter")
                    calc_siz = "Sq.Mtr"
                ElseIf qlen = "F" Then
                    calculateArea(size_list(j), "Feet")
                    calc_siz = "Sq.Ft"
                ElseIf qlen = "Y" Then
                    calculateArea(size_list(j), "Yard")
                    calc_siz = "Sq.Yrd"
                ElseIf qlen = "I" Then
                    calculateArea(size_list(j), "Inch")
                    calc_siz = "Sq.Inch"
                ElseIf qlen = "P" Then
                    calculateArea(size_list(j), "Piece")
                    calc_siz = "Piece"
                End If

                ' Rounds the area to two decimals before any unit conversion.
                cAREA = Format(cAREA, "0.00")

                ' Converts to square meters through square yards. Square feet are divided by 9, so
                ' 90 sq ft becomes 10 sq yd and then 8.36 sq m. Square inches are divided by 1296,
                ' the square inches in a square yard. Pieces pass through unchanged.
                If ChkalMtr.Checked = True Then
                    If calc_siz = "Sq.Mtr" Then
                        cAREA = Format(cAREA, "0.00")
                        calc_siz = "Sq.Mtr"
                    ElseIf calc_siz = "Sq.Ft" Then
                        cAREA = Format(Convert.ToDouble(cAREA / 9) * 0.836, "0.00")
                        calc_siz = "Sq.Mtr"
                    ElseIf calc_siz = "Sq.Inch" Then
                        cAREA = Format(Convert.ToDouble(cAREA / 1296) * 0.836, "0.00")
                        calc_siz = "Sq.Mtr"
                    ElseIf calc_siz = "Sq.Yrd" Then
                        cAREA = Format(Convert.ToDouble(cAREA) * 0.836, "0.00")
                        calc_siz = "Sq.Mtr"
                    ElseIf calc_siz = "Piece" Then
                        cAREA = Format(cAREA, "0.00")
                        calc_siz = "Piece"

                    End If
                End If
                ' Runs after the meter block, so with both boxes checked a meter result is turned
                ' into yards. For example, 10 sq m × 1.196 gives 11.96 sq yd. Feet and inches are
                ' divided by 9 and 1296 to get yards.
                If chkalYd.Checked = True Then
                    If calc_siz = "Sq.Mtr" Then
                        cAREA = Format(Convert.ToDouble(cAREA) * 1.196, "0.00")
                        calc_siz = "Sq.Yrd"
                    ElseIf calc_siz = "Sq.Ft" Then
                        cAREA = Format(cAREA / 9, "0.00")
                        calc_siz = "Sq.Yrd"
                    ElseIf calc_siz = "Sq.Inch" Then
                        cAREA = Format(cAREA / 1296, "0.00")
                        calc_siz = "Sq.Yrd"
                    ElseIf calc_siz = "Sq.Yrd" Then
                        cAREA = Format(cAREA, "0.00")
                        calc_siz = "Sq.Yrd"
                    ElseIf calc_siz = "Pcs" Then
                        cAREA = Format(cAREA, "0.00")
                        calc_siz = "Pcs"
                    End If
                End If

                ' area_list(j) lines up with size_list(j), and so with tno_list(j).
                area_list.Add(cAREA)

            Next

            ' slno is the serial shown in the last column; it restarts at 1 for every order.
            Dim slno As Integer = 1
            For l As Integer = 0 To tno_list.Count - 1

                ' With CheckBox2 checked, each tno expands to one row per issued piece, with
                ' quantity "1" and the single-piece area. slno restarts for each tno, so a tno
                ' with quantity 3 gives serials 1, 2 and 3.
                If CheckBox2.Checked = True Then
                    slno = 1
                    For m As Integer = 0 To isu_qnty(l) - 1
                        Dim flag As String = False
                        ' With CheckBox3 checked, a piece is skipped if mapno already holds a row
                        ' for this slip, id, serial, quality, design, colour and size. slno still
                        ' advances for a skipped piece, so each serial stays tied to the piece's
                        ' position.
                        If CheckBox3.Checked = True Then
                            Dim str6 As String
                            str6 = "select * from mapno where slipno=@slipno and id =@id and sno = @sno And quality = @quality And design = @design And colour =@colour And siz = @siz"
                            strsql = New MySqlCommand(str6, con)
                            strsql.Parameters.AddWithValue("@slipno", txtslipno.Text)
                            strsql.Parameters.AddWithValue("@id", txtissueto.Text)
                            strsql.Parameters.AddWithValue("@sno", CStr(slno))
                            strsql.Parameters.AddWithValue("@quality", quality_list(l))
                            strsql.Parameters.AddWithValue("@design", design_list(l))
                            strsql.Parameters.AddWithValue("@colour", color_list(l))
                            strsql.Parameters.AddWithValue("@siz", size_list(l))
                            strsqlr = strsql.ExecuteReader
                            Try
                                Do While strsqlr.Read
                                    flag = True
                                Loop
                                If flag = True Then
                                Else
                                    ListView1.Items.Add(quality_list(l))
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(l))
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(l))
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(l))
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(l))
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("1")
                                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(slno)

                                End If
                                slno += 1
                                strsqlr.Close()
                            Catch ex As Exception
                                ' On a read error the reader is closed so the next piece's query
                                ' can run; that piece's serial is not advanced.
                                strsqlr.Close()
                            End Try
                        Else
                            ListView1.Items.Add(quality_list(l))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(l))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(l))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(l))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(l))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("1")
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(slno)
                            slno += 1
                        End If

                    Next


                Else


                    ' Without CheckBox2, one row per tno shows the area times the quantity, so an
                    ' area of 2.50 with quantity 4 shows 10. A failing row is skipped silently,
                    ' possibly leaving a partly filled item in ListView1.
                    Try

                        ListView1.Items.Add(quality_list(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(l) * isu_qnty(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(l))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(slno)

                        slno += 1

                    Catch ex As Exception
                    End Try

                End If

            Next

        Next
        ' After all orders are loaded, CheckBox6 chooses whether the shade-based or the plain
        ' calculation runs.
        If CheckBox6.Checked = True Then
            Calculateshade()
        Else
            Calculate()
        End If
    End Function
End Class
