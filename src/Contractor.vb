''' <summary>
''' Party master (weaver = Job Worker, Yarn Supplier, Dyer, ...): table contractor. Picking an
''' existing id loads it; Save inserts a new id or updates the one shown.
''' </summary>
Public Class Contractor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The id is a ComboBox, so an existing id can be picked from the list or a new one can be
    ''' typed.
    ''' </summary>
    Friend WithEvents txtcid As New ComboBox
    Friend WithEvents txtnam As New TextBox
    Friend WithEvents cmbtype As New ComboBox
    Friend WithEvents txtstreet As New TextBox
    Friend WithEvents txtcity As New TextBox
    Friend WithEvents txtstate As New TextBox
    Friend WithEvents txtpin As New TextBox
    Friend WithEvents txtcountry As New TextBox
    Friend WithEvents txtmobile As New TextBox
    Friend WithEvents txtofficeph As New TextBox
    Friend WithEvents txtemail As New TextBox
    Friend WithEvents txtaliasname As New TextBox
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        cmbtype.Items.AddRange(New Object() {"Job Worker", "Yarn Supplier", "Dyer", "Other"})
        ' There are twelve labels and twelve boxes from Fields(), paired by position, so a new
        ' field needs an entry in both lists.
        Lay(Me, "Contractor", New String() {"Id", "Name", "Type", "Address", "City", "State", "Pin", "Country", "Mobile", "Office Ph.", "Email", "GST / PAN No"},
            Fields(), New Button() {btnsave, btndelete, btnclose})
    End Sub

    ''' <summary>The boxes in contractor's column order from cid to aliasname.</summary>
    Function Fields() As Control()
        ' This order drives three things: position i becomes @pi in the save at 319, and it also
        ' matches the column order of the select at 311. For example, txtstreet at index 3 becomes
        ' @p3, which is street. A new box must go in the same place in all of these.
        Return New Control() {txtcid, txtnam, cmbtype, txtstreet, txtcity, txtstate, txtpin, txtcountry, txtmobile, txtofficeph, txtemail, txtaliasname}
    End Function

    Private Sub Contractor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(txtcid, "select distinct(cid) from contractor order by cid")
    End Sub

    Private Sub txtcid_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtcid.SelectedIndexChanged
        ' Picking an id from the list fills all twelve boxes from that contractor's row.
        FillBoxes(Fields(), "select cid,nam,type,street,city,state,pin,country,mobile,officeph,email,aliasname from contractor where cid=@p0", txtcid.Text)
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        If txtcid.Text = "" Or txtnam.Text = "" Then
            MsgBox("Please fill Id and Name.", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        ' Each value is the control's shown Text, so the type is saved as the wording picked in
        ' cmbtype.
        Dim v() As Object = Array.ConvertAll(Fields(), Function(c) CObj(c.Text))
        Try
            ' Whether the id already exists decides between update and insert. The update sets
            ' cid=@p0 where cid=@p0, so it can never change an id.
            If Found("select cid from contractor where cid=@p0", txtcid.Text) Then
                If MsgBox("This Id exists. Update it?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
                Exec("update contractor set cid=@p0,nam=@p1,type=@p2,street=@p3,city=@p4,state=@p5,pin=@p6,country=@p7,mobile=@p8,officeph=@p9,email=@p10,aliasname=@p11 where cid=@p0", v)
            Else
                Exec("insert into contractor (cid,nam,type,street,city,state,pin,country,mobile,officeph,email,aliasname) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11)", v)
            End If
            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            For Each c As Control In Fields()
                c.Text = ""
            Next
            ' Reloading the id list makes a newly inserted id appear there.
            Contractor_Load(Nothing, Nothing)
        Catch ex As Exception
            ' Any failure, including one in the existence check, shows this single message, and
            ' the boxes are not cleared, so the entry can be retried.
            MsgBox("Error while saving record", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If txtcid.Text = "" Then Exit Sub
        If MsgBox("Are you sure to Delete this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        ' The row is deleted by id alone; the boxes are cleared and the id list is reloaded
        ' afterwards.
        Exec("delete from contractor where cid=@p0", txtcid.Text)
        For Each c As Control In Fields()
            c.Text = ""
        Next
        Contractor_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
