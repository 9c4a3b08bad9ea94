' Loads a received challan into the form. It first confirms the challan has a row in recieved,
' then reads all of its rows, looks each bale up in rawstock and adds one 20-column ListView1 row
' per bale. Two later passes fill columns 16–19: dates from recieved, and values from
' isumasterrate matched on osno, slip, id, quality and design. CheckBox6 decides which buttons are
' enabled, and chkwitout_cno decides how a bale number is matched. Every query runs on the shared
' connection con, so each reader is closed before the next command opens one, since a MySQL
' connection holds only one open reader.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnRecieve As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReject As System.Windows.Forms.Label
    Friend WithEvents txtRejectCarpet As System.Windows.Forms.TextBox
    Friend WithEvents cbReject As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    ''' <summary>
    ''' Shown in place of dtpDate once a challan is loaded, and holds column 12 of the last recieved
    ''' row read.
    ''' </summary>
    Friend WithEvents dtrtn As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When unchecked, the bale number is cut at its first "-" before the rawstock lookup; when
    ''' checked, the whole stored number is used.
    ''' </summary>
    Friend WithEvents chkwitout_cno As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Set on every row read for the challan, so it holds the loaded challan number only when at
    ''' least one row was found.
    ''' </summary>
    Friend WithEvents txtchng As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Fills ListView1 in a fixed column order that the later loops and txtRejectCarpet_TextChanged
    ''' address by index: 2 quality, 3 design, 14 rejected, 15 osno, 16 recdate, 17 ddat, 18 and 19
    ''' rate values.
    ''' </summary>
    Function show_chnodata()
        Dim st As String
        Dim cmd4, cmdo As MySqlCommand
        Dim sd As MySqlDataReader
        Dim sql As Object
        Dim reader As MySqlDataReader
        Dim ba As String
        Dim bb As String, startb As Integer

        ' With CheckBox6 checked, quantities stay editable and Button4 replaces Button3 and
        ' btnUpdate; otherwise the bale and quantity boxes are locked.
        If CheckBox6.Checked = True Then
            Button4.Visible = True
            Button3.Enabled = False
            btnUpdate.Enabled = False
            txtQnty.Enabled = True
        Else
            txtBaleNo.Enabled = False
            txtQnty.Enabled = False
            Button3.Enabled = True
            btnUpdate.Enabled = True
            Button3.Visible = True
        End If
        CheckBox3.Checked = True
        Button1.Visible = False
        dtrtn.Visible = True
        dtpDate.Visible = False
        sql = "select slipno from recieved where challan=@challan"
        cmdo = New MySqlCommand(sql, con)
        cmdo.Parameters.AddWithValue("@challan", txtChallanNo.Text)
        sd = cmdo.ExecuteReader
        ' If the challan has no row, Read returns False and GetValue throws, so the Catch reports
        ' "not found", clears the header fields and leaves before anything else changes.
        Try
            sd.Read()
            Dim firstSlip As Object = sd.GetValue(0)
            sd.Close()
        Catch ex As Exception
            MsgBox("Challan No. " & txtChallanNo.Text & " does not exist!", MsgBoxStyle.Exclamation, "Not Found")
            txtId.Text = ""
            txtOrderSheet.Text = ""
            txtSlipNo.Text = ""
            txtChallanNo.Focus()
            ListView1.Items.Clear()
            Exit Function
        Finally
            sd.Close()
        End Try

        ' Reached only when the challan exists; receiving is turned off because the rows are being
        ' shown from stored data.
        btnRecieve.Enabled = False
        Dim lt As New List(Of String)
        Dim lq As New List(Of String)
        Dim lr, lu, lbd, ls As New List(Of String)
        Dim ln As New List(Of String)
        Dim ly As New List(Of Integer)
        ls.Clear()
        Label11.Visible = False
        Label3.Visible = False
        Label16.Visible = True
        ListView1.Items.Clear()
        listBaleNo.Clear()
        listQnty.Clear()
        sql = "select * from recieved where challan=@challan"
        cmdo = New MySqlCommand(sql, con)
        cmdo.Parameters.AddWithValue("@challan", txtChallanNo.Text)
        reader = cmdo.ExecuteReader
        Try
            ' Header text boxes are overwritten on each row, so they end up with the values of the
            ' last row returned.
            While reader.Read
                txtchng.Text = txtChallanNo.Text
                txtId.Text = reader.GetValue(0)
                txtSlipNo.Text = reader.GetValue(2)
                txtOrderSheet.Text = reader.GetValue(1)
                dtrtn.Text = reader.GetValue(12)
                Label16.Text = "Recieved Date : " & reader.GetValue(12)
                ' ly holds integers, so column 4 must convert from its string form; a non-numeric
                ' value throws and the Catch below ends loading at that row.
                ly.Add(reader.GetString(4))
                ln.Add(reader.GetString(13))
                ' Both values are reset so that startb is taken from this row's seprateBale call
                ' and not carried over from an earlier row.
                int_firstBal = Nothing
                char_firstBal = ""
                seprateBale(reader.GetString(3))
                startb = int_firstBal
                listBaleNo.Add(reader.GetValue(3))
                lt.Add(startb)
                listQnty.Add(reader.GetValue(7))
                lq.Add(reader.GetValue(8))
                lr.Add(reader.GetValue(9))
                lu.Add(reader.GetValue(10))
                ls.Add(reader.GetString(11))
            End While
            reader.Close()

        Catch ex As Exception
            reader.Close()
        End Try


        ' One pass per loaded row, so j is both the index into the row lists and the index of the
        ' ListView item added in that pass.
        For j = 0 To lt.Count - 1
            ba = ""
            int_firstBal = Nothing
            char_firstBal = " "
            Dim ss() As String = Split(listBaleNo(j), "-")
            ' For example, "A12-3" gives bb = "A12" when chkwitout_cno is unchecked, and stays
            ' "A12-3" when it is checked.
            If Not chkwitout_cno.Checked Then bb = Trim(ss(0)) Else bb = listBaleNo(j)
            Dim dta As Boolean = False

            sql = "select quality, design, color, siz, shape,osno,recdat,rejected from rawstock where baleno=@baleno"
            cmdo = New MySqlCommand(sql, con)
            cmdo.Parameters.AddWithValue("@baleno", bb)
            sd = cmdo.ExecuteReader
            ListView1.CheckBoxes = True
            ' The loop only records whether any rawstock row matched; the cells below then read
            ' columns through sd.
            While sd.Read
                dta = True
            End While
            ' On no match the lookup is repeated with a leading space on the bale number, to match
            ' rows stored with that prefix.
            If dta = False Then
                sd.Close()
                sql = "select quality, design, color, siz, shape,osno,recdat,rejected from rawstock where baleno=@baleno"
                cmdo = New MySqlCommand(sql, con)
                cmdo.Parameters.AddWithValue("@baleno", " " & bb)
                sd = cmdo.ExecuteReader
                ListView1.CheckBoxes = True
                While sd.Read
                    dta = True
                End While
            End If

            ' Both branches add exactly one item plus 19 subitems, so every row has columns 0–19
            ' and the later loops can index 16–19 without range errors.
            If dta = True Then
                ' The item text is the quantity; subitem 1 is the full stored bale number, not the
                ' cut-down bb.
                ListView1.Items.Add(listQnty(j))
                Try
                    ListView1.Items(j).SubItems.Add(listBaleNo(j))
                Catch ex As Exception
                    Try
                        ListView1.Items(j).SubItems.Add("0")
                    Catch ex1 As Exception

                    End Try
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(sd.GetValue(0))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(sd.GetValue(1))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(sd.GetValue(2))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Column 5 comes from recieved column 11, not from rawstock.
                    ListView1.Items(j).SubItems.Add(ls(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(sd.GetValue(4))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Column 7 is left blank here; the reader's column 3 (siz) is not placed in
                    ' the list.
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Columns 8–11 come from recieved columns 10, 8, 9 and 13, and column 13 from
                    ' column 4.
                    ListView1.Items(j).SubItems.Add(lu(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(lq(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(lr(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(ln(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add(ly(j))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Column 14 is the rejected value, which txtRejectCarpet_TextChanged later
                    ' overwrites for selected rows.
                    ListView1.Items(j).SubItems.Add(sd.GetValue(7))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Column 15 holds osno, the key the rate lookup below uses for this row.
                    ListView1.Items(j).SubItems.Add(sd.GetValue(5))
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ' Columns 16–19 are placeholders for the date and rate passes that follow this
                    ' loop.
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                ' st is overwritten on every pass. After the loop it holds only the last bale's
                ' osno, or "No Data". The rate lookup below takes each row's osno from column 15.
                Try
                    st = sd.GetValue(5)
                Catch ex As Exception
                    st = "No Data"
                End Try
            Else
                ' A bale with no rawstock row still gets a full-width row of "-" and blanks, so
                ' its column 15 is "-" when the rate lookup runs.
                ListView1.Items.Add(listQnty(j))
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    Try
                        ListView1.Items(j).SubItems.Add("-")
                    Catch ex1 As Exception

                    End Try
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("-")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    ListView1.Items(j).SubItems.Add("")
                Catch ex As Exception
                    ListView1.Items(j).SubItems.Add("-")
                End Try
                Try
                    st = "No Data"
                Catch ex As Exception
                    st = "No Data"
                End Try
            End If
            ' Closed on each pass so the next bale's command can open a reader on con.
            sd.Close()
        Next
        ' The query uses txtId and txtSlipNo from the last loaded row, so every item gets the same
        ' recdate and ddat; a null value makes GetString throw, leaving that item's columns 16–17
        ' blank.
        For i = 0 To ListView1.Items.Count - 1
            sql = "select recdate,ddat from recieved where id=@id and slipno=@slipno"
            cmdo = New MySqlCommand(sql, con)
            cmdo.Parameters.AddWithValue("@id", txtId.Text)
            cmdo.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            sd = cmdo.ExecuteReader
            Try
                While sd.Read
                    ListView1.Items(i).SubItems(16).Text = sd.GetString(0)
                    ListView1.Items(i).SubItems(17).Text = sd.GetString(1)
                End While
                sd.Close()
            Catch ex As Exception
                sd.Close()
            End Try
        Next
        ' If no rate row matches, columns 18–19 stay blank; they are set to "0" only when reading
        ' the matched row throws.
        For i = 0 To ListView1.Items.Count - 1
            Try
                sql = "select * from isumasterrate where osno=@osno and slipno=@slipno" & _
                " and id=@id and qlty=@qlty and design=@design"
                cmdo = New MySqlCommand(sql, con)
                ' Quality and design come from columns 2 and 3, so a bale shown with "-" is looked
                ' up with "-" for all three keys.
                cmdo.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                cmdo.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmdo.Parameters.AddWithValue("@id", txtId.Text)
                cmdo.Parameters.AddWithValue("@qlty", ListView1.Items(i).SubItems(2).Text)
                cmdo.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
                reader = cmdo.ExecuteReader
                Try
                    While reader.Read
                        ListView1.Items(i).SubItems(18).Text = reader.GetValue(3)
                        ListView1.Items(i).SubItems(19).Text = reader.GetValue(5)
                    End While
                    reader.Close()
                Catch ex As Exception
                    reader.Close()
                    ListView1.Items(i).SubItems(18).Text = "0"
                    ListView1.Items(i).SubItems(19).Text = "0"
                End Try
            Catch ex As Exception

            End Try
        Next

    End Function


    ''' <summary>
    ''' The reject box and its label are shown only while cbReject is checked.
    ''' </summary>
    Private Sub cbReject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReject.CheckedChanged
        If cbReject.Checked = True Then
            lblReject.Visible = True
            txtRejectCarpet.Visible = True
        Else
            lblReject.Visible = False
            txtRejectCarpet.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Turns on the tooltip for the reject box while the pointer rests on it, even if the form is
    ''' not active.
    ''' </summary>
    Private Sub txtRejectCarpet_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRejectCarpet.MouseHover
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True
    End Sub

    ''' <summary>
    ''' Each edit copies the whole box text into column 14 of every selected row, so changing the
    ''' selection and typing again updates only the newly selected rows.
    ''' </summary>
    Private Sub txtRejectCarpet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRejectCarpet.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            ' indexes and i are form-level fields; any error, such as a row with fewer than 15
            ' columns, is ignored and later rows are left unchanged.
            For Each i In indexes
                ListView1.Items(i).SubItems(14).Text = txtRejectCarpet.Text
            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
