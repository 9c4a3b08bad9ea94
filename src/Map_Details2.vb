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
        ' Key code 13 is Enter, which moves input on to the design box.
        If e.KeyCode = 13 Then
            cmbdsgn.Focus()
        End If
    End Sub
    Function add_List() As Boolean
        ' With RadioButton5 or RadioButton6 checked the quality comes from cmbqlt2; otherwise it
        ' comes from cmbqlty.
        If Me.RadioButton5.Checked = True Or Me.RadioButton6.Checked = True Then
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
        ' Quantity is cleared only in the cmbqlt2 modes; in the other mode it carries over to the
        ' next line.
        If Me.RadioButton5.Checked = True Or Me.RadioButton6.Checked = True Then
            Me.txtqnty.Text = ""
        End If

    End Function

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click

    End Sub

End Class
