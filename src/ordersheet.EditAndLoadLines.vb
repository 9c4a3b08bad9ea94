' Maintains the detail lines of an order sheet on this form. details() loads the sheet's
' sheetdetails rows into the list view and fills the header boxes from ordersheet. A double-click
' copies one row into the edit panel (Panel12), and btnPupdate then either writes a few fields
' back to sheetdetails for the whole sheet or rewrites the row in place or appends a row in the
' list. The shared fields ind, gloQnty and TextBox1-3 are set by list_DoubleClick and read by
' Update_List, so the double-click must come first. The size and unit controls refresh the area
' label, and txthsn fills a pick list of collection rows.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''calculate area on size change
    Private Sub txtsize_TextChanged(sender As Object, e As EventArgs) Handles txtsize.TextChanged
        ' The radio buttons are tested in a fixed order, Feet, Meter, Yard, Inch, Piece, and the
        ' first checked one picks the unit string passed with the size text.
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If
            ' If no unit is checked, calculateArea is not called and the label shows whatever
            ' cAREA already held. If calculateArea throws, the Catch skips this line, so the label
            ' keeps its old text.
            lblArea.Text = "Area : " & cAREA
        Catch ex As Exception

        End Try
    End Sub
    ''calculate area on size change
    Private Sub rdMeter_CheckedChanged(sender As Object, e As EventArgs) Handles rdMeter.CheckedChanged
        ' This is the same unit chain as the size handler. Only the Feet and Meter handlers also
        ' call mtr_fet_lodsz, and the Yard, Inch and Piece radios have no handler in this part of
        ' the form.
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If
            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txthsn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txthsn.KeyPress


    End Sub

    Private Sub txthsn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txthsn.SelectedIndexChanged
        ' The pick list offers the collection rows of the chosen HSN / collection number.
        ListView1.Items.Clear()
        ' Column order matters: quality becomes the item text and design, siz, color, shape and
        ' noofply become subitems 1 to 5, read by position below.
        Dim cmd As New MySqlCommand("select quality,design,siz,color,shape,noofply from collection where collectionno=@collectionno", con)
        cmd.Parameters.AddWithValue("@collectionno", txthsn.Text)
        ' There is no Try here and the connection is not opened first, so this relies on con
        ' already being open.
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            Dim itm As ListViewItem = ListView1.Items.Add(dr.GetString(0))
            For c As Integer = 1 To 5
                itm.SubItems.Add(dr.GetString(c))
            Next
        End While
        dr.Close()
        ' The pick list shows only when at least one collection row matched, and zero rows hide
        ' it.
        ListView1.Visible = ListView1.Items.Count > 0
    End Sub
    ''calculate area on size change
    Private Sub rdFeet_CheckedChanged(sender As Object, e As EventArgs) Handles rdFeet.CheckedChanged
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If
            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try
    End Sub
    ''check order sheet no already inserted
    Public Function Check_OSNO() As Boolean
        ' An empty sheet number does nothing. The function has no Return, so it always yields
        ' False, and callers learn the outcome only through OSNO_Bool and the cleared controls.
        If txtordersheet.Text = Nothing Then

        Else
            Dim os As String
            os = "select osno from ordersheet where osno=@osno "

            Dim cmd As New MySqlCommand(os, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            ' Closing and reopening con lets the reader start on a freshly opened connection even
            ' if it was already open.
            con.Close()
            con.Open()
            Dim dbr As MySqlDataReader = cmd.ExecuteReader

            Try
                ' For a new number Read returns False and GetString throws. The Catch swallows
                ' this, so OSNO_Bool is left unchanged and no prompt appears.
                dbr.Read()
                Dim osn As String = dbr.GetString(0)

                If txtordersheet.Text = osn Then

                    ' Answering No clears the number and the detail list and sets OSNO_Bool to
                    ' False. Answering Yes leaves both unchanged, so the existing sheet is kept
                    ' for update.
                    If MsgBox("Are you want Update this Order sheet no. '" & txtordersheet.Text & "' This is alresdy exist", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then

                        txtordersheet.Text = ""
                        list.Items.Clear()
                        OSNO_Bool = False
                    End If
                ElseIf Not txtordersheet.Text = osn Then
                    OSNO_Bool = True

                End If
                dbr.Close()

            Catch ex As Exception
            Finally
                dbr.Close()
            End Try
        End If
    End Function
    Private Sub txtordersheet_LostFocus(sender As Object, e As EventArgs)
    End Sub
    ''Double click listview detail edit data 

    Private Sub list_DoubleClick(sender As Object, e As EventArgs) Handles list.DoubleClick
        ' The delete button shown depends on whether ddt is visible. Only btnPdelete has a Click
        ' handler in this part of the form.
        If ddt.Visible = True Then
            Btnpdelt2.Visible = False
            btnPdelete.Visible = True
        Else
            Btnpdelt2.Visible = True
            btnPdelete.Visible = False
        End If
        Panel12.Visible = True
        Panel12.Enabled = True
        Dim lvi As Windows.Forms.ListView.SelectedIndexCollection = list.SelectedIndices
        Dim i As Integer
        ' ind ends up as the last selected index, and Update_List later writes the edited values
        ' back to that row.
        For Each i In lvi
            ind = i
            cmbPquality.Text = list.Items.Item(i).Text
            cmbPdesign.Text = list.Items.Item(i).SubItems(1).Text
            cmbPcolor.Text = list.Items.Item(i).SubItems(2).Text
            cmbPsize.Text = list.Items.Item(i).SubItems(3).Text
            cmbPshape.Text = list.Items.Item(i).SubItems(4).Text
            txtPqnty.Text = list.Items.Item(i).SubItems(5).Text
            ' The original quantity is kept in TextBox4 and gloQnty. Update_List subtracts gloQnty
            ' from the edited quantity when it appends an alternate-bale row.
            TextBox4.Text = list.Items.Item(i).SubItems(5).Text
            ' Cell 17 is read with no Try. Rows built by details() and by Update_List both have
            ' cells 0 to 17.
            lenth.Text = list.Items.Item(i).SubItems(17).Text
            gloQnty = list.Items.Item(i).SubItems(5).Text
            ' The header values are stored here so that Update_List can copy them into strpono,
            ' strosno and txtbuyercode after an in-place edit.
            TextBox1.Text = txtpono.Text
            TextBox2.Text = txtordersheet.Text
            TextBox3.Text = txtbuyercode.Text
            Try
                ' Each optional cell is read in its own Try, so a missing or unreadable cell
                ' blanks only its own field.
                txtPwaight.Text = list.Items.Item(i).SubItems(8).Text
            Catch ex As Exception
                txtPwaight.Text = ""
            End Try
            Try
                cmbPbale.Text = list.Items.Item(i).SubItems(7).Text
                ' strAltBale holds the bale range split on the dash, e.g. "101-150" becomes
                ' {"101","150"}.
                strAltBale = list.Items.Item(i).SubItems(7).Text.Split("-")
            Catch ex As Exception
                cmbPbale.Text = ""
            End Try
            Try
                cmbPcollection.Text = list.Items.Item(i).SubItems(9).Text
            Catch ex As Exception
                cmbPcollection.Text = ""
            End Try
            Try
                txtPrate.Text = list.Items.Item(i).SubItems(10).Text
            Catch ex As Exception
                txtPrate.Text = ""
            End Try
            Try
                txtPremarks.Text = list.Items.Item(i).SubItems(6).Text
            Catch ex As Exception
                txtPremarks.Text = ""
            End Try
        Next
    End Sub
    ''clear detail panel
    Function Clear() As Boolean
        ' The function returns the default False. It leaves lenth and TextBox1 to TextBox4
        ' untouched.
        txtPqnty.Text = ""
        cmbPquality.Text = ""
        cmbPdesign.Text = ""
        cmbPcolor.Text = ""
        cmbPcollection.Text = ""
        cmbPshape.Text = ""
        cmbPsize.Text = ""
        txtPrate.Text = ""
        txtPremarks.Text = ""
        cmbPbale.Text = ""
        txtPwaight.Text = ""
    End Function

    Private Sub btnPclose_Click(sender As Object, e As EventArgs) Handles btnPclose.Click
        Panel12.Visible = False
        ' Unchecking CheckBox5 means the next panel update goes through Update_List instead of the
        ' whole-sheet database update.
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        Clear()
    End Sub
    ''Update detail list
    Function Update_List() As Boolean
        Dim chk As Boolean = False
        Dim chkaddormin As Integer
        Dim lvi As Windows.Forms.ListView.SelectedIndexCollection = list.SelectedIndices
        Dim i As Integer
        ' The empty loop only leaves i at the last selected index, or 0 if nothing is selected.
        ' That index supplies the tno (cell 11) used in the queries below.
        For Each i In lvi
        Next
        Dim splitAlter() As String 'temp var 
        Dim altChars() As Char
        Dim addnew As Integer 'temp var  identity add 
        Dim extraqnty As Object
        ' Unless chkonlqnt is checked, any row for this sheet and tno with an issued quantity
        ' above 0 blocks the update. A non-numeric value or a query error is swallowed and the
        ' update goes on.
        If chkonlqnt.Checked = False Then
            Dim ic As Integer = 0
            Try
                Dim cmde As New MySqlCommand("select distinct(isueqnty) from sheetdetails where osno=@osno and tno=@tno", con)
                cmde.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmde.Parameters.AddWithValue("@tno", list.Items.Item(i).SubItems(11).Text)
                Dim dbr As MySqlDataReader = cmde.ExecuteReader
                Do While dbr.Read
                    ic = dbr.GetString(0)
                    Exit Do
                Loop
                dbr.Close()
                If ic > 0 Then
                    MsgBox("This Order Already Issued,You Can't Update.", MsgBoxStyle.Critical, "Not Allow to Update")
                    Exit Function
                End If
            Catch ex As Exception
            End Try
        End If
        Dim ScanDuplicate As String
        ' con1 is opened only for this existence scan and closed on both the success and the error
        ' path, so chk is True when at least one matching row exists.
        con1.Open()
        chk = False
        Try
            ScanDuplicate = "select * from sheetdetails where osno=@osno and tno=@tno"
            Dim cmdDuplicateScan As New MySqlCommand(ScanDuplicate, con1)
            cmdDuplicateScan.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdDuplicateScan.Parameters.AddWithValue("@tno", list.Items.Item(i).SubItems(11).Text)
            Dim drdr As MySqlDataReader = cmdDuplicateScan.ExecuteReader
            Do While drdr.Read
                chk = True
            Loop

            drdr.Close()
            con1.Close()

        Catch ex As Exception
            con1.Close()
        End Try
        If chk = True Then

            Dim cmddo As String
            cmddo = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"

            Dim gocmd As New MySqlCommand(cmddo, con)
            gocmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            gocmd.Parameters.AddWithValue("@tno", list.Items.Item(i).SubItems(11).Text)
            Dim gord As MySqlDataReader = gocmd.ExecuteReader
            Try
                gord.Read()
                ' A negative quantity only shows a warning and does not stop the update.
                If (txtPqnty.Text < 0) Then
                    MsgBox("You are enter less then 0 Quantity!", MsgBoxStyle.Exclamation, "Quantity not valid")

                End If
                ' The new quantity may not drop below the issued quantity, e.g. issued 5 and new 3
                ' shows the message and exits with the list untouched. If the text is not numeric,
                ' the comparison throws, the Catch swallows it and processing continues.
                If (txtPqnty.Text < gord.GetValue(0)) Then
                    MsgBox("In selected stock's '" & gord.GetValue(0) & "'carpets is already issued." & Chr(13) & "You can't change quantity less then '" & gord.GetValue(0) & "'", MsgBoxStyle.Information, "Not valid issue quantity")

                    gord.Close()
                    Exit Function
                End If


                gord.Close()
            Catch ex As Exception
            Finally
                gord.Close()
            End Try
        End If

        ' A comma anywhere in the bale text chooses between two branches: appending an alternate
        ' row or overwriting the selected row.
        altChars = cmbPbale.Text.ToCharArray
        Dim chkAlter As Boolean = False
        For altr = 0 To altChars.Length - 1
            If altChars(altr) = "," Then
                chkAlter = True
            End If
        Next
        ' Both header boxes are blanked before either branch, and only the in-place branch refills
        ' them.
        strosno.Text = ""
        strpono.Text = ""
        If chkAlter = True Then
            ' The new row goes at index Count, and its back colour alternates by index parity in
            ' the same way details() colours rows.
            addnew = list.Items.Count
            list.Items.Add(cmbPquality.Text)
            If addnew Mod 2 = 0 Then
                list.Items.Item(addnew).BackColor = Color.LightSkyBlue
            Else
                list.Items.Item(addnew).BackColor = Color.LightPink
            End If
            list.Items.Item(addnew).SubItems.Add(cmbPdesign.Text)
            list.Items.Item(addnew).SubItems.Add(cmbPcolor.Text)
            list.Items.Item(addnew).SubItems.Add(cmbPsize.Text)
            list.Items.Item(addnew).SubItems.Add(cmbPshape.Text)
            ' The appended row carries only the extra quantity, e.g. an original 20 edited to 30
            ' adds a row with 10.
            extraqnty = txtPqnty.Text - gloQnty
            list.Items.Item(addnew).SubItems.Add(extraqnty)
            list.Items.Item(addnew).SubItems.Add(txtPremarks.Text)
            splitAlter = cmbPbale.Text.Split(",")
            ' Only the text after the first comma is kept, trimmed, e.g. "101-120, 121-130" stores
            ' "121-130".
            list.Items.Item(addnew).SubItems.Add(splitAlter(1).Trim)
            list.Items.Item(addnew).SubItems.Add(txtPwaight.Text)
            list.Items.Item(addnew).SubItems.Add(cmbPcollection.Text)
            list.Items.Item(addnew).SubItems.Add(txtPrate.Text)
            ' The six empty cells (11 to 16) keep length at index 17, matching the layout
            ' details() builds. The tno cell of the new row is left empty.
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add("")
            list.Items.Item(addnew).SubItems.Add(lenth.Text)

            chkaddormin = 1

        Else
            Dim chkforOsno As Integer
            ' In-place edit: row ind, set by the double-click, receives every panel field at the
            ' same cell positions list_DoubleClick read them from.
            list.Items.Item(ind).Text = cmbPquality.Text
            list.Items.Item(ind).SubItems.Item(1).Text = cmbPdesign.Text
            list.Items.Item(ind).SubItems.Item(2).Text = cmbPcolor.Text
            list.Items.Item(ind).SubItems.Item(3).Text = cmbPsize.Text
            list.Items.Item(ind).SubItems.Item(4).Text = cmbPshape.Text
            list.Items.Item(ind).SubItems.Item(5).Text = txtPqnty.Text
            list.Items.Item(ind).SubItems.Item(8).Text = txtPwaight.Text
            list.Items.Item(ind).SubItems.Item(7).Text = cmbPbale.Text
            list.Items.Item(ind).SubItems.Item(9).Text = cmbPcollection.Text
            list.Items.Item(ind).SubItems.Item(10).Text = txtPrate.Text
            list.Items.Item(ind).SubItems.Item(6).Text = txtPremarks.Text
            list.Items.Item(ind).SubItems.Item(17).Text = lenth.Text
            chkforOsno = 1

            Dim getSheetDetail As String
            getSheetDetail = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
            Dim cmdDetail As New MySqlCommand(getSheetDetail, con)
            cmdDetail.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmdDetail.Parameters.AddWithValue("@tno", list.Items.Item(i).SubItems(11).Text)
            Dim drdr2 As MySqlDataReader = cmdDetail.ExecuteReader
            Do While drdr2.Read
            Loop

            drdr2.Close()
            ' chkforOsno was just set to 1, so this always runs in this branch and restores the
            ' header values saved by list_DoubleClick.
            If Not chkforOsno = 0 Then

                strpono.Text = TextBox1.Text

                strosno.Text = TextBox2.Text
                txtbuyercode.Text = TextBox3.Text
            End If

        End If
    End Function
    Private Sub btnPupdate_AutoSizeChanged(sender As Object, e As EventArgs) Handles btnPupdate.AutoSizeChanged

    End Sub

    Private Sub btnPupdate_Click(sender As Object, e As EventArgs) Handles btnPupdate.Click
        '############# Here the LSle and snd page Detail Panel Button Active....
        If CheckBox5.Checked = True Then

            Try
                Dim updatedtl As String
                ' With CheckBox5 checked the statement filters only by osno, so length, weight,
                ' rate and remarks are written to every detail row of the sheet. Any failure is
                ' swallowed with no message.
                updatedtl = "update sheetdetails set maxissuebale =@maxissuebale,avgwt=@avgwt, rate=@rate, remarks=@remarks where osno=@osno"
                Dim cmd As New MySqlCommand(updatedtl, con)
                cmd.Parameters.AddWithValue("@maxissuebale", lenth.Text)
                cmd.Parameters.AddWithValue("@avgwt", txtPwaight.Text)
                cmd.Parameters.AddWithValue("@rate", txtPrate.Text)
                cmd.Parameters.AddWithValue("@remarks", txtPremarks.Text)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.ExecuteNonQuery()
                MsgBox(" Lenth Unit , Lagat Weight, Rate, Remark Data Updated Successfully.", vbInformation, "Update")
                CheckBox5.Checked = False
                CheckBox6.Checked = False
            Catch ex As Exception
            End Try
        Else

            ' Otherwise only the list is changed here, and the caption of Button2 shows whether
            ' the sheet will be saved or updated.
            Update_List()
            Panel12.Visible = False
            If CheckBox1.Checked = True Then
                Button2.Text = "Update"
            Else
                Button2.Text = "Save"
            End If
        End If
    End Sub
    ''Set Valid keyboard for cmbPsize
    Private Sub cmbPsize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPsize.KeyPress
        ' Size text may contain only digits, X or x, a period and backspace, e.g. "5x8" or
        ' "2.5X3.5".
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub cmbPsize_LostFocus(sender As Object, e As EventArgs) Handles cmbPsize.LostFocus

        Try

            ' An empty size only triggers a warning, and focus still leaves the box.
            If cmbPsize.Text = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''deal alternate bath
    Function set_bale_range() As Boolean
        Try
            ' The bale range is rebuilt from its start and the quantity, e.g. "101-120" with
            ' quantity 30 becomes "101-131". Text with no dash works the same way, e.g. "101" with
            ' quantity 5 becomes "101-106".
            Dim ss(1) As String
            ss = cmbPbale.Text.Split("-")

            Dim one As Integer = ss(0)
            Dim two As Integer = ss(0)

            ' A non-numeric start or quantity throws here, the Catch swallows it, and the bale
            ' text stays as it was.
            Dim str As Integer = one + txtPqnty.Text

            cmbPbale.Text = (two) & ("-") & (str)

        Catch ex As Exception

        End Try
    End Function

    Function details() As Boolean

        ' Reload order: the list is cleared, the detail rows are read, collection names are filled
        ' in a second pass, and then the header is read.
        list.Items.Clear()
        Dim cmd As New MySqlCommand("select * from sheetdetails where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        Try
            con.Close()
            con.Open()

        Catch ex As Exception
        End Try
        ' The reader is created outside the Try, so a failed query propagates to the caller, and
        ' the Finally below is never reached.
        Dim dbray As MySqlDataReader = cmd.ExecuteReader
        Dim synDTL As MySqlDataReader = Nothing
        Try
            Dim i As Integer = 0
            Do While dbray.Read
                ' Table columns are mapped to list cells by position: 14 becomes the item text
                ' (quality), then 2, 4, 1, 3, 5 and 6 fill cells 1 to 6.
                list.Items.Add(dbray.GetString(14))
                If i Mod 2 = 0 Then
                    list.Items.Item(i).BackColor = Color.LightSkyBlue
                Else
                    list.Items.Item(i).BackColor = Color.LightPink
                End If
                list.Items.Item(i).SubItems.Add(dbray.GetString(2))
                list.Items.Item(i).SubItems.Add(dbray.GetString(4))
                list.Items.Item(i).SubItems.Add(dbray.GetString(1))
                list.Items.Item(i).SubItems.Add(dbray.GetString(3))
                list.Items.Item(i).SubItems.Add(dbray.GetString(5))
                list.Items.Item(i).SubItems.Add(dbray.GetString(6))
                ' Cell 7 joins columns 9 and 10 as "start-end", the form that set_bale_range and
                ' strAltBale split on the dash.
                list.Items.Item(i).SubItems.Add(dbray.GetString(9) & "-" & dbray.GetString(10))
                list.Items.Item(i).SubItems.Add(dbray.GetString(12))
                ' The collection cell stays empty here and is filled by the second pass below.
                list.Items.Item(i).SubItems.Add("")
                Try
                    ' Column 15 gets its own Try, so a row whose value cannot be read still loads,
                    ' with an empty rate cell.
                    list.Items.Item(i).SubItems.Add(dbray.GetString(15))
                Catch ex As Exception
                    list.Items.Item(i).SubItems.Add("")
                End Try
                ' Column 8 goes to cell 11 and is the tno that Update_List uses in its
                ' sheetdetails lookups.
                list.Items.Item(i).SubItems.Add(dbray.GetValue(8))
                list.Items.Item(i).SubItems.Add("")
                list.Items.Item(i).SubItems.Add("")
                list.Items.Item(i).SubItems.Add("")
                list.Items.Item(i).SubItems.Add("")
                list.Items.Item(i).SubItems.Add("")
                list.Items.Item(i).SubItems.Add(dbray.GetString(11))
                i = i + 1

                ' The same values are appended to the side lists on each row, and OSNO_Bool
                ' becomes True once any row is read.
                qualityvar.Add(dbray.GetString(14))
                designvar.Add(dbray.GetString(2))
                colorvar.Add(dbray.GetString(4))
                sizvar.Add(dbray.GetString(1))
                shape.Add(dbray.GetString(3))
                tnov.Add(dbray.GetString(8))
                OSNO_Bool = True

            Loop
            dbray.Close()

            Dim c1 As Integer = 0
            ' For each row, the first collection match on quality, design and colour puts its
            ' column 0 into cell 9. No match leaves the cell empty, and an error writes "-".
            For c1 = 0 To list.Items.Count - 1
                con1.Open()

                Dim cmdtwo As New MySqlCommand("select * from collection  where quality=@quality and design=@design and  color=@color", con1)
                cmdtwo.Parameters.AddWithValue("@quality", list.Items.Item(c1).SubItems(0).Text)
                cmdtwo.Parameters.AddWithValue("@design", list.Items.Item(c1).SubItems(1).Text)
                cmdtwo.Parameters.AddWithValue("@color", list.Items.Item(c1).SubItems(2).Text)
                Dim dbray2 As MySqlDataReader = cmdtwo.ExecuteReader
                Try
                    Do While dbray2.Read
                        list.Items.Item(c1).SubItems(9).Text = dbray2.GetString(0)
                        Exit Do
                    Loop
                    dbray2.Close()
                    con1.Close()


                Catch ex As Exception
                    list.Items.Item(c1).SubItems(9).Text = "-"
                    dbray2.Close()
                    con1.Close()

                End Try


            Next
            ' listRow is the last index, or -1 when empty, and count is the number of rows read.
            listRow = list.Items.Count - 1
            count = i
            ' Comparing Count with Nothing compares it with 0, so the message appears only when no
            ' rows loaded.
            If list.Items.Count = Nothing Then
                MsgBox("'" & txtordersheet.Text & "' order sheet number is not exist", vbInformation, "Not exist")
            End If
            Dim cmd2 As New MySqlCommand("select * from ordersheet where osno=@osno", con)
            cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
            synDTL = cmd2.ExecuteReader
            ' When no header row exists, Read returns False and GetValue throws. The Catch then
            ' leaves the header boxes with their previous values.
            synDTL.Read()
            ' The header boxes are filled from ordersheet columns 6, 2, 1, 9, 10 and 11 in that
            ' order.
            txtpono.Text = synDTL.GetValue(6) 'temp pono sho kare 6 no.
            txtbuyercode.Text = synDTL.GetValue(2)
            dt.Text = synDTL.GetString(1)
            ddt.Text = synDTL.GetString(9)
            ordstrtdt.Text = synDTL.GetString(10)
            odcmpdt.Text = synDTL.GetString(11)
        Catch ex As Exception

        Finally
            ' Both readers are closed whatever happened. synDTL starts as Nothing so it is closed
            ' only if the header query ran.
            dbray.Close()
            If synDTL IsNot Nothing Then synDTL.Close()

        End Try
    End Function
    Private Sub txtordersheet_KeyDown(sender As Object, e As KeyEventArgs)


    End Sub

    Private Sub btnPdelete_Click(sender As Object, e As EventArgs) Handles btnPdelete.Click
        del()
    End Sub
    ''Set Valid keyboard for textbox with enter button
    Private Sub txtPqnty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPqnty.KeyDown

        ' Pressing Enter in the quantity box recomputes the bale range from the current start.
        If e.KeyCode = Keys.Enter Then
            set_bale_range()
        End If
    End Sub

    Private Sub txtquality_KeyDown(sender As Object, e As KeyEventArgs) Handles txtquality.KeyDown
        ' Pressing Enter in the quality box moves focus on to the design box.
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

End Class
