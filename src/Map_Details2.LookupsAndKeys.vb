' Moves focus between the form's entry fields on Enter, blocks letters in numeric fields, and
' fills lookup fields from MySQL. Most Enter handlers move on only when the current field has
' text. hsncod puts one code for the quality in cmbqlt2 into cmbcno, using con3, which it opens
' and closes itself. load_sz refills cmbsize through con, which it never opens, so con must
' already be open. Two buttons open modal dialogs, and the two radio buttons both call chkrdbtn.
Imports MySql.Data.MySqlClient
Partial Public Class Map_Details2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Button3 As System.Windows.Forms.Button


    ''' <summary>
    ''' When dbtnot is False the code comes from collection.collectionno; otherwise it comes from
    ''' materials.hsn, with cmbqlt2 as the key in both cases. If no row matches, cmbcno is set to an
    ''' empty string, and any error also blanks cmbcno and closes con3. The function never sets a
    ''' return value.
    ''' </summary>
    Public Function hsncod()

        Dim code As String = ""
        Try
            con3.Open()
   
            Dim qry As String
            If dbtnot = False Then
                qry = "select collectionno from collection where quality =@quality"
            Else
                qry = "select hsn from materials where material =@quality"
            End If
            Dim cmd9 As New MySqlCommand(qry, con3)
            cmd9.Parameters.AddWithValue("@quality", cmbqlt2.Text)
            Dim red9 As MySqlDataReader
            red9 = cmd9.ExecuteReader
            While (red9.Read())
                code = red9.GetString(0)

                ' Only the first matching row is kept, so duplicate matches for a quality are
                ' ignored.
                Exit While
            End While
            red9.Close()
            con3.Close()

            cmbcno.Text = code
        Catch ex As Exception
            cmbcno.Text = ""
            con3.Close()

        End Try
    End Function

    Private Sub cmbclr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then

            If cmbclr.Text <> "" Then
                txtqnty.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Letters are blocked only while RadioButton5 is checked; otherwise all characters pass.
    ''' </summary>
    Private Sub cmbclr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If RadioButton5.Checked = True Then
            If Char.IsLetter(e.KeyChar) Then

                ' Setting Handled stops the key from reaching the text. Char.IsLetter lets digits,
                ' punctuation and Backspace through.
                e.Handled = True

            End If
        End If
    End Sub

    Private Sub cmbclr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtamt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtamt.KeyDown
        If e.KeyCode = Keys.Enter Then

            If txtamt.Text <> "" Then
                Button3.Focus()

            End If
        End If
    End Sub


    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        ' Only letters are dropped, so digits, the decimal point, Backspace and other symbols can
        ' still be typed.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtamt.TextChanged

    End Sub

    Private Sub cmbgst_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgst.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsipto.Focus()

        End If
    End Sub


    Private Sub cmbgst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbgst.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbgst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgst.SelectedIndexChanged

    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        chkrdbtn()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until Contractor closes, so loadmapid runs afterwards and sees anything
    ''' that dialog changed.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim load_ven As New Contractor
        load_ven.ShowDialog()
        load_ven.Focus()
        loadmapid()
    End Sub

    Private Sub cmbcolor_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsize.Focus()
        End If
    End Sub

    Private Sub cmbcolor_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcolor.SelectedIndexChanged
        load_sz()
    End Sub

    ''' <summary>
    ''' The query is chosen in order. With an order number in cmbodno, sizes are filtered by
    ''' quality, design, color and osno, unsorted. Otherwise, with chkqltydgn checked, every size in
    ''' the siz table is listed, sorted. Otherwise the filter uses quality, design and color,
    ''' sorted. All four parameters are added whatever query is chosen. Errors are swallowed,
    ''' leaving cmbsize empty, and the return value is never set.
    ''' </summary>
    Public Function load_sz() As Boolean

        ' Clearing first means sizes for an earlier color never linger, and a failed query leaves
        ' the list empty rather than stale.
        cmbsize.Items.Clear()
        cmbsize.AutoCompleteCustomSource.Clear()
        cmbsize.Text = ""

        Try
            Dim qry1 As String

            If cmbodno.Text <> "" Then
                qry1 = "select distinct(siz) from sheetdetails where quality=@quality and  design=@design and  color=@color and osno=@osno"
            Else
                If chkqltydgn.Checked Then
                    qry1 = "select distinct(siz) from siz order by siz"
                Else
                    qry1 = "select distinct(siz) from sheetdetails where quality=@quality and  design=@design and  color=@color order by siz "
                End If
            End If
            Dim cmd1 As New MySqlCommand(qry1, con)
            cmd1.Parameters.AddWithValue("@quality", cmbqlt2.Text)
            cmd1.Parameters.AddWithValue("@design", cmbdsgn.Text)
            cmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
            cmd1.Parameters.AddWithValue("@osno", cmbodno.Text)
            Dim red As MySqlDataReader
            red = cmd1.ExecuteReader
            Try
                While red.Read()
                    cmbsize.Items.Add(red.GetString(0))
                    cmbsize.AutoCompleteCustomSource.Add(red.GetString(0))

                End While
            Finally
                ' The reader is closed even if adding an item throws, so con is not left holding
                ' an open reader that would block its next command.
                red.Close()
            End Try

        Catch ex As Exception


        End Try
    End Function

    ''' <summary>
    ''' This handler moves on to txtqnty even when cmbclr is empty, unlike cmbclr_KeyDown.
    ''' </summary>
    Private Sub cmbclr_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbclr.KeyDown
        If e.KeyCode = Keys.Enter Then

                txtqnty.Focus()

        End If
    End Sub

    Private Sub cmbclr_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbclr.KeyPress
        If Char.IsLetter(e.KeyChar) Then

            e.Handled = True

        End If
        
    End Sub

    Private Sub cmbclr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbclr.TextChanged

    End Sub

    Private Sub cmbstat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbstat.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmbstat.Text <> "" Then
                txtremrk.Focus()
            End If
        End If
    End Sub

    Private Sub cmbstat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstat.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' sale_item is set before the dialog is created, so the value is already in place while
        ' Payment_summery runs.
        sale_item = 20
        Dim ps As New Payment_summery
        ps.ShowDialog()
        ps.Focus()
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        chkrdbtn()
    End Sub

End Class
