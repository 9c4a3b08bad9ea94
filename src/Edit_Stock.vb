Imports MySql.Data.MySqlClient

''' <summary>
''' Edits a carpet's stock row: Find looks the carpet up in finished, raw, finishing and temporary
''' stock (first found), Update writes the boxes back to that row, Delete removes it.
''' </summary>
Public Class Edit_Stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds a carpet by its bale number across four stock tables and remembers the table that held
    ''' it in the stock field. Button1 (Find) fills the boxes from that row, and Button2 (Update)
    ''' writes every box back to it. Button3 (Delete) removes the row. Update and Delete both refuse
    ''' to run until a Find has set stock.
    ''' </summary>
    Friend WithEvents txtcarpetno As System.Windows.Forms.TextBox
    Friend WithEvents lblstock As System.Windows.Forms.Label
    Friend WithEvents txtosno, txtquality, txtdesign, txtsiz, txtcolor, txtshape, txtlen As System.Windows.Forms.TextBox
    Friend WithEvents chkinstock As System.Windows.Forms.CheckBox
    Friend WithEvents Button1, Button2, Button3, Button4 As System.Windows.Forms.Button
    ' The stock table the carpet was found in; empty until Find succeeds.
    Dim stock As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.txtcarpetno = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(100, 12), .Size = New System.Drawing.Size(150, 20)}
        Me.Button1 = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(260, 9), .Size = New System.Drawing.Size(75, 26), .Text = "&Find"}
        Me.lblstock = New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(100, 40), .Size = New System.Drawing.Size(235, 20)}
        Me.Controls.Add(New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(12, 15), .AutoSize = True, .Text = "Carpet No."})
        Me.Controls.Add(New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(12, 40), .AutoSize = True, .Text = "Stock"})
        Me.txtosno = New System.Windows.Forms.TextBox
        Me.txtquality = New System.Windows.Forms.TextBox
        Me.txtdesign = New System.Windows.Forms.TextBox
        Me.txtsiz = New System.Windows.Forms.TextBox
        Me.txtcolor = New System.Windows.Forms.TextBox
        Me.txtshape = New System.Windows.Forms.TextBox
        Me.txtlen = New System.Windows.Forms.TextBox
        Dim boxes() As System.Windows.Forms.TextBox = {txtosno, txtquality, txtdesign, txtsiz, txtcolor, txtshape, txtlen}
        Dim names() As String = {"Order No.", "Quality", "Design", "Size", "Color", "Shape", "Unit (M/F/Y)"}
        For n As Integer = 0 To boxes.Length - 1
            Me.Controls.Add(New System.Windows.Forms.Label With {.Location = New System.Drawing.Point(12, 70 + n * 28), .AutoSize = True, .Text = names(n)})
            boxes(n).Location = New System.Drawing.Point(100, 67 + n * 28)
            boxes(n).Size = New System.Drawing.Size(235, 20)
            Me.Controls.Add(boxes(n))
        Next
        Me.chkinstock = New System.Windows.Forms.CheckBox With {.Location = New System.Drawing.Point(100, 265), .AutoSize = True, .Text = "In Stock"}
        Me.Button2 = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(12, 295), .Size = New System.Drawing.Size(75, 28), .Text = "&Update"}
        Me.Button3 = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(96, 295), .Size = New System.Drawing.Size(75, 28), .Text = "&Delete"}
        Me.Button4 = New System.Windows.Forms.Button With {.Location = New System.Drawing.Point(260, 295), .Size = New System.Drawing.Size(75, 28), .Text = "&Close"}
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtcarpetno, Me.Button1, Me.lblstock, Me.chkinstock, Me.Button2, Me.Button3, Me.Button4})
        Me.ClientSize = New System.Drawing.Size(350, 335)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Edit_Stock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Stock"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cleared first so that a search finding nothing also blocks Update and Delete, even after
        ' an earlier success.
        stock = ""
        lblstock.Text = ""
        ' Tables are tried in this order, and the first with a matching bale number wins; the
        ' tables after it are not searched.
        For Each t As String In {"finishedstock", "rawstock", "finishingstock", "tempstock"}
            Dim cmd As New MySqlCommand("select * from " & t & " where baleno = @baleno", con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            If rd.Read Then
                stock = t
                lblstock.Text = t
                ' Columns are read by position: 0 order number, 2 to 6 quality through shape, 7
                ' in-stock flag, 8 unit. Column 1 is not shown.
                txtosno.Text = rd.GetString(0)
                txtquality.Text = rd.GetString(2)
                txtdesign.Text = rd.GetString(3)
                txtsiz.Text = rd.GetString(4)
                txtcolor.Text = rd.GetString(5)
                txtshape.Text = rd.GetString(6)
                ' The box is ticked only when the stored flag equals 1; any other value leaves it
                ' clear.
                chkinstock.Checked = (rd.GetValue(7) = 1)
                txtlen.Text = rd.GetString(8)
            End If
            ' The reader is closed before the next table is queried, because the connection can
            ' hold only one open reader at a time.
            rd.Close()
            If stock <> "" Then Exit Sub
        Next
        MsgBox("Carpet No. Not Found In Stock.", MsgBoxStyle.Information, "Edit Stock")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If stock = "" Then
            MsgBox("Please Find The Carpet First.", MsgBoxStyle.Information, "Edit Stock")
            Exit Sub
        End If
        ' Targets the remembered table but keys on the current text of the carpet box. Changing
        ' that box after Find therefore updates a different bale number in the same table, or
        ' nothing.
        Dim cmd As New MySqlCommand("update " & stock & " set osno = @osno, quality = @quality, design = @design, siz = @siz, color = @color, shape = @shape, len = @len, instock = @instock where baleno = @baleno", con)
        cmd.Parameters.AddWithValue("@osno", txtosno.Text)
        cmd.Parameters.AddWithValue("@quality", txtquality.Text)
        cmd.Parameters.AddWithValue("@design", txtdesign.Text)
        cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        cmd.Parameters.AddWithValue("@shape", txtshape.Text)
        cmd.Parameters.AddWithValue("@len", txtlen.Text)
        cmd.Parameters.AddWithValue("@instock", If(chkinstock.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
        cmd.ExecuteNonQuery()
        MsgBox("Stock Updated.", MsgBoxStyle.Information, "Edit Stock")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If stock = "" Then
            MsgBox("Please Find The Carpet First.", MsgBoxStyle.Information, "Edit Stock")
            Exit Sub
        End If
        If MsgBox("Delete Carpet No. " & txtcarpetno.Text & " from " & stock & "?", MsgBoxStyle.YesNo, "Edit Stock") = MsgBoxResult.Yes Then
            Dim cmd As New MySqlCommand("delete from " & stock & " where baleno = @baleno", con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            cmd.ExecuteNonQuery()
            ' Clearing stock makes Update and Delete ask for a new Find. The boxes keep the
            ' deleted row's values.
            stock = ""
            lblstock.Text = ""
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
