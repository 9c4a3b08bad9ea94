' Serves a report screen where radio buttons pick the view and combo boxes pick the item, sub-item
' and name to report on. RadioButton1 and RadioButton2 each rebuild the ListView columns and
' refill the lookup lists through the shared connection con, one reader at a time. The
' RadioButton1 view draws its lists from material tables and yarn-supplier contractors. The other
' views draw on the dyngissu or dyngissu2 tables and dyer contractors. Picking an item narrows the
' sub-item list, and Button7 clears the rows and starts the report routine for the checked view.
Imports MySql.Data.MySqlClient

Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbsubitem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbitem As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton

    Private movingback As Boolean
    ''' <summary>
    ''' Runs when RadioButton1 is checked and again when it is unchecked. Only the checked case
    ''' rebuilds the ten columns and refills cmbitem and cmbsubitem from the materials table, but
    ''' loadname at the end runs in both cases.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ListView1.Items.Clear()
            ' ListView.Clear drops the columns as well as the rows, so the Add calls below start
            ' from zero columns. Without it, each toggle would append another set of headers.
            ListView1.Clear()

            ListView1.Columns.Add("Date", 80)
            ListView1.Columns.Add("Challan No", 80)
            ListView1.Columns.Add("Name ", 150)

            ListView1.Columns.Add("Opn.Bal.", 80)
            ListView1.Columns.Add("Pur.Qnty", 80)
            ListView1.Columns.Add("Dye.Iss.", 80)
            ListView1.Columns.Add("Weav.Iss.", 80)
            ListView1.Columns.Add("Dye.Rec..", 80)
            ListView1.Columns.Add("Weav.Rec.", 80)
            ListView1.Columns.Add("Clo.Bal.", 80)

            cmbitem.Text = ""
            cmbsubitem.Text = ""
            Dim cmd As New MySqlCommand
            Dim dr As MySqlDataReader
            Try

                Dim str As String = "select distinct(material) from materials order by material"
                cmd = New MySqlCommand(str, con)
                dr = cmd.ExecuteReader
                ' The lists are cleared only after ExecuteReader succeeds, so a failed query
                ' leaves the previous entries in place.
                cmbitem.Items.Clear()
                cmbitem.AutoCompleteCustomSource.Clear()
                Do While dr.Read
                    cmbitem.Items.Add(dr.GetString(0))
                    cmbitem.AutoCompleteCustomSource.Add(dr.GetString(0))

                Loop
                dr.Close()
            Catch ex As Exception
                ' Closing the reader here keeps con usable, since a MySQL connection runs no other
                ' command while a reader on it is open. The error itself is dropped without any
                ' message.
                If dr IsNot Nothing Then dr.Close()
            End Try


            Try

                Dim str As String = "select distinct(submaterial) from materials order by submaterial"
                cmd = New MySqlCommand(str, con)
                dr = cmd.ExecuteReader
                cmbsubitem.Items.Clear()
                cmbsubitem.AutoCompleteCustomSource.Clear()

                Do While dr.Read
                    cmbsubitem.Items.Add(dr.GetString(0))
                    cmbsubitem.AutoCompleteCustomSource.Add(dr.GetString(0))
                Loop
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try

        End If
        ' This call sits outside the If, so unchecking RadioButton1 also reloads ComboBox1, and
        ' that reload uses the Dyer list.
        loadname()
    End Sub

    Private Sub cmbsubitem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsubitem.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Picking an item narrows cmbsubitem to the sub-items recorded for that item in the checked view's table.
    ''' </summary>
    Private Sub cmbitem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbitem.SelectedIndexChanged
        Dim cmd As New MySqlCommand
        cmbsubitem.Items.Clear()
        cmbsubitem.AutoCompleteCustomSource.Clear()
        Dim dr As MySqlDataReader
        Try

            ' This dyngissu query is the fallback, used when RadioButton2 is checked or when
            ' neither RadioButton1 nor RadioButton3 is.
            Dim str As String = "select distinct(color) from dyngissu where item=@item order by color"
            If RadioButton1.Checked = True Then
                str = "select distinct(submaterial) from materials where material=@item order by submaterial"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(color) from dyngissu2 where item=@item order by color"
            End If
            cmd = New MySqlCommand(str, con)
            ' The item is sent as a bound parameter, so text typed into cmbitem, even text
            ' containing an apostrophe, reaches the server as a value and not as part of the SQL.
            cmd.Parameters.AddWithValue("@item", cmbitem.Text)
            dr = cmd.ExecuteReader

            Do While dr.Read
                cmbsubitem.Items.Add(dr.GetString(0))
                cmbsubitem.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception

            If dr IsNot Nothing Then dr.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the distinct cid values of contractors of one type. That type is Yarn
    ''' Supplier when RadioButton1 is checked and Dyer otherwise, so RadioButton2 and RadioButton3
    ''' share the same list. It is called only for this effect and returns no value.
    ''' </summary>
    Function loadname()
        Dim cmd As New MySqlCommand
        ComboBox1.Items.Clear()
        ComboBox1.AutoCompleteCustomSource.Clear()
        Dim dr As MySqlDataReader

        Try
            Dim str As String
            Dim contype As String
            If RadioButton1.Checked = True Then
                contype = "Yarn Supplier"
            Else
                contype = "Dyer"
            End If
            ' contype only ever holds one of the two literals above, so no typed text reaches this
            ' query.
            str = "select distinct(cid) from contractor where type = '" & contype & "' order by cid"
            cmd = New MySqlCommand(str, con)
            dr = cmd.ExecuteReader()
            Do While dr.Read
                ComboBox1.Items.Add(dr.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()

        End Try
    End Function

    ''' <summary>
    ''' Fires on both checking and unchecking RadioButton2, so the eight-column layout and the lists
    ''' from loddataitem are also rebuilt whenever the user leaves this view.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        loddataitem()
        loadname()
    End Sub
    ''' <summary>
    ''' Lays out the eight-column view and refills cmbitem and cmbsubitem from the table of
    ''' whichever radio button is checked: dyngissu for RadioButton2, dyngissu2 for RadioButton3,
    ''' and purchasematerial for RadioButton1.
    ''' </summary>
    Function loddataitem()
        ListView1.Items.Clear()
        ListView1.Clear()
        ListView1.Columns.Add("Date", 80)
        ListView1.Columns.Add("Challan No", 80)
        ListView1.Columns.Add("Partiqularse ", 200)
        ListView1.Columns.Add("P.O.No", 80)
        ListView1.Columns.Add("Dye.Iss.", 80)
        ListView1.Columns.Add("Dye.Rec..", 80)
        ListView1.Columns.Add("Clo.Bal.", 80)
        ListView1.Columns.Add("Dr./ Cr.", 35)

        cmbitem.Text = ""
        cmbsubitem.Text = ""
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader

        Try
            Dim str As String
            If RadioButton2.Checked = True Then
                str = "select distinct(item) from dyngissu order by item"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(item) from dyngissu2 order by item"
            ElseIf RadioButton1.Checked = True Then

                str = "select distinct(material) from purchasematerial order by material"
            End If
            cmbitem.Items.Clear()
            cmbitem.AutoCompleteCustomSource.Clear()
            cmd = New MySqlCommand(str, con)
            dr = cmd.ExecuteReader
            Do While dr.Read
                cmbitem.Items.Add(dr.GetString(0))
                cmbitem.AutoCompleteCustomSource.Add(dr.GetString(0))

            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            ' Only this lookup reports a failure to the user; every other reader error in the form
            ' is closed and ignored.
            MsgBox(ex.Message)
        End Try


        Try
            Dim str As String
            If RadioButton2.Checked = True Then
                str = "select distinct(color) from dyngissu order by color"
            ElseIf RadioButton3.Checked = True Then
                str = "select distinct(color) from dyngissu2 order by color"
            ElseIf RadioButton1.Checked = True Then
                str = "select distinct(submaterial) from purchasematerial order by submaterial"
            End If
            cmd = New MySqlCommand(str, con)
            dr = cmd.ExecuteReader()
            ' As with cmbitem, the sub-item list is emptied only once the query has returned a
            ' reader.
            cmbsubitem.Items.Clear()
            cmbsubitem.AutoCompleteCustomSource.Clear()

            Do While dr.Read
                cmbsubitem.Items.Add(dr.GetString(0))
                cmbsubitem.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Clears the rows but keeps whatever columns the last radio-button change built, then runs the
    ''' routine for the checked view. If no view is checked, nothing beyond the clear happens.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ListView1.Items.Clear()
        If RadioButton1.Checked = True Then
            ' Label3 is made visible only on this path; the other two runs leave it as it was.
            Label3.Visible = True
            move_progress()
            pur_date()
        ElseIf RadioButton2.Checked = True Then
            ' movingback is reset to False before each dyeing run.
            movingback = False
            pur_date2_subitm()
        ElseIf RadioButton3.Checked = True Then
            movingback = False
            pur_date22()
        End If
    End Sub
End Class
