' Loads received-goods rows into ListView1 for a chosen ID, and optionally a slip, quality, design
' and order sheet. It does this with a chain of MySQL queries on the shared connection con.
' load_infoid first finds distinct (wf, osno) pairs in isudetails and expands them through
' issueorder into parallel lists. It then adds one row per list entry and fills the row's blank
' subitems in later passes, addressing each row by the same index. Those passes pull details from
' isudetails or sheetdetails, a collection number and rates. The key and selection handlers
' trigger the load, and lodosno fills the order sheet picker.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is matched against the ph column of isudetails and, later, the design column of
    ''' isumasterrate.
    ''' </summary>
    Friend WithEvents txtdesgn As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its text is matched against the quality column of isudetails.
    ''' </summary>
    Friend WithEvents txtqlity As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Every stage reads from con with one reader at a time, closing each reader before the next
    ''' ExecuteReader.
    ''' </summary>
    Public Function load_infoid()
        Dim i = 0
        ListView1.Items.Clear()
        ' lstwf2/lstosno2 hold the distinct pairs from isudetails, while lstwf, lststart, lstosno
        ' and lstsn are parallel lists from issueorder whose index i is also the ListView row
        ' index.
        Dim lstwf As New List(Of Integer)
        Dim lstosno As New List(Of String)
        Dim lstsn As New List(Of String)
        Dim lstwf2 As New List(Of Integer)
        Dim lstosno2 As New List(Of String)
        Dim lststart As New List(Of Integer)
        Dim listpass As Boolean = False
        Dim jj As Integer = 0

        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        strsz.Clear()
        lstosno.Clear()
        Dim sulno As String
        ' The branches are tested in order and the first match wins. For example, slip, ID and
        ' quality filled with design and order sheet empty reaches the branch that filters on id,
        ' slipno and quality.
        If txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality and ph =@ph and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality and ph =@ph"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and ph =@ph and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and ph =@ph"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality and osno=@osno "

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and quality =@quality and ph =@ph and osno=@osno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and quality =@quality and osno=@osno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and quality =@quality and ph =@ph"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and quality =@quality"

        ElseIf txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and ph =@ph"

        ElseIf txtId.Text <> "" And txtOrderSheet.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id and osno=@osno"

        ElseIf txtId.Text <> "" Then
            sulno = "select distinct wf,osno from isudetails where id=@id"

        End If
        ' No branch matches when txtId is empty, even if a slip number is given, so sulno stays
        ' unassigned and the function returns with the list already cleared.
        If String.IsNullOrEmpty(sulno) Then
            Exit Function
        End If

        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sulno, con)
        ' All five parameters are bound whatever query was chosen; each SQL string uses only the
        ' names it contains.
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        cmd.Parameters.AddWithValue("@quality", txtqlity.Text)
        cmd.Parameters.AddWithValue("@ph", txtdesgn.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader

        ' The reader is closed on both paths because the next command on con cannot run while it
        ' is open.
        Try
            While rd.Read
                lstwf2.Add(rd.GetValue(0))
                lstosno2.Add(rd.GetString(1))
            End While

            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try

        Dim mysql As String
        ' Each distinct (wf, osno) pair is looked up in issueorder with tno equal to wf, and the
        ' slip filter is added only when both slip and ID are given.
        For i = 0 To lstwf2.Count - 1
            If txtSlipNo.Text <> "" And txtId.Text <> "" Then
                ' With a slip given, every lstsn entry equals txtSlipNo.Text, so later stages can
                ' use lstsn in both cases.
                mysql = "select tno,startbale,osno,slipno from issueorder where osno=@osno and id=@id and tno=@tno and slipno=@slipno"
            Else
                mysql = "select tno,startbale,osno,slipno from issueorder where osno=@osno and id=@id and tno=@tno"
            End If

            cmd = New MySqlCommand(mysql, con)
            cmd.Parameters.AddWithValue("@osno", lstosno2(i))
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lstwf2(i)))
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            rd = cmd.ExecuteReader

            While rd.Read
                lstwf.Add(rd.GetValue(0))
                lststart.Add(rd.GetValue(1))
                lstosno.Add(rd.GetString(2))
                lstsn.Add(rd.GetString(3))
            End While

            rd.Close()
        Next
        Dim mystr As String
        Dim c As String
        Dim dbs As String
        Dim slipval As String

        ' The second pass re-reads each issueorder match with its startbale added. Both branches
        ' run the same SQL and differ only in whether slipno comes from the row found (lstsn) or
        ' from the textbox.
        For i = 0 To lstwf.Count - 1
            jj = 0
            listpass = False
            If txtSlipNo.Text = "" Then
                mystr = "select * from issueorder where osno=@osno and id=@id and tno=@tno and startbale=@startbale and slipno=@slipno"
                slipval = lstsn(i)
            Else
                mystr = "select * from issueorder where osno=@osno and id=@id and tno=@tno and startbale=@startbale and slipno=@slipno"
                slipval = txtSlipNo.Text
            End If

            cmd = New MySqlCommand(mystr, con)
            cmd.Parameters.AddWithValue("@osno", lstosno(i))
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lstwf(i)))
            cmd.Parameters.AddWithValue("@startbale", CStr(lststart(i)))
            cmd.Parameters.AddWithValue("@slipno", slipval)

            rd = cmd.ExecuteReader

            While rd.Read
                jj = jj + 1


                ' Columns 7 and 8 are joined with a hyphen and shown in both subitem 1 and subitem
                ' 12.
                dbs = rd.GetValue(7)
                c = rd.GetValue(8)

                ListView1.Items.Add(rd.GetString(3))
                ListView1.Items.Item(i).SubItems.Add(dbs & "-" & c)
                ' Subitems 2–4, 6, 13, 18 and 19 start blank or as placeholders and are
                ' overwritten by the later loops by index.
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(rd.GetString(10))
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(rd.GetValue(6))
                ListView1.Items.Item(i).SubItems.Add("0.00")
                ListView1.Items.Item(i).SubItems.Add("0.00")
                ListView1.Items.Item(i).SubItems.Add("---")
                ListView1.Items.Item(i).SubItems.Add(lstwf(i))
                ListView1.Items.Item(i).SubItems.Add(dbs & "-" & c)
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(lstosno(i))
                ListView1.Items.Item(i).SubItems.Add(rd.GetValue(2))
                ListView1.Items.Item(i).SubItems.Add(rd.GetValue(9))
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(rd.GetString(5))
                ListView1.Items.Item(i).SubItems.Add(rd.GetString(6))
                ' Leaving after the first row adds at most one ListView row per entry, which the
                ' later passes rely on when they address rows by i.
                Exit While

            End While
            ' These come from the row the loop stopped on, the same values placed in subitems 17
            ' and 16.
            dtpDD.Text = rd.GetValue(9)
            lblIssueDate.Text = rd.GetValue(2)
            rd.Close()

        Next

        For i = 0 To lstwf.Count - 1
            ' CheckBox4 picks the source of quality, design and colour for subitems 2–4. Unchecked
            ' reads isudetails (quality, ph, wp) narrowed by ID; checked reads sheetdetails
            ' (quality, design, color), where the bound @id goes unused. If several rows match,
            ' the last one read wins.
            If CheckBox4.Checked = False Then

                mystr = "select quality, ph, wp from isudetails where osno=@osno and wf=@tno and id =@id"
            Else

                mystr = "select quality, design, color from sheetdetails where osno=@osno and tno=@tno"
            End If

            cmd = New MySqlCommand(mystr, con)
            cmd.Parameters.AddWithValue("@osno", lstosno(i))
            cmd.Parameters.AddWithValue("@tno", CStr(lstwf(i)))
            cmd.Parameters.AddWithValue("@id", txtId.Text)

            rd = cmd.ExecuteReader
            While rd.Read
                ListView1.Items.Item(i).SubItems(2).Text = rd.GetValue(0)
                ListView1.Items.Item(i).SubItems(3).Text = rd.GetValue(1)
                ListView1.Items.Item(i).SubItems(4).Text = rd.GetString(2)
            End While

            rd.Close()
            ' Only the shape column is copied, into subitem 6.
            mystr = "select shape,siz from sheetdetails where osno=@osno and tno=@tno"

            cmd = New MySqlCommand(mystr, con)
            cmd.Parameters.AddWithValue("@osno", lstosno(i))
            cmd.Parameters.AddWithValue("@tno", CStr(lstwf(i)))

            rd = cmd.ExecuteReader
            While rd.Read

                ListView1.Items.Item(i).SubItems(6).Text = rd.GetString(0)
            End While
            rd.Close()

        Next
        ' The collection number is looked up from the quality, design and colour just written into
        ' subitems 2–4.
        For i = 0 To lstwf.Count - 1
            mystr = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            cmd = New MySqlCommand(mystr, con)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items.Item(i).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items.Item(i).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items.Item(i).SubItems(4).Text)
            rd = cmd.ExecuteReader
            ' When no row matches, Read returns false, GetValue throws, and the catch leaves
            ' subitem 13 empty.
            rd.Read()
            Try

                ListView1.Items.Item(i).SubItems(13).Text = rd.GetValue(0)
            Catch ex As Exception
                ListView1.Items.Item(i).SubItems(13).Text = ""
            End Try
            rd.Close()

        Next
        ' Rates are matched on order sheet, ID, slip and the row's quality, design and size
        ' (subitems 2, 3 and 5). Columns 3 and 5 go to subitems 18 and 19.
        For i = 0 To lstwf.Count - 1

            Dim mystrr As String
            mystrr = "select * from isumasterrate where osno=@osno and id=@id and qlty=@qlty and design=@design and siz=@siz and slipno=@slipno"
            cmd = New MySqlCommand(mystrr, con)
            cmd.Parameters.AddWithValue("@osno", lstosno(i))
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            cmd.Parameters.AddWithValue("@qlty", ListView1.Items.Item(i).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items.Item(i).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@siz", ListView1.Items.Item(i).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@slipno", lstsn(i))

            rd = cmd.ExecuteReader
            rd.Read()
            Try

                ListView1.Items.Item(i).SubItems(18).Text = rd.GetValue(3)
                ListView1.Items.Item(i).SubItems(19).Text = rd.GetValue(5)
            Catch ex As Exception
                ' A missing rate row makes GetValue throw, so both rates fall back to "0".
                ListView1.Items.Item(i).SubItems(18).Text = "0"
                ListView1.Items.Item(i).SubItems(19).Text = "0"
            End Try
            rd.Close()
        Next
        ' updateQnty runs only after every row has its details and rates filled in.
        updateQnty()

    End Function
    Private Sub txtSlipNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' With CheckBox9 checked, choosing a slip only moves focus to txtId, where pressing Enter does
    ''' not load.
    ''' </summary>
    Private Sub txtSlipNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlipNo.SelectedIndexChanged
        If CheckBox9.Checked = True Then
            txtId.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter loads only when CheckBox9 is unchecked, and runs lod_slp_Osno before load_infoid.
    ''' </summary>
    Private Sub txtId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtId.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox9.Checked = False Then
                ' This guard lets a slip-only search through, but load_infoid itself returns
                ' without rows unless txtId has text.
                If txtSlipNo.Text = "" And txtId.Text = "" Then
                    MsgBox(" Please Select Slip No or Name ")
                Else
                    lod_slp_Osno()
                    load_infoid()
                    ListView1.Focus()

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Choosing an ID loads the rows directly, without the lod_slp_Osno step that the Enter key
    ''' runs.
    ''' </summary>
    Private Sub txtId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.SelectedIndexChanged
        If CheckBox9.Checked = False Then
            If txtSlipNo.Text = "" And txtId.Text = "" Then
                MsgBox(" Please Select Slip No or Name ")
            Else
                load_infoid()
                ListView1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the order sheet combo box and its autocomplete list with distinct osno values in
    ''' ascending order. Entries are appended without clearing first, so calling it again adds the
    ''' values a second time.
    ''' </summary>
    Public Function lodosno()

        Dim sql1 As String
        sql1 = "select distinct(osno) from ordersheet order by osno"
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql1, con)
        Dim myr As MySqlDataReader = cmd.ExecuteReader
        ' Any read error is swallowed, and Finally closes the reader so con stays usable for the
        ' next command.
        Try
            While myr.Read
                txtOrderSheet.Items.Add(myr.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(myr.GetString(0))
            End While
            myr.Close()
        Catch ex As Exception
        Finally
            myr.Close()
        End Try
    End Function
End Class
