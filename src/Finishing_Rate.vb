''' <summary>
''' Finishing rates the finishing screen looks up: a general rate per type, quality and design
''' (finishingrate), or one finisher's own rate (finisherrate) when "Finisher wise" is ticked.
''' Save adds the rate or replaces the one with the same keys. Units: M, F, Y, P.
''' </summary>
Public Class Finishing_Rate
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkfinisher As New CheckBox With {.Text = "Finisher wise"}
    ''' <summary>
    ''' The finisher box is enabled only while Finisher wise is ticked, and its text is ignored
    ''' otherwise.
    ''' </summary>
    Friend WithEvents cmbfid As New ComboBox With {.Enabled = False}
    Friend WithEvents cmbtype As New ComboBox
    Friend WithEvents cmbquality As New ComboBox
    Friend WithEvents cmbdesign As New ComboBox
    ''' <summary>
    ''' Unit starts at F, one of the four items added in New.
    ''' </summary>
    Friend WithEvents cmbunit As New ComboBox With {.Text = "F"}
    Friend WithEvents txtrate As New TextBox
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        cmbunit.Items.AddRange(New Object() {"M", "F", "Y", "P"})
        ' The first caption is empty because Fields() starts with the checkbox, which carries its
        ' own text.
        Lay(Me, "Finishing Rate", New String() {"", "Finisher Id", "Finishing Type", "Quality", "Design", "Rate In", "Rate"}, Fields(),
            New Button() {btnsave, btndelete, btnclose}, ListView1, New String() {"Finisher Id", "Finishing Type", "Quality", "Design", "Rate In", "Rate"})
    End Sub

    Function Fields() As Control()
        ' Index 0 is the checkbox, so the six ListView columns land on indexes 1 to 6, from cmbfid
        ' to txtrate.
        Return New Control() {chkfinisher, cmbfid, cmbtype, cmbquality, cmbdesign, cmbunit, txtrate}
    End Function

    Private Sub Finishing_Rate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbfid, "select fid from finisher order by fid")
        ' Adding 0 makes the text table number sort as a number, so 10 comes after 9.
        FillCombo(cmbtype, "select finishingname from finishingtype order by tablename+0")
        FillCombo(cmbquality, "select quality from quality order by quality")
        FillCombo(cmbdesign, "select design from design order by design")
        lod_data()
    End Sub

    Sub lod_data()
        ' The two tables name their columns differently (quality/qulty, unit/ratein), so each
        ' select puts them in the same display order. The general table has no finisher, so an
        ' empty first column is selected.
        If chkfinisher.Checked Then
            FillView(ListView1, "select fid,fintype,quality,design,unit,rate from finisherrate order by fid,fintype,quality,design")
        Else
            FillView(ListView1, "select '',fintype,qulty,design,ratein,rate from finishingrate order by fintype,qulty,design")
        End If
    End Sub

    Private Sub chkfinisher_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkfinisher.CheckedChanged
        ' Toggling switches both the table the list shows and the one Save and Delete write to.
        cmbfid.Enabled = chkfinisher.Checked
        lod_data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        For c As Integer = 0 To 5
            ' Column c goes to box c+1. For a general rate, the empty first column clears cmbfid.
            Fields()(c + 1).Text = ListView1.SelectedItems(0).SubItems(c).Text
        Next
    End Sub

    ''' <summary>Deletes the rate keyed by the boxes (type, quality, design, and the finisher when finisher wise).</summary>
    Sub del_rate()
        If chkfinisher.Checked Then
            Exec("delete from finisherrate where fid=@p0 and fintype=@p1 and quality=@p2 and design=@p3", cmbfid.Text, cmbtype.Text, cmbquality.Text, cmbdesign.Text)
        Else
            Exec("delete from finishingrate where fintype=@p0 and qulty=@p1 and design=@p2", cmbtype.Text, cmbquality.Text, cmbdesign.Text)
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        ' Design may be empty and is then saved as an empty key. The finisher id is required only
        ' in finisher wise mode.
        If cmbtype.Text = "" Or cmbquality.Text = "" Or txtrate.Text = "" Or (chkfinisher.Checked And cmbfid.Text = "") Then
            MsgBox("Please fill Finishing Type, Quality, Rate (and Finisher Id).", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        ' Removing the row with the same keys first makes Save a replace, so each key set keeps
        ' one rate.
        del_rate()
        If chkfinisher.Checked Then
            Exec("insert into finisherrate (fid,quality,design,rate,unit,fintype) values(@p0,@p1,@p2,@p3,@p4,@p5)", cmbfid.Text, cmbquality.Text, cmbdesign.Text, txtrate.Text, cmbunit.Text, cmbtype.Text)
        Else
            ' Here the unit goes to ratein and the rate to rate, matching the general table's
            ' column names.
            Exec("insert into finishingrate (fintype,qulty,design,ratein,rate) values(@p0,@p1,@p2,@p3,@p4)", cmbtype.Text, cmbquality.Text, cmbdesign.Text, cmbunit.Text, txtrate.Text)
        End If
        lod_data()
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If MsgBox("Are you sure to Delete this rate?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        ' Delete uses the keys now in the boxes, which the list selection fills, not the selected
        ' row itself.
        del_rate()
        lod_data()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
