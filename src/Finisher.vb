''' <summary>
''' Finisher master: table finisher. Opened blank to create, or from FinisherList with
''' Finisher_update = True and Finisher_Id set to edit that finisher. Save inserts a new id or
''' updates the one shown.
''' </summary>
Public Class Finisher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The boxes hold text for every finisher column. txtfid is the key that Save, Delete and the
    ''' edit load all match on.
    ''' </summary>
    Friend WithEvents txtfid As New TextBox
    Friend WithEvents txtnam As New TextBox
    Friend WithEvents txtstreet As New TextBox
    Friend WithEvents cmbwork As New ComboBox
    Friend WithEvents txtcity As New TextBox
    Friend WithEvents txtstate As New TextBox
    Friend WithEvents txtcountry As New TextBox
    Friend WithEvents txtpin As New TextBox
    Friend WithEvents txtphone As New TextBox
    Friend WithEvents txtmobile As New TextBox
    Friend WithEvents txtemail As New TextBox
    Friend WithEvents txtgstno As New TextBox
    Friend WithEvents txtpanno As New TextBox
    Friend WithEvents txtbankname As New TextBox
    Friend WithEvents txtremarks As New TextBox
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        ' The captions are given in the same order as Fields(), so caption k labels box k.
        Lay(Me, "Finisher", New String() {"Finisher Id", "Name", "Branch / Address", "Work (Finishing Type)", "City", "State", "Country", "Pin", "Phone", "Contact / Mobile", "Email", "GST No", "PAN No", "Bank", "Remarks"},
            Fields(), New Button() {btnsave, btndelete, btnclose})
    End Sub

    ''' <summary>The boxes in finisher's column order.</summary>
    Function Fields() As Control()
        ' This order is also the @p0 to @p14 order of Save's insert and update, so inserting a box
        ' here shifts every later parameter.
        Return New Control() {txtfid, txtnam, txtstreet, cmbwork, txtcity, txtstate, txtcountry, txtpin, txtphone, txtmobile, txtemail, txtgstno, txtpanno, txtbankname, txtremarks}
    End Function

    Private Sub Finisher_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbwork, "select distinct(finishingname) from finishingtype")
        ' Finisher_update and Finisher_Id are shared with FinisherList, which sets them before it
        ' opens this form. When editing, the finisher's row is loaded into the boxes.
        If Finisher_update Then
            FillBoxes(Fields(), "select * from finisher where fid=@p0", Finisher_Id)
        End If
        ' Clearing the flag here means the next Finisher opened is blank unless the list sets it
        ' again.
        Finisher_update = False
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        ' Id and name are the only required boxes, so every other column may be saved empty.
        If txtfid.Text = "" Or txtnam.Text = "" Then
            MsgBox("Please fill Finisher Id and Name.", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        ' Each box's text becomes one value in Fields() order, so v(0) is the id bound to @p0.
        Dim v() As Object = Array.ConvertAll(Fields(), Function(c) CObj(c.Text))
        Try
            ' An existing id is treated as an edit, and answering No leaves the form open with
            ' nothing written. The update sets fid to the same @p0 it matches, so the key does not
            ' change.
            If Found("select fid from finisher where fid=@p0", txtfid.Text) Then
                If MsgBox("This Id exists. Update it?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
                Exec("update finisher set fid=@p0,nam=@p1,street=@p2,work=@p3,city=@p4,state=@p5,country=@p6,pin=@p7,phone=@p8,mobile=@p9,email=@p10,gstno=@p11,panno=@p12,bankname=@p13,remarks=@p14 where fid=@p0", v)
            Else
                Exec("insert into finisher (fid,nam,street,work,city,state,country,pin,phone,mobile,email,gstno,panno,bankname,remarks) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)", v)
            End If
            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            Me.Close()
        Catch ex As Exception
            MsgBox("Error while saving record", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        ' With no id there is nothing to match, so the click does nothing and shows no message.
        If txtfid.Text = "" Then Exit Sub
        If MsgBox("Are you sure to Delete this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        Exec("delete from finisher where fid=@p0", txtfid.Text)
        Me.Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
