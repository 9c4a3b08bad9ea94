' Paints a vertical gray gradient with a black outline behind the form, its status strip and
' several panels, and fills the form's lookup lists when it loads. The Load handler runs three
' loaders in turn; each reads one column over the connection con, clears and refills a pair of
' lists, and then calls SetReady. SetStatus, or the marquee set inside a loader, marks the wait,
' and SetReady restores the idle state.
Imports MySql.Data.MySqlClient
Partial Public Class frmFinishingOrder
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint, stsStrip.Paint, pnlProcess.Paint, Panel2.Paint, Panel1.Paint, pnlIssue.Paint

        ' Width and height are read late-bound from whichever control raised Paint, so the
        ' gradient fills that control from light at the top to dark at the bottom.
        Dim BackBrush As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, sender.width, sender.height), _
         Color.FromArgb(255, 197, 197, 187), Color.FromArgb(255, 97, 97, 87), _
         Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(BackBrush, New Rectangle(0, 0, sender.width, sender.height))
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(0, 0, sender.width, sender.height))
        ' The brush is created on every paint, so it is disposed here to release its GDI
        ' resources.
        BackBrush.Dispose()

    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)


    End Sub

    Private Sub frmFinishingOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A resize changes the gradient's rectangle, so the whole form is repainted rather than
        ' only the newly exposed area.
        Me.Refresh()

    End Sub

    Private Sub frmFinishingOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
        LoadFinishingProcess()
        LoadOrderSheets()
        LoadFinisher()
        ' Runs after the loaders, so Panel2 takes pnlRecieve's height as it stands at the end of
        ' Load.
        Panel2.Height = pnlRecieve.Height
    End Sub
    Sub LoadFinishingProcess()
        pgBar.Style = ProgressBarStyle.Marquee
        lblStatus.Text = "Loading finishing process. Please wait..."
        Dim sqlstr As String = "select FinishingName from FinishingType2"
        Dim cmd As New MySqlCommand(sqlstr, con)
        Dim dr As MySqlDataReader
        ' ExecuteReader needs con to be open already.
        dr = cmd.ExecuteReader()
        Me.lbFinishingProcess.Items.Clear()
        Me.lbRFinishingProcess.Items.Clear()
        While dr.Read
            Me.lbFinishingProcess.Items.Add(dr.GetValue(0))

            Me.lbRFinishingProcess.Items.Add(dr.GetValue(0))
        End While
        ' The reader must be closed before the next loader runs, because a MySqlConnection allows
        ' only one open reader at a time.
        dr.Close()


        SetReady()
    End Sub
    Sub LoadFinisher()
        pgBar.Style = ProgressBarStyle.Marquee
        lblStatus.Text = "Loading finishers. Please wait..."
        Dim sqlstr As String = "select fid from finisher"
        Dim cmd As New MySqlCommand(sqlstr, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader()
        ' Refresh runs this again: both lists are cleared, the autocomplete sources keep old IDs.
        Me.cmbFinId.Items.Clear()
        Me.cmbReceivedBy.Items.Clear()
        While dr.Read
            cmbFinId.Items.Add(dr.GetValue(0))
            Me.cmbReceivedBy.Items.Add(dr.GetValue(0))
            cmbReceivedBy.AutoCompleteCustomSource.Add(dr.GetValue(0))

            cmbFinId.AutoCompleteCustomSource.Add(dr.GetValue(0))
        End While
        dr.Close()
        SetReady()

    End Sub

    Sub SetReady()
        ' Resets the bar's value and leaves marquee mode, so the bar stops animating.
        pgBar.Value = 0
        pgBar.Style = ProgressBarStyle.Continuous
        lblStatus.Text = "Ready"

    End Sub
    Sub SetStatus(ByVal str As String)
        pgBar.Style = ProgressBarStyle.Marquee
        lblStatus.Text = str

    End Sub
    Sub LoadOrderSheets()
        SetStatus("Loading Ordersheet. Please wait...")
        Dim sqlstr As String = "select osno from ordersheet"
        Dim cmd As New MySqlCommand(sqlstr, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader()
        ' Refresh runs this again: both lists are cleared, the autocomplete sources keep old numbers.
        Me.cmbOrderSheet.Items.Clear()
        Me.cmbIPONo.Items.Clear()
        While dr.Read
            Me.cmbOrderSheet.Items.Add(dr.GetValue(0))
            Me.cmbIPONo.Items.Add(dr.GetValue(0))
            Me.cmbIPONo.AutoCompleteCustomSource.Add(dr.GetValue(0))
            Me.cmbOrderSheet.AutoCompleteCustomSource.Add(dr.GetValue(0))

        End While
        dr.Close()


        SetReady()
    End Sub


End Class
