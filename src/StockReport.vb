' A stock report form where buttons switch which option panel is visible, and each panel's date
' inputs toggle between a single cutoff date and a two-date range. The panel buttons all write the
' same set of Visible properties, so at most one panel shows after any of them runs. The date
' toggles only change label text and show or hide the second picker and its label. finshing reads
' finishing names over the shared MySQL connection con and appends them to CheckedListBox1.
Imports MySql.Data.MySqlClient
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Controls backing the option panels; the date pickers, labels and check or radio buttons are
    ''' paired by handlers further down, not by their numbering.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' One of the report option panels whose visibility the Button3 to Button9 handlers set.
    ''' </summary>
    Friend WithEvents pnlprintstockbydate As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlprintbyquality As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlprintstockbydesign As System.Windows.Forms.Panel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pnlprintstockbycolor As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form itself is passed so FadeClose can close it.
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Each panel button sets all six panel flags rather than only the one to show, so whichever
    ''' panel was open before is hidden.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pnlprintallstocks.Visible = True
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Sets every panel hidden, leaving no option panel on screen.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = True
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = True
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = True
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = True
    End Sub

    ''' <summary>
    ''' Like Button4, this hides all six panels and shows none.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged

    End Sub

    ''' <summary>
    ''' Runs on Click rather than CheckedChanged, so only a user click toggles the layout; setting
    ''' CheckBox7.Checked from code leaves the labels and picker as they were.
    ''' </summary>
    Private Sub CheckBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.Click
        ' Checked means a single cutoff date, so the label reads "Upto" and the second picker with
        ' its label is hidden; unchecked restores the "From" range with both dates.
        If CheckBox7.Checked = True Then
            Label23.Text = "Upto"
            Label22.Visible = False
            DateTimePicker9.Visible = False
        Else
            Label23.Text = "From"
            Label22.Visible = True
            DateTimePicker9.Visible = True
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' Same cutoff-or-range toggle as CheckBox7, but on CheckedChanged, so it also reacts when
        ' Checked is set from code.
        If CheckBox5.Checked = True Then
            Label18.Text = "Upto"
            Label17.Visible = False
            DateTimePicker7.Visible = False
        Else
            Label18.Text = "From"
            Label17.Visible = True
            DateTimePicker7.Visible = True
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label13.Text = "Upto"
            Label12.Visible = False
            DateTimePicker5.Visible = False
        Else
            Label13.Text = "From"
            Label12.Visible = True
            DateTimePicker5.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' CheckBox2 pairs with Label5, Label6 and DateTimePicker3 on the same cutoff-or-range pattern.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Text = "Upto"
            Label5.Visible = False
            DateTimePicker3.Visible = False
        Else
            Label6.Text = "From"
            Label5.Visible = True
            DateTimePicker3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' RadioButton1 checked selects the single "Upto" date; when it becomes unchecked the else
    ''' branch restores the "From" range.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Label3.Text = "Upto"
            Label4.Visible = False
            DateTimePicker2.Visible = False
        Else
            Label3.Text = "From"
            Label4.Visible = True
            DateTimePicker2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A second handler on the same RadioButton1.CheckedChanged event, so both this and
    ''' RadioButton1_CheckedChanged run on each change. It only acts when RadioButton2 is checked,
    ''' and its result matches the else branch of the first handler.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton2.Checked = True Then
            Label3.Text = "From"
            Label4.Visible = True
            DateTimePicker2.Visible = True
        ElseIf RadioButton2.Checked = False Then
        End If
    End Sub
    ''' <summary>
    ''' Any change, checking or unchecking, leaves CheckedListBox1 enabled; nothing here disables it
    ''' again.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        CheckedListBox1.Enabled = True

    End Sub
    ''' <summary>
    ''' Returns True once every row has been added, and False if any exception occurs, including a
    ''' closed connection or a failed query.
    ''' </summary>
    Public Function finshing() As Boolean
        ' Declared outside the Try so Finally can still close the reader when ExecuteReader or
        ' Read throws.
        Dim rdr As MySqlDataReader = Nothing
        Try
            ' Distinct keeps repeated names in finishingtype from appearing more than once per
            ' call.
            Dim str1 As String = "select distinct finishingname from finishingtype"
            ' con must already be open, since ExecuteReader needs an open connection and this
            ' method never opens one.
            Dim cmd As New MySqlCommand(str1, con)
            rdr = cmd.ExecuteReader

            Do While rdr.Read()
                ' Items are appended without clearing the list first, so calling finshing twice
                ' lists each name twice. If an error occurs partway through, the names added
                ' before it stay in the list even though False is returned.
                CheckedListBox1.Items.Add(rdr.GetString(0))
            Loop
            ' Closes the reader before returning so con can run another command; Finally closes it
            ' again on every path.
            rdr.Close()
            Return True

        Catch ex As Exception
            ' The exception is swallowed, so the caller sees only False and gets no message about
            ' the cause.
            Return False
        Finally
            If rdr IsNot Nothing Then rdr.Close()

        End Try

    End Function
End Class
