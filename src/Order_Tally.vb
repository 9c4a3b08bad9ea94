' Lists issue-order IDs and slip numbers from the MySQL table issueorder on a Windows form, using
' the connection con. On load, ComboBox1 is filled with distinct IDs and the ListView lv with ID
' and slip pairs. load_slp refills cmbslip with the slips for whatever ID is in ComboBox1. Each
' query opens a data reader on con and closes it before returning, so the next query can use the
' same connection.
Imports MySql.Data.MySqlClient
Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbslip As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkalMtr As System.Windows.Forms.CheckBox
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox
    Friend WithEvents chkcolr As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents txtsec As System.Windows.Forms.TextBox

    Dim wp As Decimal
    ''' <summary>
    ''' Holds the number of distinct IDs found by the last CountData call.
    ''' </summary>
    Dim cnt As Integer
    Private Sub Order_Tally_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' IDs go into the combo box first, then loaddata fills the list; both run on the UI thread
        ' during Load.
        load_id()
        loaddata()
        Me.DoubleBuffered = True 'to avoid flickering
        wp = 2
    End Sub

    Function load_id()
        ComboBox1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim sql As String

        ' DISTINCT keeps each ID once, and ORDER BY lists them in ascending order.
        sql = "select distinct(id) from issueorder order by id"
        cmd = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' The reader is closed on both paths so that con is free again, since a MySQL connection
        ' allows only one open reader at a time.
        Try
            While dr.Read
                ComboBox1.Items.Add(dr.GetString(0))
                ' The same values go into the autocomplete source so that typed text can be
                ' matched against real IDs.
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Function

    Function load_slp()
        cmbslip.Items.Clear()
        ' Clearing the items and the text keeps slips from a previously chosen ID from remaining.
        cmbslip.Text = ""
        Dim cmd As MySqlCommand
        Dim sql As String

        sql = "select distinct(slipno) from issueorder  where id = @id order by slipno "
        cmd = New MySqlCommand(sql, con)
        ' The parameter takes the current combo text; an ID with no rows leaves cmbslip empty.
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            While dr.Read
                cmbslip.Items.Add(dr.GetString(0))
                cmbslip.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

    End Function
    Function CountData() As Boolean
        ' Assigning Nothing to an Integer sets it to 0, so each count starts fresh.
        cnt = Nothing

        Dim cmd As MySqlCommand
        Dim sql As String

        sql = "select distinct(ID) from issueorder"
        cmd = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader

        ' The count goes up once per row; for stored IDs 5, 5 and 9 the query returns two rows, so
        ' cnt becomes 2.
        While dr.Read
            cnt = cnt + 1
        End While

        dr.Close()
    End Function

    Function loaddata() As Boolean
        Dim i As Integer
        CountData()
        Dim cmd As New MySqlCommand
        Dim sql As String
        ' DISTINCT applies to the whole (id, slipno) pair. Rows (7,1), (7,1) and (7,2) give two
        ' list lines: 7/1 and 7/2.
        sql = "select distinct(id),slipno from issueorder order by ID,SLIPNO"
        cmd = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
        ' i starts at 0, so Items(i) is the row just added only when lv is empty before the call.
        While dr.Read
            lv.Items.Add(dr.GetString(0))
            lv.Items(i).SubItems.Add(dr.GetString(1))
            i = i + 1
        End While
        Finally
            ' Finally closes the reader even if a read or an Add throws.
            dr.Close()
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Invoke runs loaddata on the UI thread, because it updates lv; the worker waits until it
        ' finishes.
        Me.Invoke(New MethodInvoker(AddressOf loaddata))
    End Sub
    Private Sub lv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub
End Class
