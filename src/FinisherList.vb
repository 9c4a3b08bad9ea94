''' <summary>
''' Finisher list: New opens a blank Finisher; Edit (or a double-click) opens the picked one
''' through Finisher_Id / Finisher_update.
''' </summary>
Public Class FinisherList
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnnew As New Button With {.Text = "&New"}
    Friend WithEvents btnedit As New Button With {.Text = "&Edit"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        ' No entry boxes are passed, and the six column captions follow the order of the select in
        ' FinisherList_Load.
        Lay(Me, "Finisher List", New String() {}, New Control() {}, New Button() {btnnew, btnedit, btnclose}, ListView1,
            New String() {"Finisher Id", "Name", "Branch / Address", "Work", "City", "Mobile"})
    End Sub

    Private Sub FinisherList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillView(ListView1, "select fid,nam,street,work,city,mobile from finisher order by fid")
    End Sub

    Private Sub btnnew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnnew.Click
        ' Clearing the shared flag makes Finisher open blank for a new record.
        Finisher_update = False
        Dim f As New Finisher
        f.ShowDialog()
        ' ShowDialog returns only when the Finisher form closes, so reloading here shows what it
        ' saved or deleted.
        FinisherList_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' A double-click on a row takes the same path as Edit.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnedit.Click, ListView1.DoubleClick
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Please select a finisher.", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ' The row's first column is fid, so its text is the id Finisher loads.
        Finisher_Id = ListView1.SelectedItems(0).Text
        Finisher_update = True
        Dim f As New Finisher
        f.ShowDialog()
        FinisherList_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
