Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Map_Details2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnentry As System.Windows.Forms.Button
    Friend WithEvents txtid As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtbinding As System.Windows.Forms.TextBox
    Friend WithEvents txtknoting As System.Windows.Forms.TextBox
    Friend WithEvents txtstreching As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbsipto As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents btnbil As System.Windows.Forms.Button
    Friend WithEvents cmbqlt2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbgst As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents chknochk As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbcolor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbclr As System.Windows.Forms.TextBox
    Friend WithEvents cmbstat As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkqltydgn As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Index of the next row in listview1; add_List appends subitems through Items(q), so q must
    ''' always equal listview1.Items.Count, and anything that clears or removes list rows has to
    ''' reset it.
    ''' </summary>
    Dim q As Integer

    Friend WithEvents listview1 As System.Windows.Forms.ListView
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents cmbodno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdsgn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents txtremrk As System.Windows.Forms.TextBox
    Friend WithEvents cmbratin As System.Windows.Forms.ComboBox

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub cmbqlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlty.KeyDown
        ' Enter moves input on to the design box.
        If e.KeyCode = Keys.Enter Then
            cmbdsgn.Focus()
        End If
    End Sub
    Function add_List() As Boolean
        ' In the bill modes (RadioButton5, 6, 7) the quality comes from cmbqlt2; otherwise it comes
        ' from cmbqlty.
        If Me.RadioButton5.Checked = True Or Me.RadioButton6.Checked = True Or Me.RadioButton7.Checked = True Then
            Me.listview1.Items.Add(Me.cmbqlt2.Text)
        Else
            Me.listview1.Items.Add(Me.cmbqlty.Text)
        End If
        ' Subitem order fixes the column layout: design, "-", size, quantity, order number,
        ' remarks, blank, rates, cno, colour, amount.
        Me.listview1.Items(q).SubItems.Add(Me.cmbdsgn.Text)
        Me.listview1.Items(q).SubItems.Add("-")
        Me.listview1.Items(q).SubItems.Add(Me.cmbsize.Text)
        Me.listview1.Items(q).SubItems.Add(Me.txtqnty.Text)
        Me.listview1.Items(q).SubItems.Add(Me.cmbodno.Text)
        Me.listview1.Items(q).SubItems.Add(Me.txtremrk.Text)
        Me.listview1.Items(q).SubItems.Add("")
        Me.listview1.Items(q).SubItems.Add(Me.cmbrat.Text)
        Me.listview1.Items(q).SubItems.Add(Me.cmbratin.Text)
        Me.listview1.Items(q).SubItems.Add(Me.cmbcno.Text)
        Me.listview1.Items(q).SubItems.Add(Me.cmbclr.Text)
        Me.listview1.Items(q).SubItems.Add(Me.txtamt.Text)
        ' Advance only after all subitems are written to row q.
        q = q + 1
        ' Only remarks, colour and size are cleared; quality, design, rates and order number stay,
        ' so the next line can reuse them.
        Me.txtremrk.Text = ""
        Me.cmbclr.Text = ""
        Me.cmbsize.Text = ""
        ' Quantity is cleared only for Sale Item and Finishing Bill; otherwise it carries over to
        ' the next line.
        If Me.RadioButton5.Checked = True Or Me.RadioButton6.Checked = True Then
            Me.txtqnty.Text = ""
        End If

    End Function

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click

    End Sub

    ''' <summary>
    ''' The opener's flags pick the mode (Make Bill: mkbil, Debit Note: dbtnot); checking its radio
    ''' button runs chkrdbtn.
    ''' </summary>
    Private Sub Map_Details2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mkbil Then
            RadioButton5.Checked = True
        ElseIf mkbilFin Then
            RadioButton6.Checked = True
        ElseIf dbtnot Then
            RadioButton7.Checked = True
        End If
        loadmapid()
        FillCombo(cmbodno, "select osno from ordersheet order by osno")
        FillCombo(cmbdsgn, "select design from design order by design")
        FillCombo(cmbcolor, "select color from color order by color")
    End Sub

    ''' <summary>
    ''' Sets the form to the checked mode: title, the qualities in cmbqlt2 (collection for Sale Item
    ''' and Finishing Bill, materials for Debit Note, where hsncod looks their HSN up) and an empty
    ''' list of lines.
    ''' </summary>
    Sub chkrdbtn()
        listview1.Items.Clear()
        q = 0
        RadioButton5.Visible = Not RadioButton7.Checked
        RadioButton6.Visible = Not RadioButton7.Checked
        RadioButton7.Visible = RadioButton7.Checked
        cmbqlt2.Visible = True
        cmbqlty.Visible = False
        If RadioButton7.Checked Then
            Label1.Text = "Debit Note"
            FillCombo(cmbqlt2, "select distinct(material) from materials order by material")
        Else
            Label1.Text = If(RadioButton6.Checked, "Finishing Bill", "Sale Item Bill")
            FillCombo(cmbqlt2, "select distinct(quality) from collection order by quality")
        End If
    End Sub

    ''' <summary>Reloads the Name list with the party ids, e.g. after Create ID.</summary>
    Sub loadmapid()
        FillCombo(txtid, "select distinct(cid) from contractor order by cid")
    End Sub

    ''' <summary>
    ''' The table the mode's bills are kept in, as Edit_Map_Details reads them: Sale Item finiss,
    ''' Finishing Bill finiss2, Debit Note wasrec (the kind Edit_Map_Details shows when neither
    ''' mkbil nor mkbilFin is set).
    ''' </summary>
    Function BillTable() As String
        If RadioButton5.Checked Then Return "finiss"
        If RadioButton6.Checked Then Return "finiss2"
        Return "wasrec"
    End Function

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        chkrdbtn()
    End Sub

    Private Sub cmbqlt2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbqlt2.SelectedIndexChanged
        hsncod()
    End Sub

    Private Sub cmbqlt2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlt2.KeyDown
        If e.KeyCode = Keys.Enter Then
            hsncod()
            cmbdsgn.Focus()
        End If
    End Sub

    Private Sub txtid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtid.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbstat.Focus()
        End If
    End Sub

    Private Sub txtid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtid.SelectedIndexChanged
        cmbstat.Focus()
    End Sub

    ''' <summary>
    ''' Enter works out the amount: pieces x rate, times the area of the size (in T.Area) when the
    ''' rate is per Yard, Meter or Feet.
    ''' </summary>
    Private Sub cmbsipto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsipto.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmbratin.Text <> "Kg." AndAlso calculateArea(cmbsize.Text, cmbratin.Text) Then cmbclr.Text = cAREA
            txtamt.Text = Val(txtqnty.Text) * Val(cmbrat.Text) * If(cmbratin.Text = "Kg." Or cmbclr.Text = "", 1, Val(cmbclr.Text))
            txtamt.Focus()
        End If
    End Sub

    Private Sub cmbsipto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsipto.SelectedIndexChanged
        cmbsipto_KeyDown(sender, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Saves the line in the boxes to the party's bill Inv.No and adds it to the list. Its S.No
    ''' goes in both cno and sno and its colour in both color and deldt, the columns
    ''' Edit_Map_Details matches.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If txtchallan.Text = "" Or txtid.Text = "" Then
            MsgBox("Please Enter Inv.No and Name", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Sub
        End If
        Try
            Dim sno As Integer = Cmd("select count(*) from " & BillTable() & " where gpno=@p0", New Object() {txtchallan.Text}).ExecuteScalar() + 1
            add_List()
            Dim r As ListViewItem = listview1.Items(q - 1)
            Exec("insert into " & BillTable() & " (dat,gpno,id,osno,qulty,design,color,deldt,siz,pcs,rate,remarks,gst,issqnt,unit,cno,sno,hsn) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p14,@p15)",
                 cmbdate.Text, txtchallan.Text, txtid.Text, r.SubItems(5).Text, r.Text, r.SubItems(1).Text, cmbcolor.Text, r.SubItems(3).Text,
                 r.SubItems(4).Text, r.SubItems(8).Text, r.SubItems(6).Text, cmbgst.Text, r.SubItems(12).Text, r.SubItems(9).Text, sno, r.SubItems(10).Text)
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Information, "Save")
        End Try
    End Sub

    ''' <summary>Opens the editor on the kind of bill shown.</summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        mkbil = RadioButton5.Checked : mkbilFin = RadioButton6.Checked
        Dim f As New Edit_Map_Details
        f.ShowDialog()
        f.Focus()
    End Sub

    Private Sub btnbil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbil.Click
        show_bill("gpno", txtchallan.Text)
    End Sub

    Private Sub btnentry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnentry.Click
        show_bill("id", txtid.Text)
    End Sub

    ''' <summary>
    ''' Lists the saved lines of the mode's table whose col (gpno: the bill in Inv.No; id: all the
    ''' party's entries) is value, in add_List's columns (the bill number in the Tno column).
    ''' </summary>
    Sub show_bill(ByVal col As String, ByVal value As String)
        FillView(listview1, "select qulty,design,'-',siz,pcs,osno,remarks,gpno,rate,unit,hsn,'',issqnt from " & BillTable() & " where " & col & "=@p0 order by gpno,sno+0", value)
        q = listview1.Items.Count
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        chkrdbtn()
        loadmapid()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

End Class
