' Records yarn issued to and received from dyeing in four MySQL tables, and keeps the per-material
' stock in the materials table in step. The checked radio button picks the mode: RadioButton1 and
' RadioButton5 are issue modes that lower stock, and RadioButton2 and RadioButton6 are receive
' modes that raise it. The Load handler fills the pick lists, then uses rbutn to pick the mode.
' The load_ and lod_ helpers fill combo boxes and autocomplete sources from distinct column
' values. save_data writes the entries and adjusts stock. Every query runs on the shared
' connection con, and each reader is closed before the next command because a MySqlConnection
' allows only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one entry, or one per ListView2 row when CheckBox1 is ticked, to the table for the
    ''' current mode. After each insert it reads the matching materials row, then updates it or
    ''' inserts it. Inner handlers rethrow, so any failure reaches the outer Catch and shows one
    ''' message box. Rows already written before the failure stay in the database, because no
    ''' transaction wraps the loop.
    ''' </summary>
    Public Function save_data() As Boolean
        Try

            ' When CheckBox1 is ticked, the blank-field checks are skipped.
            If CheckBox1.Checked = False Then

                ' VB's = treats Nothing and "" as equal, so an empty box counts as blank, but a
                ' box holding only spaces does not. Exit Function leaves before anything is
                ' written.
                If cmbsubitm.Text = Nothing Or TextBox1.Text = Nothing Or TextBox2.Text = Nothing Or ListView1.Items.Count = 0 Then

                    MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")

                    TextBox2.Focus()

                    Exit Function

                End If
            End If
            ' The pickers' display text is stored, so the saved date format follows each picker's
            ' Format setting.
            Dim tdt As String = DateTimePicker1.Text
            Dim rdt As String = DateTimePicker2.Text
            ' With CheckBox1 ticked every ListView2 row is saved in turn: its material, sub material,
            ' quantity (column 3) and shade go into the fields a single entry uses.
            Dim rows As Integer = 1
            ' With CheckBox1 ticked and ListView2 empty, the loop runs from 0 to -1. Nothing is
            ' written, yet the success message still appears.
            If CheckBox1.Checked = True Then rows = ListView2.Items.Count
            For r As Integer = 0 To rows - 1
                If CheckBox1.Checked = True Then
                    ' The row's values overwrite the on-screen fields, so after a multi-row save
                    ' the fields hold the last row. Column 2 of ListView2 is not read.
                    cmbitm.Text = ListView2.Items(r).Text
                    cmbsubitm.Text = ListView2.Items(r).SubItems(1).Text
                    txtrecqnt.Text = ListView2.Items(r).SubItems(3).Text
                    ' In receive modes the actual quantity is set equal to the received quantity
                    ' for each row.
                    If RadioButton2.Checked Or RadioButton6.Checked Then txtactqnt.Text = ListView2.Items(r).SubItems(3).Text
                    cmbcolr.Text = ListView2.Items(r).SubItems(4).Text
                End If

                Dim str_ins_item As String
                Dim ins_values As Object()
                ' The inserts have no column list, so each value array must follow the table's
                ' column order exactly. dyngissu takes 11 values, dyngissu2 10 (no txtrt), dyngrec
                ' 13 and dyngrec2 12.
                If RadioButton1.Checked = True Then

                    str_ins_item = "insert into dyngissu values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)"
                    ' Text * 1 converts the quantity to a number through late-bound conversion.
                    ' Non-numeric text throws here and ends the save through the outer handler.
                    ' The receive arrays pass quantities as text.
                    ins_values = {TextBox2.Text, tdt, TextBox1.Text, cmbitm.Text, cmbsubitm.Text, txtrecqnt.Text * 1, cmbcolr.Text, rdt, cmbordno.Text, txtremark.Text, txtrt.Text}

                ElseIf RadioButton5.Checked = True Then

                    str_ins_item = "insert into dyngissu2 values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
                    ins_values = {TextBox2.Text, tdt, TextBox1.Text, cmbitm.Text, cmbsubitm.Text, txtrecqnt.Text * 1, cmbcolr.Text, rdt, cmbordno.Text, txtremark.Text}

                ElseIf RadioButton2.Checked = True Then
                    str_ins_item = "insert into dyngrec values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)"
                    ins_values = {TextBox2.Text, TextBox1.Text, DateTimePicker1.Text, cmbprogm.Text, txtpchno.Text, cmbitm.Text, cmbsubitm.Text, cmbcolr.Text, txtrecqnt.Text, txtactqnt.Text, txtrt.Text, txtremark.Text, cmbordno.Text}
                ElseIf RadioButton6.Checked = True Then
                    str_ins_item = "insert into dyngrec2 values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11)"
                    ' TextBox1 fills both @p1 and @p3 here, and ComboBox3's text goes into @p4.
                    ins_values = {TextBox2.Text, TextBox1.Text, DateTimePicker1.Text, TextBox1.Text, ComboBox3.Text, cmbitm.Text, cmbsubitm.Text, cmbordno.Text, txtrecqnt.Text, txtactqnt.Text, txtrt.Text, txtremark.Text}
                End If
                ' Placeholders are named @p0, @p1, … by array index, so the SQL text and the array
                ' must grow or shrink together.
                Dim cmd_ins_item As New MySqlCommand(str_ins_item, con)
                For i As Integer = 0 To ins_values.Length - 1
                    cmd_ins_item.Parameters.AddWithValue("@p" & i, ins_values(i))
                Next
                cmd_ins_item.ExecuteNonQuery()
                Dim totquant As Decimal = 0
                ' stockfound is a String, so True and False are stored as text and compared by
                ' conversion.
                Dim stockfound As String = False
                Try
                    ' The submaterial column is matched against the shade in cmbcolr, not against
                    ' cmbsubitm, so stock is tracked per material and shade.
                    Dim query As String = "select quantity from materials where material=@material and submaterial=@submaterial"
                    Dim cmds As MySqlCommand = New MySqlCommand(query, con)
                    cmds.Parameters.AddWithValue("@material", cmbitm.Text)
                    cmds.Parameters.AddWithValue("@submaterial", cmbcolr.Text)

                    Dim rs As MySqlDataReader = cmds.ExecuteReader()
                    Try
                    ' For example, with stored stock of 50, an issue of 12 gives 38, and a receive
                    ' with an actual quantity of 10 gives 60. If several rows match, the last one
                    ' read sets totquant.
                    While rs.Read
                        If RadioButton1.Checked = True Or RadioButton5.Checked = True Then
                            totquant = (rs.GetValue(0) * 1) - (txtrecqnt.Text * 1)

                        Else
                            totquant = (rs.GetValue(0) * 1) + (txtactqnt.Text * 1)
                        End If
                        stockfound = True
                    End While
                    Finally
                    ' The reader is closed in Finally so the update or insert on con can run, and
                    ' so a failed conversion does not leave the connection blocked.
                    rs.Close()
                    End Try
                    ' With no matching row, a new materials row is created in "Kg." holding txtactqnt
                    ' in receive modes, or zero less txtrecqnt in issue modes. The five trailing
                    ' columns start at zero.
                    If stockfound = True Then

                        Try

                            ' This branch is reached when stockfound holds the text "True", which
                            ' converts back to True for the comparison.
                            Dim str As String = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                            Dim cm As New MySqlCommand(str, con)
                            cm.Parameters.AddWithValue("@quantity", totquant)
                            cm.Parameters.AddWithValue("@material", cmbitm.Text)
                            cm.Parameters.AddWithValue("@submaterial", cmbcolr.Text)
                            cm.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Rethrowing keeps the original exception, so the outer handler
                            ' reports the real cause.
                            Throw
                        End Try
                    Else

                        Try


                            ' A new row starts from zero. For example, issuing 12 of a material
                            ' with no stock row stores -12, and receiving 12 stores 12.
                            If RadioButton1.Checked = True Or RadioButton5.Checked = True Then
                                totquant = 0 - (txtrecqnt.Text * 1)
                            Else
                                totquant = txtactqnt.Text * 1
                            End If
                            Dim st_unit As String = "Kg."
                            Dim str As String = "insert into materials values(@material,@submaterial,@quantity,@unit,0,0,0,0,0)"
                            Dim cm As New MySqlCommand(str, con)
                            cm.Parameters.AddWithValue("@material", cmbitm.Text)
                            cm.Parameters.AddWithValue("@submaterial", cmbcolr.Text)
                            cm.Parameters.AddWithValue("@quantity", totquant)
                            cm.Parameters.AddWithValue("@unit", st_unit)
                            cm.ExecuteNonQuery()

                        Catch ex As Exception
                            Throw
                        End Try
                    End If

                Catch ex As Exception
                    Throw
                End Try

            Next
            ' Shown once, after every row has been processed.
            MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")

        Catch ex As Exception

            ' ex.ToString includes the stack trace, so the user sees the full exception text.
            MsgBox("Error while save data '" & ex.ToString & "'")

        End Try

    End Function

    ''' <summary>
    ''' Fills the lists before the mode is chosen. load_osno and load_gpno therefore run against
    ''' whichever radio button is checked at that moment, not the one rbutn picks below.
    ''' </summary>
    Private Sub DyeingIssueReceive_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        load_colcod()
        loadDyername()
        load_osno()


        load_gpno()
        load_name()
        load_material()

        panelprint.Visible = False
        Panel6.Visible = False
        RadioButton4.Checked = True
        Panel7.Visible = False

        ' Each rbutn value of 0, 2, 3 or 4 leaves only that mode's radio button visible and
        ' checked, and sets the captions. Any other value skips this block, so all radio buttons
        ' stay visible and RadioButton4 stays checked.
        If rbutn = 2 Then
            Button18.Visible = False
            Button2.Visible = True
            RadioButton2.Checked = True

            RadioButton2.Visible = True
            RadioButton1.Visible = False
            RadioButton5.Visible = False
            RadioButton6.Visible = False
            Button2.Text = "Dyeing Issue."
            Button1.Text = "&Receive"
            Label1.Text = "YARN RECEIVE FROM DYEING "
        ElseIf rbutn = 0 Then
            Button18.Visible = False
            Button2.Visible = True
            RadioButton1.Checked = True
            RadioButton2.Visible = False
            RadioButton5.Visible = False
            RadioButton6.Visible = False
            Button2.Text = "Dyeing Rec."
            Button1.Text = "&Issue"
            Label1.Text = "YARN ISSUE TO DYEING "
        ElseIf rbutn = 3 Then
            Button2.Visible = False
            Button18.Visible = True
            RadioButton5.Checked = True
            RadioButton2.Visible = False
            RadioButton1.Visible = False
            RadioButton5.Visible = True
            RadioButton6.Visible = False
            Button18.Text = "Canvas Rec."
            Button1.Text = "&Issue"
        ElseIf rbutn = 4 Then
            Button2.Visible = False
            Button18.Visible = True
            RadioButton6.Checked = True
            RadioButton2.Visible = False
            RadioButton1.Visible = False
            RadioButton5.Visible = False
            RadioButton6.Visible = True
            Button18.Text = "Can.Yarn Iss."
            Button1.Text = "&Receive"
        End If
        TextBox1.Focus()
    End Sub
    Public Function loadDyername() As Boolean
    End Function
    ''' <summary>
    ''' Adds distinct addresses from the current issue table to TextBox3's autocomplete. Entries are
    ''' appended without clearing, so repeated calls add the same entries again. Errors are ignored.
    ''' </summary>
    Public Function load_address() As Boolean
        Try

            TextBox3.Text = ""
            Dim i As Integer = 0

            Dim str As String

            If RadioButton1.Checked = True Then

                str = "select distinct(address) from dyngissu"
            ElseIf RadioButton5.Checked = True Then

                str = "select distinct(address) from dyngissu2"
            End If

            Dim cmd As New MySqlCommand(str, con)

            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read

                TextBox3.AutoCompleteCustomSource.Add(rs.GetString(0))

            End While

            rs.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' RadioButton1 mode fills cmbordno, and every other mode fills ComboBox3, both with distinct
    ''' osno values from sheetdetails. Items are cleared first, but the autocomplete sources are
    ''' not.
    ''' </summary>
    Public Function load_osno() As Boolean

        If RadioButton1.Checked = True Then

            Try

                TextBox3.Text = ""
                Dim i As Integer = 0

                cmbordno.Items.Clear()
                Dim str As String = "select distinct(osno) from sheetdetails"
                Dim cmd As New MySqlCommand(str, con)
                Dim rs As MySqlDataReader = cmd.ExecuteReader
                While rs.Read
                    cmbordno.Items.Add(rs.GetString(0))
                    cmbordno.AutoCompleteCustomSource.Add(rs.GetString(0))
                End While

                rs.Close()
            Catch ex As Exception

            End Try
        Else
            Try

                TextBox3.Text = ""
                Dim i As Integer = 0

                ComboBox3.Items.Clear()
                Dim str As String = "select distinct(osno) from sheetdetails"
                Dim cmd As New MySqlCommand(str, con)
                Dim rs As MySqlDataReader = cmd.ExecuteReader
                While rs.Read
                    ComboBox3.Items.Add(rs.GetString(0))

                    ComboBox3.AutoCompleteCustomSource.Add(rs.GetString(0))
                End While

                rs.Close()
            Catch ex As Exception

            End Try
        End If
    End Function
    ''' <summary>
    ''' Resets the quantity displays to 0, then lists contractor cid values whose type is 'Dyer' in
    ''' TextBox2, which is a list control with Items.
    ''' </summary>
    Public Function load_name() As Boolean
        Try
            Labquantity.Text = 0
            txtrecqnt.Text = 0
            TextBox2.Items.Clear()
            Dim i As Integer = 0
            Dim str As String = "select distinct(cid) from contractor where type = 'Dyer'"
            Dim cmd As New MySqlCommand(str, con)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                TextBox2.Items.Add(rs.GetString(0))

                TextBox2.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Appends distinct colours to cmbcolr without clearing its existing items.
    ''' </summary>
    Public Function load_colcod() As Boolean
        Try

            cmbcolr.Text = ""
            Dim str As String = "select distinct(color) from color_code"
            Dim cmd As New MySqlCommand(str, con)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                cmbcolr.Items.Add(rs.GetString(0))
                cmbcolr.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Suggests the next number as the highest numeric gpno in the current mode's table plus one.
    ''' Closing and reopening con first makes the connection open, whatever state it was in. Any
    ''' error from that step is ignored.
    ''' </summary>
    Public Function load_gpno() As Boolean
        Try
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        TextBox1.Text = ""
        Dim uival As Integer = 0
        Dim mival As Integer = 0

        Dim curvalue As Integer = 0
        Dim str As String

        If RadioButton1.Checked = True Then
            str = "select distinct (gpno) from dyngissu"
        ElseIf RadioButton5.Checked = True Then
            str = "select distinct (gpno) from dyngissu2"
        ElseIf RadioButton2.Checked = True Then
            str = "select distinct (gpno) from dyngrec"
        ElseIf RadioButton6.Checked = True Then
            str = "select distinct (gpno) from dyngrec2"
        End If
        Dim cmd As New MySqlCommand(str, con)
        Dim rs As MySqlDataReader = cmd.ExecuteReader
        Dim val As Integer = 0
        Try
            While rs.Read
                ' Values are compared as numbers, so "10" beats "9". For example, gpno values 3,
                ' 10 and 7 give uival 10, TextBox1 "11" and cmbprogm "10". An empty table gives
                ' TextBox1 "1". A non-numeric gpno throws, which clears TextBox1.
                val = rs.GetString(0) * 1
                If val > uival Then
                    uival = val
                End If

            End While

            rs.Close()

            TextBox1.Text = uival + 1
            cmbprogm.Text = uival
        Catch ex As Exception
            TextBox1.Text = ""
            rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Two separate Try blocks: the submaterial list loads first, then cmbordno gets distinct
    ''' addresses from dyngissu. A failure in the first block does not stop the second.
    ''' </summary>
    Public Function load_Cmbsubmat() As Boolean
        cmbsubitm.Items.Clear()
        Try
            cmbsubitm.Text = ""
            Dim uival As Integer = 0
            Dim str As String = "select distinct (submaterial) from materials"
            Dim cmd As New MySqlCommand(str, con)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                cmbsubitm.Items.Add(rs.GetString(0))
                cmbsubitm.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()
        Catch ex As Exception

        End Try
        cmbordno.Items.Clear()
        Try
            cmbordno.Text = ""
            Dim uival As Integer = 0
            Dim str As String = "select distinct (address) from dyngissu"
            Dim cmd As New MySqlCommand(str, con)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                cmbordno.Items.Add(rs.GetString(0))
                cmbordno.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()
        Catch ex As Exception

        End Try
    End Function
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the current mode modally. Both issue modes use Editdyngissue, and
    ''' both receive modes use EDIT_DYG_REC. Focus runs only after the dialog has closed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If RadioButton1.Checked = True Then

            Dim Editdyngissue As New Editdyngissue

            Editdyngissue.ShowDialog()
            Editdyngissue.Focus()
        ElseIf RadioButton5.Checked = True Then
            Dim Editdyngissue1 As New Editdyngissue

            Editdyngissue1.ShowDialog()
            Editdyngissue1.Focus()
        ElseIf RadioButton2.Checked = True Then

            Dim EDIT_DYG_REC As New EDIT_DYG_REC

            EDIT_DYG_REC.ShowDialog()
            EDIT_DYG_REC.Focus()
        ElseIf RadioButton6.Checked = True Then


            Dim EDIT_DYG_REC As New EDIT_DYG_REC

            EDIT_DYG_REC.ShowDialog()
            EDIT_DYG_REC.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Each row overwrites TextBox3, so with several distinct addresses for the dyer in TextBox2,
    ''' the last one read is kept. There is no Try, so query errors reach the caller.
    ''' </summary>
    Public Function lod_add()

        Dim str As String = "select distinct (address) from dyngissu where dyrname=@dyrname"

        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
        Dim rs As MySqlDataReader = cmd.ExecuteReader
        While rs.Read

            TextBox3.Text = rs.GetString(0)

        End While

        rs.Close()


    End Function
    ''' <summary>
    ''' ExecuteReader sits outside the Try, so a query failure propagates to the caller, while a
    ''' failure during reading closes the reader in the Catch.
    ''' </summary>
    Public Function load_material() As Boolean

        cmbitm.Items.Clear()
        Dim i As Integer = 0

        Dim str As String = "select distinct(material) from materials"
        Dim cmd As New MySqlCommand(str, con)
        Dim rs As MySqlDataReader = cmd.ExecuteReader
        Try
            While rs.Read
                cmbitm.Items.Add(rs.GetString(0))
                cmbitm.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()

        Catch ex As Exception

            rs.Close()

        End Try
    End Function
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Opens issuerawmatfordyng as a modal dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim issuerawmatfordyng As New issuerawmatfordyng
        issuerawmatfordyng.ShowDialog()
        issuerawmatfordyng.Focus()

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Enter enables TextBox3 before focusing it, since a disabled control cannot take focus.
    ''' </summary>
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Return Then
            TextBox3.Enabled = True
            TextBox3.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Replaces ComboBox3's items with the pchno values recorded in dyrrawmaterial for the dyer in
    ''' TextBox2. Its autocomplete source is appended to, not cleared.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)
        Try
            ComboBox3.Items.Clear()

            Dim str As String = "select distinct (pchno) from dyrrawmaterial where dyrname=@dyrname"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                ComboBox3.Items.Add(rs.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Return Then

            cmbitm.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen pchno into TextBox1, replacing the number load_gpno suggested.
    ''' </summary>
    Private Sub ComboBox3_LostFocus(sender As Object, e As EventArgs) Handles ComboBox3.LostFocus
        Try
            TextBox1.Text = ComboBox3.Text

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With a pchno chosen, lists only the materials recorded for that pchno and dyer. With
    ''' ComboBox3 empty, it lists every material. Both parameters are always added, although the
    ''' materials query has no placeholders for them.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try

            cmbitm.Items.Clear()
            cmbitm.AutoCompleteCustomSource.Clear()
            Dim str As String
            If Not ComboBox3.Text = "" Then

                str = "select distinct (material) from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname"
            Else
                str = "select distinct (material) from materials "
            End If
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
            cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            While rs.Read
                cmbitm.Items.Add(rs.GetString(0))
                cmbitm.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While

            rs.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbitm_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbitm.KeyDown
        If e.KeyCode = Keys.Return Then
            cmbsubitm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With a pchno chosen, shows the remaining quantity as quantity minus issueqnty. For example,
    ''' 100 and 40 give 60, and with txtrecqnt at 15 the balance is 45. Null or non-numeric values
    ''' make the subtraction throw, and the inner Catch sets 0.
    ''' </summary>
    Private Sub cmbitm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbitm.SelectedIndexChanged
        Dim str As String

        If Not ComboBox3.Text = "" Then
            Labquantity.Text = ""
            Labbalance.Text = ""

            str = "select quantity,issueqnty from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"

            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@pchno", ComboBox3.Text)
            cmd.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            cmd.Parameters.AddWithValue("@material", cmbitm.Text)
            Dim rs As MySqlDataReader = cmd.ExecuteReader
            Dim totquant As Decimal = 0
            Try
                While rs.Read
                    Try
                        totquant = (rs.GetValue(0) * 1) - (rs.GetValue(1) * 1)
                    Catch ex As Exception
                        totquant = 0
                    End Try

                End While

                Labquantity.Text = totquant
                ' Both texts are converted to numbers for the subtraction. Non-numeric text
                ' throws, and the Catch still closes the reader.
                Labbalance.Text = Labquantity.Text - txtrecqnt.Text

                rs.Close()
            Catch ex As Exception
                rs.Close()
            End Try
        End If
        ' Refills the sub-item list: with a pchno, from dyrrawmaterial's address column for that
        ' pchno, dyer and material; otherwise from the submaterials of the chosen material.
        cmbsubitm.Items.Clear()
        cmbsubitm.AutoCompleteCustomSource.Clear()
        Try
            Dim str1 As String
            cmbsubitm.Text = ""
            Dim uival As Integer = 0
            If Not ComboBox3.Text = "" Then
                str1 = "select distinct (address) from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname and material=@material"
            Else
                str1 = "select distinct (submaterial) from materials where material=@material"

            End If

            Dim cm As New MySqlCommand(str1, con)
            cm.Parameters.AddWithValue("@pchno", ComboBox3.Text)
            cm.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            cm.Parameters.AddWithValue("@material", cmbitm.Text)
            Dim rs1 As MySqlDataReader = cm.ExecuteReader
            While rs1.Read
                cmbsubitm.Items.Add(rs1.GetString(0))
                cmbsubitm.AutoCompleteCustomSource.Add(rs1.GetString(0))
            End While
            rs1.Close()
            ' Selects the first entry. When the query returns nothing, Items(0) throws, the Catch
            ' swallows it, and cmbsubitm stays blank.
            cmbsubitm.Text = cmbsubitm.Items.Item(0)
        Catch ex As Exception

        End Try
    End Sub
End Class
