''' <summary>
''' Size conversion rows that the vendor issue, receiving, finishing and packing screens look up
''' by standard size (sizesetting: standard size, khap size, finishing size in feet, unit). With
''' "Size scale" ticked it keeps instead the scale the stock and purchase screens group carpet
''' sizes by (sizescale: feet size, standard metre size, yard size). Save adds a row or replaces
''' the one with the same key (standard size and unit; feet size for the scale).
''' </summary>
Public Class Sizesetting
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkscale As New CheckBox With {.Text = "Size scale (feet size to metre / yard size)"}
    Friend WithEvents txtms As New TextBox
    Friend WithEvents txtkhap As New TextBox
    Friend WithEvents txtfinishing As New TextBox
    Friend WithEvents cmblen As New ComboBox With {.Text = "Meter"}
    Friend WithEvents txtysize As New TextBox With {.Enabled = False}
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        cmblen.Items.AddRange(New Object() {"Meter", "Feet", "Yard"})
        Lay(Me, "Size Setting", New String() {"", "Standard Size (Metre)", "Khap Size", "Feet Size", "Unit", "Yard Size"}, Fields(),
            New Button() {btnsave, btndelete, btnclose}, ListView1, New String() {"Standard Size", "Khap Size", "Feet Size", "Unit", "Yard Size"})
    End Sub

    Function Fields() As Control()
        Return New Control() {chkscale, txtms, txtkhap, txtfinishing, cmblen, txtysize}
    End Function

    Private Sub Sizesetting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If chkscale.Checked Then
            FillView(ListView1, "select msize,'',fsize,'',ysize from sizescale order by fsize")
        Else
            FillView(ListView1, "select ms,khap,finishing,len,'' from sizesetting order by len,ms")
        End If
    End Sub

    Private Sub chkscale_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkscale.CheckedChanged
        txtkhap.Enabled = Not chkscale.Checked
        cmblen.Enabled = Not chkscale.Checked
        txtysize.Enabled = chkscale.Checked
        Sizesetting_Load(Nothing, Nothing)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        For c As Integer = 0 To 4
            If Fields()(c + 1).Enabled Then Fields()(c + 1).Text = ListView1.SelectedItems(0).SubItems(c).Text
        Next
    End Sub

    ''' <summary>Deletes the row keyed by the boxes.</summary>
    Sub del_size()
        If chkscale.Checked Then
            Exec("delete from sizescale where fsize=@p0", txtfinishing.Text)
        Else
            Exec("delete from sizesetting where ms=@p0 and len=@p1", txtms.Text, cmblen.Text)
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        If txtms.Text = "" Or If(chkscale.Checked, txtfinishing.Text, cmblen.Text) = "" Then
            MsgBox("Please fill Standard Size and " & If(chkscale.Checked, "Feet Size.", "Unit."), MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        del_size()
        If chkscale.Checked Then
            Exec("insert into sizescale (fsize,msize,ysize) values(@p0,@p1,@p2)", txtfinishing.Text, txtms.Text, txtysize.Text)
        Else
            Exec("insert into sizesetting (ms,khap,finishing,len) values(@p0,@p1,@p2,@p3)", txtms.Text, txtkhap.Text, txtfinishing.Text, cmblen.Text)
        End If
        Sizesetting_Load(Nothing, Nothing)
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If MsgBox("Are you sure to Delete this size?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        del_size()
        Sizesetting_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
