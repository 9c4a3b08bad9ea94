' Issues the carpets listed in List1 to a contractor, either through saveData or, when the sub-job
' box is checked, as a split sub-job order written after a transaction is begun. It also loads the
' materials for a quality, design and color into listMaterials and totals them into matArr1.
' Button2_Click runs the checks and confirmation, picks the path, adds the contractor id if it is
' not already stored, then opens a new copy of the form. The class-level fields i, len, z, matArr1
' and osno are shared between these methods. matArr1 must be sized by transferMaterials before
' seperateMaterial fills it.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button2_Click sets this to False before calling SplitIssueOrder. Only a successful commit
    ''' sets it to True, so a cancel, a failed check or a rollback all make the handler stop.
    ''' </summary>
    Private splitSaved As Boolean

#Region "Function for transfering all the material expected to be Consumed"
    ''' <summary>
    ''' Runs two queries. The first counts the rows for the quality and design, which sizes matArr1.
    ''' The second reads submaterial and quantity for the given color, shows each row in
    ''' listMaterials and feeds it to seperateMaterial for totalling. The function returns no value.
    ''' </summary>
    Public Function transferMaterials(ByVal q As String, ByVal d As String, ByVal c As String)
        ' i is used below to reach the row just added to listMaterials, so that its quantity lands
        ' as that row's subitem.
        i = 0
        Dim squery1 As String = "select material from materialsetting where quality=@quality and design=@design"
        Dim scmd1 As New MySqlCommand(squery1, con)
        scmd1.Parameters.AddWithValue("@quality", q)
        scmd1.Parameters.AddWithValue("@design", d)
        Dim dtr1 As MySqlDataReader
        dtr1 = scmd1.ExecuteReader()
        Dim dtr As MySqlDataReader
        Try

            ' len is not reset here and counts rows of every color for this quality and design.
            ' For example, 3 rows on a zero len give ReDim matArr1(3, 1): slots 0 to 3, each with
            ' two columns.
            While dtr1.Read
                len = len + 1
            End While
            ' The reader must be closed before the next command runs, because a MySqlConnection
            ' allows only one open reader at a time.
            dtr1.Close()
            ' ReDim without Preserve clears any earlier totals. Column 0 holds the material key
            ' and column 1 its summed quantity.
            ReDim matArr1(len, 1)
            Dim squery As String = "select submaterial, quantity from materialsetting where quality=@quality and design=@design and color=@color"
            Dim scmd As New MySqlCommand(squery, con)
            scmd.Parameters.AddWithValue("@quality", q)
            scmd.Parameters.AddWithValue("@design", d)
            scmd.Parameters.AddWithValue("@color", c)
            dtr = scmd.ExecuteReader()
            While dtr.Read
                listMaterials.Items.Add(dtr.GetString(0))
                listMaterials.Items(i).SubItems.Add(dtr.GetFloat(1))
                ' seperateMaterial groups rows by the text before the first space, so different
                ' shades of one material add into one total.
                seperateMaterial(dtr.GetString(0), dtr.GetFloat(1))
                i = i + 1
            End While
            dtr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Materials")
        Finally
            dtr1.Close()
            If dtr IsNot Nothing Then dtr.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The three checks run in order, and the first one that fails shows its message and ends the
    ''' handler. After the user confirms, the split path or saveData must succeed before the
    ''' contractor check runs.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
        ElseIf txtId.Text = "" Then
            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")
        ElseIf txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Slip No.")
        Else
            If MsgBox("Are you sure to Issue Carprts ?", MsgBoxStyle.YesNo, "Issue Carpets ") = MsgBoxResult.No Then
                Exit Sub
            End If
            If cbSubJobOrder.Checked Then
                splitSaved = False
                SplitIssueOrder(con)
                If Not splitSaved Then
                    Exit Sub
                End If
            ElseIf Not saveData() Then
                Exit Sub
            End If
            If txtId.Text <> "" Then
                Dim flag As Integer = 0
                Dim cid As String = 0
                Dim cExist As String

                ' If no row matches, cExist still holds this SQL text, the comparison below fails
                ' and flag stays 0. That leads to inserting the id.
                cExist = "select cid from contractor where cid=@cid"
                Dim cmd3 As MySqlCommand = New MySqlCommand(cExist, con)
                cmd3.Parameters.AddWithValue("@cid", txtId.Text)
                Dim dtr3 As MySqlDataReader
                dtr3 = cmd3.ExecuteReader
                While dtr3.Read()
                    cExist = dtr3.GetString(0)
                End While
                cid = txtId.Text
                If cExist = cid Then
                    flag = 1
                End If
                dtr3.Close()
                If flag = 0 Then
                    Try
                        ' Inserts a placeholder contractor row that holds only the id and the same
                        ' constant text in every other column. An insert error is shown and the
                        ' handler goes on.
                        Dim conaQuery As Object = "insert into contractor values(@cid,'""','""','""','""','""','""','""','""','""','""','""','""','""','""','""','""')"

                        Dim conbCmd As MySqlCommand = New MySqlCommand(conaQuery, con)
                        conbCmd.Parameters.AddWithValue("@cid", txtId.Text)
                        conbCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Contractor Id")
                    End Try
                End If
            End If
            ' On the split path SplitIssueOrder has already opened and closed a new form, so the
            ' handler ends here.
            If cbSubJobOrder.Checked Then
                Exit Sub
            End If
            ' ShowDialog blocks until the new form closes. Only after that is this form hidden and
            ' closed.
            Dim frm2 As New Issueorder2

            frm2.ShowDialog()

            Me.Hide()
            Me.Close()
            frm2.Focus()
        End If
    End Sub


    ''' <summary>
    ''' For each List1 row, inserts into issueorder, isudetails, isumasterrate and the matching
    ''' isumatrate rows. It then takes the row's quantity off the original slip's issueorder row.
    ''' All of this runs after BeginTransaction. An exception rolls back and returns with splitSaved
    ''' still False.
    ''' </summary>
    Private Sub SplitIssueOrder(ByVal con As MySqlConnection)
        If MsgBox("Are you sure to Split Carprts ?", MsgBoxStyle.YesNo, "Split Carpets ") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' CheckInputField leaves its result at the default False when any check fails.
        If CheckInputField() = False Then
            Exit Sub
        End If
        ' The slip number is read once, before the loop. It is used to find the original
        ' issueorder row that each split row is taken from.
        Dim slipNo As String = txtSlipNo.Text

        Dim tran As MySqlTransaction = con.BeginTransaction()

        For i = 0 To List1.Items.Count - 1
            Dim cmd As MySqlCommand
            Dim Squery As String
            Dim unit As String = ""
            ' Subitem 16 holds the unit. Full names and single letters both become one letter, and
            ' any other value is stored unchanged.
            unit = List1.Items(i).SubItems(16).Text
            Dim qnty As Integer = List1.Items(i).Text
            Dim startBale As Integer
            Dim tagNoList(2) As String
            Dim tagNo As Integer
            Dim reader As MySqlDataReader
            Dim seq As String
            Dim srchquer As String = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
            Dim srchcmd As New MySqlCommand(srchquer, con)
            srchcmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            srchcmd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
            Try
                reader = srchcmd.ExecuteReader
                While reader.Read
                    Dim maxissuebale As Integer = CInt(reader.GetValue(4))

                    ' Sets the class-level osno to this row's osno only when the sheetdetails
                    ' lookup returns a row.
                    osno = List1.Items(i).SubItems(14).Text
                End While
            Catch ex As Exception
            Finally
                reader.Close()
            End Try

            If unit = "Meter" Or unit = "M" Then
                unit = "M"

            ElseIf unit = "Feet" Or unit = "F" Then
                unit = "F"

            ElseIf unit = "Yard" Or unit = "Y" Then
                unit = "Y"
            ElseIf unit = "Inch" Or unit = "I" Then
                unit = "I"
            ElseIf unit = "Piece" Or unit = "P" Then
                unit = "P"
            End If
            ' Subitem 1 holds a tag range, and the part before the first dash is the starting tag.
            ' For "12-15", tagNo becomes 12.
            tagNoList = List1.Items(i).SubItems(1).Text.Split("-")
            tagNo = tagNoList(0)

            startBale = tagNo


            ' Advances startBale by quantity minus one, which gives the last tag. With tag 12 and
            ' quantity 4 the loop runs 3 times, so totag is 15. With a quantity of 1 or less the
            ' loop does not run and totag equals fromtag.
            For t As Integer = 1 To List1.Items(i).Text - 1
                seq = seq + 1
                startBale = startBale + 1
            Next
            Try
                ' The split row carries the sub-job number in place of a slip number, and its last
                ' two columns are set to 0.
                Squery = "insert into issueorder values(@id, @osno, @idate, @qty, @tno, @subjob, @unit, @fromtag, @totag, @ddate, @val6, @val10, @typ, 0, 0)"
                cmd = New MySqlCommand(Squery, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@idate", dt.Text)
                cmd.Parameters.AddWithValue("@qty", List1.Items(i).Text)
                cmd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                cmd.Parameters.AddWithValue("@unit", unit)
                cmd.Parameters.AddWithValue("@fromtag", CStr(tagNo))
                cmd.Parameters.AddWithValue("@totag", CStr(startBale))
                cmd.Parameters.AddWithValue("@ddate", ddat.Text)
                cmd.Parameters.AddWithValue("@val6", List1.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@val10", List1.Items(i).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@typ", cmbtyp.Text)
                cmd.ExecuteNonQuery()

                'receive heet entry in  isudetails according to job worders
                Squery = "insert into isudetails values(@id, @osno, @subjob, @val3, @val4, @val5, @tno, @val9, @val11)"
                cmd = New MySqlCommand(Squery, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                ' The trailing space on subitem 3 is also added in the isumasterrate insert, so
                ' both tables store the same value.
                cmd.Parameters.AddWithValue("@val3", List1.Items(i).SubItems(3).Text & " ")
                cmd.Parameters.AddWithValue("@val4", List1.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@val5", List1.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@val9", List1.Items(i).SubItems(9).Text)
                cmd.Parameters.AddWithValue("@val11", List1.Items(i).SubItems(11).Text)
                cmd.ExecuteNonQuery()
                tagNo = tagNo + 1
                Squery = "insert into isumasterrate values(@id, @osno, @subjob, @val9, @val15, @val11, @val3, @val4, @val6)"
                cmd = New MySqlCommand(Squery, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                cmd.Parameters.AddWithValue("@val9", List1.Items(i).SubItems(9).Text)
                cmd.Parameters.AddWithValue("@val15", List1.Items(i).SubItems(15).Text)
                cmd.Parameters.AddWithValue("@val11", List1.Items(i).SubItems(11).Text)
                cmd.Parameters.AddWithValue("@val3", List1.Items(i).SubItems(3).Text & " ")
                cmd.Parameters.AddWithValue("@val4", List1.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@val6", List1.Items(i).SubItems(6).Text)
                cmd.ExecuteNonQuery()

                ' Copies the material-rate rows from listGuchhiHidden that match this carpet on
                ' tag range, osno, slip number and contractor id. And does not short-circuit, so
                ' all four are compared each time.
                For z As Integer = 0 To listGuchhiHidden.Items.Count - 1
                    If List1.Items(i).SubItems(1).Text = listGuchhiHidden.Items(z).SubItems(3).Text And List1.Items(i).SubItems(14).Text = listGuchhiHidden.Items(z).SubItems(6).Text And txtSlipNo.Text = listGuchhiHidden.Items(z).SubItems(5).Text And txtId.Text = listGuchhiHidden.Items(z).SubItems(4).Text Then
                        Squery = "insert into isumatrate values(@id, @osno, @subjob, @mat0, @mat1, @mat2)"
                        cmd = New MySqlCommand(Squery, con)
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        cmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                        cmd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                        cmd.Parameters.AddWithValue("@mat0", listGuchhiHidden.Items(z).SubItems(0).Text)
                        cmd.Parameters.AddWithValue("@mat1", listGuchhiHidden.Items(z).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@mat2", listGuchhiHidden.Items(z).SubItems(2).Text)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                ' Takes the quantity moved to the sub-job off the original slip's issueorder row,
                ' found by osno, tno and the saved slip number.
                Squery = "update issueorder set quantity=quantity - @qty where osno=@osno and tno=@tno and slipno=@slipno"
                cmd = New MySqlCommand(Squery, con)
                cmd.Parameters.AddWithValue("@qty", qnty)
                cmd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@slipno", slipNo)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Rolls back everything written in this call, including rows from earlier loop
                ' passes, and leaves splitSaved False.
                tran.Rollback()
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Split order sheet")
                Exit Sub
            End Try
        Next
        tran.Commit()
        splitSaved = True
        MsgBox("Successfully saved", MsgBoxStyle.Information, "Split order sheet")

        ' After the commit, opens a fresh form modally and then closes this one. Button2_Click's
        ' contractor check runs only once this returns.
        Dim frm2 As New Issueorder2

        frm2.ShowDialog()

        Me.Hide()
        Me.Close()
        frm2.Focus()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True only when List1 has rows and both the contractor id and the sub-job number are
    ''' filled in. An empty sub-job number also moves focus to its box.
    ''' </summary>
    Private Function CheckInputField() As Boolean
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Function
        End If
        If txtId.Text = "" Then
            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")
            Exit Function
        End If
        If txtSubJobOrder.Text = "" Then
            MsgBox("Please Enter sub job order no.", MsgBoxStyle.Exclamation, "Sub job no.")
            txtSubJobOrder.Focus()
            Exit Function
        End If
        CheckInputField = True

    End Function

    ''' <summary>
    ''' Builds a key from the text before the first space, or the whole name if there is no space.
    ''' It adds qnty to the matching slot among indexes 0 to len, or writes a new key at slot z.
    ''' "Wool Red" 2.5 followed by "Wool Blue" 1 gives one "Wool" slot holding 3.5. The function
    ''' returns no value.
    ''' </summary>
    Public Function seperateMaterial(ByVal mat As String, ByVal qnty As Decimal) As Boolean
        Dim c(100) As Char
        Dim s As String
        Dim i As Integer

        Dim flag As Boolean = False
        Dim flag1 As Boolean = False
        c = mat.ToCharArray()

        For j = 0 To c.Length - 1
            ' A space at index 0 makes the inner loop run zero times, so flag1 stays False and the
            ' whole name becomes the key.
            If CStr(c(j)) = " " Then
                For k = 0 To j - 1
                    s = s + c(k)
                    flag1 = True
                Next
                Exit For
            End If
        Next
        If flag1 = False Then
            s = mat
        End If
        ' The loop scans every slot up to len, and the first match gets the quantity.
        For i = 0 To len
            If matArr1(i, 0) = s Then
                matArr1(i, 1) += Convert.ToDouble(qnty)
                flag = True
                Exit For
            End If
        Next

        If flag = False Then
            ' z is the class-level index of the next free slot and is advanced after each new key.
            matArr1(z, 0) = s
            matArr1(z, 1) = qnty
            z = z + 1
        End If
    End Function
End Class
