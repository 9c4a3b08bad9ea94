' Saves an issue order to MySQL over the form's con connection and handles the grid edits that
' come before saving: rates, rate units, bale ranges and gucchi material rates. saveData walks
' List1 row by row, adds each row's quantity to the issued totals in sheetdetails and ordersheet,
' then inserts the row into issueorder, isudetails, isumasterrate and, for matching hidden gucchi
' rows, isumatrate. It expects a "first-last" bale text in subitem 1, the same form the txtqnt
' handlers write into list when CheckBox4 is clear. ValidateGuchi feeds distinctMaterial, which
' fills listGucchi. The listGucchi selection handler and txtGucchiRate then share indexGucchi to
' edit one material's rate.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.OleDb
Imports System.Threading
Imports TORVAVIK.components
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function saveData() As Boolean
        ' saveData returns False only when the sheetdetails or ordersheet read fails for a row.
        ' Exceptions from the updates and the issueorder, isudetails, isumasterrate and isumatrate
        ' inserts are not caught here, so they pass to the caller. Failures of the carpetno,
        ' trackbale and orderoptions2 inserts are swallowed.
        Dim result As Boolean = False
        Dim track As String()
        Dim cmdr As MySqlCommand
        Dim cmdr1 As MySqlCommand
        Dim cmdr2 As MySqlCommand
        Dim cmdr3 As MySqlCommand
        Dim cmdr4 As MySqlCommand
        Dim cmdr5 As MySqlCommand
        Dim cmdr8 As MySqlCommand
        Dim lod As String
        Dim carp As String
        Dim tbl As String
        Dim bal, initialno, bno As Integer
        Dim issueno As Integer
        Dim osm As String
        Dim track1() As String
        Dim qstr As Object
        Dim qstr1 As Object
        Dim dtr As MySqlDataReader
        Dim ewt As String
        Dim tknbl As Integer
        Dim qstr2, qstr5 As Object
        Dim cmdr6 As MySqlCommand
        Dim cmdr7, cmdr11 As MySqlCommand
        Dim qstr6 As Object
        Dim cmdr9 As MySqlCommand
        Dim cmdr10 As MySqlCommand
        Dim qstr3, qstr4 As String
        For i = 0 To List1.Items.Count - 1
            Dim qnt As Integer = 0
            ' The row's main text is the quantity being issued. It is converted implicitly to
            ' Integer outside any Try, so non-numeric text throws straight out of saveData.
            qnt = List1.Items(i).Text
            qstr = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
            cmdr = New MySqlCommand(qstr, con)
            cmdr.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
            Dim dtr2 As MySqlDataReader
            Try
                dtr2 = cmdr.ExecuteReader()
                ' Only the first matching sheetdetails row is used. If none matches, Read returns
                ' False and GetValue throws, which the Catch below reports before returning False.
                dtr2.Read()
                initialno = dtr2.GetValue(0)
                tknbl = dtr2.GetValue(4)
                ' The new issued count is the stored count plus this row's quantity. For example,
                ' isueqnty 10 and qnt 3 give 13, which the update below writes back.
                initialno = initialno + qnt
                bal = dtr2.GetString(2) + bal
                bal = initialno
                ' The reader is closed before the next command runs, because MySql.Data allows
                ' only one open reader per connection.
                dtr2.Close()

            Catch exp As Exception
                MsgBox(exp.Message, MsgBoxStyle.Critical, "Issue Carpets")
                Return False
            Finally
                If dtr2 IsNot Nothing Then dtr2.Close()
            End Try

            qstr = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
            cmdr11 = New MySqlCommand(qstr, con)
            cmdr11.Parameters.AddWithValue("@isueqnty", initialno)
            cmdr11.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr11.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
            cmdr11.ExecuteNonQuery()

            qstr = "select issueqnty from ordersheet where osno=@osno"
            cmdr8 = New MySqlCommand(qstr, con)
            cmdr8.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            dtr = cmdr8.ExecuteReader()
            Try
                dtr.Read()
                ' ordersheet keeps its own issued total per osno. A stored 40 with qnt 3 becomes
                ' 43.
                issueno = dtr.GetValue(0)
                issueno = issueno + qnt
                dtr.Close()

            Catch exp As Exception
                MsgBox(exp.Message, MsgBoxStyle.Critical, "Issue Carpets")
                Return False
            Finally
                dtr.Close()
            End Try

            qstr = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
            cmdr = New MySqlCommand(qstr, con)
            cmdr.Parameters.AddWithValue("@issueqnty", issueno)
            cmdr.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr.ExecuteNonQuery()

            ewt = List1.Items(i).SubItems(16).Text

            track = New String(2) {}
            ' The bale text "12-15" splits into track(0) "12", used as bno, and track(1) "15",
            ' used as bal. Text without a hyphen gives a one-element array, and track(1) then
            ' throws.
            track = List1.Items(i).SubItems(1).Text.Split("-")
            bno = track(0)
            bal = track(1)
            ' The values are positional, so their order must match the issueorder column order.
            ' The last two columns are always written as 0.
            qstr = "insert into issueorder values(@id, @osno, @dt, @qnt, @tknbl, @slipno, @ewt, @bno, @bal, @ddat, @item6, @item10, @typ, 0, 0)"
            cmdr1 = New MySqlCommand(qstr, con)
            cmdr1.Parameters.AddWithValue("@id", txtId.Text)
            cmdr1.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr1.Parameters.AddWithValue("@dt", dt.Text)
            cmdr1.Parameters.AddWithValue("@qnt", List1.Items(i).Text)
            ' tknbl holds the tno column read from sheetdetails, so it equals the tno value the
            ' query filtered on.
            cmdr1.Parameters.AddWithValue("@tknbl", tknbl)
            cmdr1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdr1.Parameters.AddWithValue("@ewt", ewt)
            cmdr1.Parameters.AddWithValue("@bno", CStr(bno))
            cmdr1.Parameters.AddWithValue("@bal", CStr(bal))
            cmdr1.Parameters.AddWithValue("@ddat", ddat.Text)
            cmdr1.Parameters.AddWithValue("@item6", List1.Items(i).SubItems(6).Text)
            cmdr1.Parameters.AddWithValue("@item10", List1.Items(i).SubItems(10).Text)
            cmdr1.Parameters.AddWithValue("@typ", cmbtyp.Text)
            cmdr1.ExecuteNonQuery()
            bno = bno + 1

            qstr = "insert into isudetails values(@id, @osno, @slipno, @quality, @design, @color, @tknbl, @rate, @item11)"
            cmdr2 = New MySqlCommand(qstr, con)
            cmdr2.Parameters.AddWithValue("@id", txtId.Text)
            cmdr2.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdr2.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text)
            cmdr2.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
            cmdr2.Parameters.AddWithValue("@color", List1.Items(i).SubItems(5).Text)
            cmdr2.Parameters.AddWithValue("@tknbl", CStr(tknbl))
            cmdr2.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
            cmdr2.Parameters.AddWithValue("@item11", List1.Items(i).SubItems(11).Text)
            cmdr2.ExecuteNonQuery()

            qstr5 = "insert into isumasterrate values(@id, @osno, @slipno, @rate, @item15, @item11, @quality, @design, @item6)"
            cmdr9 = New MySqlCommand(qstr5, con)
            cmdr9.Parameters.AddWithValue("@id", txtId.Text)
            cmdr9.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
            cmdr9.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdr9.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
            cmdr9.Parameters.AddWithValue("@item15", List1.Items(i).SubItems(15).Text)
            cmdr9.Parameters.AddWithValue("@item11", List1.Items(i).SubItems(11).Text)
            ' Only this table gets a trailing space appended to the quality text.
            cmdr9.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text & " ")
            cmdr9.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
            cmdr9.Parameters.AddWithValue("@item6", List1.Items(i).SubItems(6).Text)
            cmdr9.ExecuteNonQuery()

            For y As Integer = 0 To listGuchhiHidden.Items.Count - 1
                ' A hidden gucchi row belongs to this order row only when its bale text, osno,
                ' slip number and id all match. Each match adds one isumatrate row with that row's
                ' material and rate.
                If List1.Items(i).SubItems(1).Text = listGuchhiHidden.Items(y).SubItems(3).Text And List1.Items(i).SubItems(14).Text = listGuchhiHidden.Items(y).SubItems(6).Text And txtSlipNo.Text = listGuchhiHidden.Items(y).SubItems(5).Text And txtId.Text = listGuchhiHidden.Items(y).SubItems(4).Text Then
                    qstr6 = "insert into isumatrate values(@id, @osno, @slipno, @material, @rate, @item2)"
                    cmdr10 = New MySqlCommand(qstr6, con)
                    cmdr10.Parameters.AddWithValue("@id", txtId.Text)
                    cmdr10.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdr10.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmdr10.Parameters.AddWithValue("@material", listGuchhiHidden.Items(y).SubItems(0).Text)
                    cmdr10.Parameters.AddWithValue("@rate", listGuchhiHidden.Items(y).SubItems(1).Text)
                    cmdr10.Parameters.AddWithValue("@item2", listGuchhiHidden.Items(y).SubItems(2).Text)
                    cmdr10.ExecuteNonQuery()

                End If
            Next

            Dim carpet As String()
            carpet = New String(2) {}
            ' The same bale text is split again. lod takes the first part and osm the second, so
            ' "12-15" gives lod "12" and osm "15".
            carpet = List1.Items(i).SubItems(1).Text.Split("-")
            osm = carpet(1)
            lod = carpet(0)
            If CheckBox4.Checked = True Then
                ' The two inserts share one Try. If the carpetno insert fails, for example on a
                ' duplicate value, the trackbale insert is skipped and the error is silently
                ' dropped.
                Try
                    tbl = "insert into carpetno values(@carpetno)"
                    cmdr7 = New MySqlCommand(tbl, con)
                    cmdr7.Parameters.AddWithValue("@carpetno", osm)
                    cmdr7.ExecuteNonQuery()

                    qstr = "insert into trackbale values(@carpetno, @bale)"
                    cmdr = New MySqlCommand(qstr, con)
                    cmdr.Parameters.AddWithValue("@carpetno", osm)
                    cmdr.Parameters.AddWithValue("@bale", lod)
                    cmdr.ExecuteNonQuery()

                Catch exp1 As Exception

                End Try
            End If
        Next
        i = 0

        ' This runs once per save, after all rows are processed, and only while fnd is False. An
        ' orderoptions2 insert that fails is ignored.
        If fnd = False Then
            Try
                qstr = "insert into orderoptions2 values(@osno, @slipno, @weft, @warp, @pht, @sriy, @tqlt, @rem)"
                cmdr11 = New MySqlCommand(qstr, con)
                cmdr11.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmdr11.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmdr11.Parameters.AddWithValue("@weft", txtweft2.Text)
                cmdr11.Parameters.AddWithValue("@warp", txtwarp2.Text)
                cmdr11.Parameters.AddWithValue("@pht", txtpht2.Text)
                cmdr11.Parameters.AddWithValue("@sriy", txtsriy.Text)
                cmdr11.Parameters.AddWithValue("@tqlt", txttqlt.Text)
                cmdr11.Parameters.AddWithValue("@rem", txtrem.Text)
                cmdr11.ExecuteNonQuery()
            Catch exp2 As Exception

            End Try
        End If
        ' Every path that reaches here reports success. The earlier failure paths have already
        ' returned False.
        result = True
        If result = True Then
            MsgBox("Order Issued Successfully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Issued")
        End If
        Return result
    End Function
    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        ' Enter moves the cursor to the commission box.
        If e.KeyCode = Keys.Enter Then
            txtComission.Focus()
        End If
    End Sub


    Private Sub txtrate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        ' Each change to the text is copied into column 9 of every selected row of list, so
        ' several rows get the same rate at once.
        For Each index As Integer In list.SelectedIndices
            list.Items(index).SubItems(9).Text = txtrate.Text
        Next
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause. When it runs, it writes "Per Square" whatever the radio
    ''' button's Checked state is.
    ''' </summary>
    Private Sub rbPerSq_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        For Each index As Integer In list.SelectedIndices
            list.Items(index).SubItems(10).Text = "Per Square"
        Next
    End Sub

    Private Sub rbPcs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPcs.CheckedChanged
        ' CheckedChanged fires both for checking and unchecking the button. The guard lets only
        ' the checked transition write "Pieces".
        If Not rbPcs.Checked Then Return
        For Each index As Integer In list.SelectedIndices
            list.Items(index).SubItems(10).Text = "Pieces"
        Next
    End Sub

    Private Sub txtqnt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnt.KeyDown
        ' KeyDown fires before the pressed key reaches the text box, so the value used here comes
        ' from txtqnt.Text as it was before this keystroke.
        If CheckBox4.Checked = True Then
            Try

                Dim i As Integer
                Dim indxrang As Double
                Dim indexRang As ListView.SelectedIndexCollection = list.SelectedIndices
                Try
                    ' With CheckBox4 checked, the bale column gets a single number, txtLcno plus
                    ' the quantity. For example, 100 and 5 give 105.
                    indxrang = CDbl(txtLcno.Text) * 1 + CDbl(txtqnt.Text)
                Catch ex As Exception
                    ' If txtqnt is not numeric, the fallback uses txtLcno alone.
                    indxrang = CDbl(txtLcno.Text) * 1
                End Try


                ' A non-numeric txtqnt also makes this line throw. The outer Catch then skips the
                ' loop, so the fallback value above is never written.
                Dim ch1 As Integer = listFirstBale + (CDbl(txtqnt.Text) - 1)

                For Each i In indexRang
                    list.Items(i).SubItems(1).Text = indxrang
                Next
            Catch ex As Exception

            End Try
        End If


        If e.KeyCode = Keys.Enter Then
            txtissuesize.Focus()
        End If
    End Sub
    Private Sub cbShowDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbShowDetails.CheckedChanged
        ' The material list is cleared first so that either branch starts from empty.
        listMaterials.Items.Clear()
        If cbShowDetails.Checked = True Then
            ' GetUpperBound(0) is the last row of the 2-D array. The loop stops at the
            ' first material entry that is empty or Nothing.
            For i As Integer = 0 To matArr1.GetUpperBound(0)

                If (matArr1(i, 0) = "") Then
                    Exit For
                End If
                Me.listMaterials.Items.Add(matArr1(i, 0))
                ' Items(i) lines up with the row just added, because the list was cleared and rows
                ' are added in array order.
                Me.listMaterials.Items(i).SubItems.Add(matArr1(i, 1))
            Next
        ElseIf cbShowDetails.Checked = False Then
            transferMaterials(quality, design, color)
        End If
    End Sub


    Private Sub listGucchi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listGucchi.SelectedIndexChanged

        ' indexGucchi is shared with txtGucchiRate_TextChanged. With several rows selected, the
        ' last one is kept. Setting the Text raises TextChanged, which writes the same rate back
        ' to that row.
        For Each indexGucchi In listGucchi.SelectedIndices
            txtGucchiRate.Text = listGucchi.Items(indexGucchi).SubItems(1).Text
        Next
        txtGucchiRate.Focus()
    End Sub

    Private Sub txtGucchiRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGucchiRate.TextChanged
        Try
            ' The Catch ignores an indexGucchi that no longer points at a row, for example after
            ' listGucchi has been refilled.
            listGucchi.Items(indexGucchi).SubItems(1).Text = txtGucchiRate.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtGucchiRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGucchiRate.KeyPress
        ' Only letters are blocked. Digits, punctuation and control keys such as Backspace still
        ' reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub listGucchi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listGucchi.Click
        ' The sleep blocks the UI thread for 100 ms before focus moves to the rate box.
        Thread.Sleep(100)
        txtGucchiRate.Focus()
    End Sub

    Private Sub btnValidate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        ValidateGuchi()
    End Sub
    Public Function ValidateGuchi() As Boolean
        ' The three lists are cleared so that repeated validation does not pile up values from
        ' earlier runs.
        gloDesignL.Clear()
        gloQltyL.Clear()
        gloCol.Clear()
        If list.Items.Count = 0 Then
            MsgBox("Please Select Record(s) in List", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No Record Found")
            Return False
        End If
        ' Only checked rows are collected. The three lists are filled together, so the same index
        ' gives one row's quality, design and colour for distinctMaterial.
        For i = 0 To list.Items.Count - 1
            If list.Items(i).Checked = True Then
                gloQltyL.Add(list.Items(i).SubItems(3).Text)
                gloDesignL.Add(list.Items(i).SubItems(4).Text)
                gloCol.Add(list.Items(i).SubItems(5).Text)
            Else
                Continue For
            End If
        Next
        ' The function returns True even when no row is checked. In that case distinctMaterial
        ' leaves listGucchi empty.
        distinctMaterial()
        Return True
    End Function

    Public Function distinctMaterial() As Boolean
        Dim material As New List(Of String)()
        Dim distinct As New List(Of String)()
        Dim flag As Boolean = False
        ' One materialsetting query runs for each collected quality/design/colour triple. All
        ' submaterials are gathered, duplicates included.
        For i = 0 To gloDesignL.Count - 1

            Dim q As String = "select submaterial from materialsetting where quality=@quality and design=@design and color=@color"
            Dim objcmd As New MySqlCommand(q, con)
            objcmd.Parameters.AddWithValue("@quality", gloQltyL(i))
            objcmd.Parameters.AddWithValue("@design", gloDesignL(i))
            objcmd.Parameters.AddWithValue("@color", gloCol(i))
            Dim dtr As MySqlDataReader = objcmd.ExecuteReader()
            Try
                While dtr.Read
                    material.Add(dtr.GetValue(0))
                End While

                dtr.Close()
            Catch ex As Exception

            Finally
                dtr.Close()
            End Try
        Next
        ' Duplicates are removed by a linear search that keeps the first-seen order. Materials A,
        ' B, A give A, B. While distinct is still empty the inner loop does not run, and flag
        ' keeps its initial False, so the first material is added.
        For i = 0 To material.Count - 1
            For j As Integer = 0 To distinct.Count - 1
                If distinct(j) = material(i) Then
                    flag = True
                    Exit For
                Else
                    flag = False
                End If
            Next
            If flag = False Then
                distinct.Add(material(i))
            End If
        Next

        ' Every distinct material starts with a rate of "0.00" in column 1, ready for editing
        ' through txtGucchiRate.
        listGucchi.Items.Clear()
        For i = 0 To distinct.Count - 1
            listGucchi.Items.Add(distinct(i))
            listGucchi.Items(i).SubItems.Add("0.00")
        Next
    End Function

    Private Sub txtqnt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqnt.LostFocus

        ' LostFocus applies the same bale rule as KeyDown, so leaving the box updates the selected
        ' rows without pressing Enter.
        If CheckBox4.Checked = True Then
            Try

                Dim i As Integer
                Dim indxrang As Double
                Dim indexRang As ListView.SelectedIndexCollection = list.SelectedIndices
                Try
                    ' Same rule as txtqnt_KeyDown. The lost-focus path applies it without
                    ' waiting for Enter.
                    indxrang = CDbl(txtLcno.Text) * 1 + CDbl(txtqnt.Text)
                Catch ex As Exception
                    indxrang = CDbl(txtLcno.Text) * 1
                End Try


                ' A non-numeric quantity makes this throw too, and the Catch below skips the
                ' update.
                Dim ch1 As Integer = listFirstBale + (CDbl(txtqnt.Text) - 1)

                For Each i In indexRang
                    list.Items(i).SubItems(1).Text = indxrang
                Next
            Catch ex As Exception

            End Try
        Else
            Try

                Dim i As Integer
                Dim indexRang As ListView.SelectedIndexCollection = list.SelectedIndices

                ' The bale range runs from listFirstBale through the last bale for the quantity.
                ' For example, listFirstBale 12 and quantity 4 give ch1 15, so the text is
                ' "12-15". saveData later splits this text on the hyphen.
                Dim ch1 As Integer = listFirstBale + (CDbl(txtqnt.Text) - 1)

                For Each i In indexRang
                    list.Items(i).SubItems(1).Text = listFirstBale & "-" & ch1
                Next
            Catch ex As Exception

            End Try
        End If

    End Sub
End Class
