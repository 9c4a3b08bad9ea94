''' <summary>
''' Return (credit) of issued material: a weaver or finisher gives back material issued against a
''' slip. Each line goes to creditmaterial (id, slipno, dat, material, submaterial, quantity, remarks =
''' shade / lot, idtype = order no, challan = slip no, as the readers filter it) and its quantity is
''' added back to the stock in materials (and to the lot in materials2 when the shade names one).
''' </summary>
Public Class DebitCreditMaterials
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbid As New ComboBox
    Friend WithEvents cmbslip As New ComboBox
    Friend WithEvents cmbordno As New ComboBox
    ''' <summary>
    ''' The custom format makes cmbdate.Text a dd/MM/yyyy string, which is the value stored in dat.
    ''' </summary>
    Friend WithEvents cmbdate As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents cmbmaterial As New ComboBox
    Friend WithEvents cmbsubmaterial As New ComboBox
    Friend WithEvents txtqnty As New TextBox
    Friend WithEvents txtremarks As New TextBox
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        Lay(Me, "Return Material", New String() {"Issued To (Id)", "Slip No", "Order No", "Date", "Material", "Sub Material", "Quantity", "Shade / Lot No"},
            New Control() {cmbid, cmbslip, cmbordno, cmbdate, cmbmaterial, cmbsubmaterial, txtqnty, txtremarks}, New Button() {btnsave, btnclose},
            ListView1, New String() {"Date", "Material", "Sub Material", "Quantity", "Shade / Lot", "Order No"})
    End Sub

    Private Sub DebitCreditMaterials_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Ids come from issuedmaterial, so only a party that has been issued material can be
        ' picked here.
        FillCombo(cmbid, "select distinct(id) from issuedmaterial order by id")
        FillCombo(cmbmaterial, "select distinct(material) from materials order by material")
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbid.SelectedIndexChanged
        ' The slip list is filtered by the chosen id, so the id must be picked first.
        FillCombo(cmbslip, "select distinct(slipno) from issuedmaterial where id=@p0 order by slipno", cmbid.Text)
    End Sub

    ''' <summary>The slip's orders and the lines already returned against it.</summary>
    Private Sub cmbslip_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbslip.SelectedIndexChanged
        FillCombo(cmbordno, "select distinct(osno) from issuedmaterial where id=@p0 and slipno=@p1", cmbid.Text, cmbslip.Text)
        ' The first order of the slip is preselected, so the order number is filled without an
        ' extra click and can still be changed when the slip has several.
        If cmbordno.Items.Count > 0 Then cmbordno.SelectedIndex = 0
        show_credit()
    End Sub

    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbmaterial.SelectedIndexChanged
        FillCombo(cmbsubmaterial, "select distinct(submaterial) from materials where material=@p0 order by submaterial", cmbmaterial.Text)
    End Sub

    Sub show_credit()
        ' The challan column holds the slip number, because the insert writes @p1 into both slipno
        ' and challan.
        FillView(ListView1, "select dat,material,submaterial,quantity,remarks,idtype from creditmaterial where id=@p0 and challan=@p1", cmbid.Text, cmbslip.Text)
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        ' Val gives 0 for a blank or non-numeric entry such as "abc", so these are refused
        ' together with zero and negative quantities.
        If cmbid.Text = "" Or cmbslip.Text = "" Or cmbmaterial.Text = "" Or cmbsubmaterial.Text = "" Or Val(txtqnty.Text) <= 0 Then
            MsgBox("Please fill Id, Slip No, Material, Sub Material and Quantity.", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        ' The three statements run one at a time, so if a later one fails, the earlier writes stay
        ' and the error message is shown.
        Try
            ' @p1 appears twice, so slipno and challan get the same slip number, and idtype (@p7)
            ' receives the order number.
            Exec("insert into creditmaterial (id,slipno,dat,material,submaterial,quantity,remarks,idtype,challan) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p1)",
                 cmbid.Text, cmbslip.Text, cmbdate.Text, cmbmaterial.Text, cmbsubmaterial.Text, Val(txtqnty.Text), txtremarks.Text, cmbordno.Text)
            ' The returned quantity goes back to stock; for example, returning 2.5 against a stock
            ' of 10 leaves 12.5.
            Exec("update materials set quantity=quantity+@p0 where material=@p1 and submaterial=@p2", Val(txtqnty.Text), cmbmaterial.Text, cmbsubmaterial.Text)
            ' Only a materials2 row whose lotno equals the Shade / Lot text is changed; when that
            ' text names no lot, no row matches and only materials is updated.
            Exec("update materials2 set quantity=quantity+@p0 where material=@p1 and submaterial=@p2 and lotno=@p3", Val(txtqnty.Text), cmbmaterial.Text, cmbsubmaterial.Text, txtremarks.Text)
            MsgBox("Record saved", MsgBoxStyle.Information, "Saved")
            ' Only the quantity is cleared, so further materials for the same slip can be entered
            ' straight away.
            txtqnty.Text = ""
            show_credit()
        Catch ex As Exception
            MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
