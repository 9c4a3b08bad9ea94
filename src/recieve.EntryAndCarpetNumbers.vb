' Handles the entry side of a stock-receiving form: typed quantity and size are copied into the
' currently selected rows of ListView1 (column 0 for quantity, column 5 for size), and creatcno
' writes carpet-number ranges into columns 1 and 12 of those same rows. The selection handlers
' store ListView1's selected indices in the shared indexes field, and creatcno reuses whatever
' that field last held, so a quantity or size handler must run before it. seprateBale splits a
' range string back into prefix and number fields. btnRecieve_Click validates the list, contractor
' id and challan number before calling saveRecieved and reopening a fresh form.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRecievedWt As TextBox
    Friend WithEvents txtQnty As TextBox
    Friend WithEvents panelID As Panel
    Friend WithEvents listID As ListView
    Friend WithEvents txtSize As TextBox
    Friend WithEvents txtChallanNo As TextBox
    Friend WithEvents lblArea As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ListView2 As ListView
    Friend WithEvents txtOrderSheet As ComboBox
    Friend WithEvents panelOrdersheet As Panel
    Friend WithEvents listOrdersheet As ListView
    Friend WithEvents txtSlipNo As ComboBox
    Friend WithEvents txtId As ComboBox
    Friend WithEvents txtcod2 As ComboBox
    Friend WithEvents txtcno2 As TextBox

    ''' <summary>
    ''' Shared by the handlers below and by creatcno; it holds the selection captured by the most
    ''' recent handler that read ListView1.SelectedIndices.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Shared loop variable; after a For Each over indexes it keeps the last selected index, which
    ''' txtQnty_MouseClick relies on.
    ''' </summary>
    Dim i As Integer

    ''' <summary>
    ''' Filled by seprateBale: for "AB 101-AB 105" the prefix fields get "AB" and the integer fields
    ''' get 101 and 105.
    ''' </summary>
    Dim firstBal As String
    Dim secondBal As String
    Dim char_firstBal As String
    Dim int_firstBal As Integer
    Dim char_secondBal As String
    Dim int_secondBal As Integer

    Dim selectLen As String

    Private Sub listOrdersheet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            indexes = listOrdersheet.SelectedIndices
            i = 0
            For Each i In indexes
                ' With several rows selected, each pass overwrites the text, so the last selected
                ' row wins.
                txtOrderSheet.Text = listOrdersheet.Items(i).Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Also runs for btnShowId.Click, so the button and focusing the id box both bring up the id
    ''' panel and hide the order sheet panel.
    ''' </summary>
    Private Sub txtId_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.GotFocus, btnShowId.Click
        panelID.Visible = True
        panelID.Enabled = True
        panelOrdersheet.Visible = False
    End Sub

    Private Sub txtSlipNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlipNo.Enter
        loadOrdersheet()
    End Sub

    Private Sub btnShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowData.Click
        ' Close is called before the new instance opens modally, so the form is replaced by an
        ' empty one.
        Me.Close()
        Dim frm As New recieve
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub txtQnty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQnty.Click
        Button1.Enabled = True

    End Sub

    Private Sub txtQnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRecievedWt.Focus()
            Button1.Enabled = True
            indexes = ListView1.SelectedIndices

            i = 0


            For Each i In indexes
                ListView1.Items(i).Checked = True

            Next

        End If

    End Sub

    Private Sub txtQnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQnty.KeyPress
        ' Only letters are blocked; digits, punctuation and control keys still reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtQnty_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQnty.MouseClick

        Try
            indexes = ListView1.SelectedIndices
            i = 0

            For Each i In indexes
                If txtQnty.Text <> "" Then
                    ListView1.Items(i).Text = txtQnty.Text
                End If

            Next
            ' Uses the last index from the loop. With nothing selected, no row is checked.
            If indexes.Count > 0 Then
                ListView1.Items(i).Checked = True
            End If
        Catch ex As Exception
        End Try
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns an untyped value: True when ranges were written, False when a row got an empty
    ''' range.
    ''' </summary>
    Public Function creatcno()
        Dim carp As String = Trim(txtcod2.Text)
        Dim cno1 As String
        Dim lastCno As String
        Dim endcno As String
        Dim cod2 As String
        Dim slip As Object
        Try
            ' The text boxes are coerced to numbers; quantity 5 with start 101 gives 5 + 101 - 1 =
            ' 105. If the start can't be converted, the user is asked for it once and the sum is
            ' retried without a further catch.
            endcno = (txtQnty.Text * 1) + txtcno2.Text - 1
        Catch ex As Exception
            txtcno2.Text = InputBox("Please Enter Carpet No.")
            endcno = (txtQnty.Text * 1) + txtcno2.Text - 1
        End Try


        ' A prefix is joined to the number with a space ("AB 101"); with no prefix the bare number
        ' is used ("101").
        If txtcod2.Text <> "" Then
            cod2 = txtcod2.Text & " " & txtcno2.Text
            lastCno = txtcod2.Text & " " & endcno
        Else
            cod2 = txtcod2.Text & "" & txtcno2.Text
            lastCno = txtcod2.Text & "" & endcno
        End If

        cno1 = cod2 & "-" & lastCno
        Dim cno As String
        cno = cno1
        slip = True

        i = 0
        ' Uses the indexes captured by an earlier ListView1 handler, not a fresh read of the
        ' selection.
        For Each i In indexes
            If cno <> "" Then
                ListView1.Items(i).SubItems(1).Text = cno
                ListView1.Items(i).SubItems(12).Text = cno

            Else
                MsgBox("Please Enter Carpet No.")
                txtcno2.Text = ""

                slip = False
                Exit For
            End If
            txtcno2.Text = ""
            ' The box now holds this row's last number, so the next range and the final increment
            ' start from it.
            txtcno2.Text = endcno
            ' The next selected row's range follows this one: AB 101-AB 105, then AB 106-AB 110.
            endcno = endcno + (txtQnty.Text * 1)
            ' Trim drops the leading space when there is no prefix, giving "106-110" instead of "
            ' 106- 110".
            cno = Trim(txtcod2.Text & " " & (txtcno2.Text + 1)) & "-" & Trim(txtcod2.Text & " " & endcno)
        Next
        If slip = True Then
            Try
                ' Leaves the box at the next free number, 106 after a single row ending at 105.
                txtcno2.Text = txtcno2.Text + 1
            Catch ex As Exception
                txtcno2.Text = InputBox("Please Enter Carpet No.")

            End Try


        End If
        Return slip
    End Function

    Private Sub txtQnty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQnty.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0

            For Each i In indexes
                If txtQnty.Text <> "" Then
                    ListView1.Items(i).Text = txtQnty.Text
                    ListView1.Items(i).BackColor = Color.LightSkyBlue
                End If

            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Expects a "-" in bal; a half with any non-digit must be "prefix number" split by a space, so
    ''' "AB 101-AB 105" gives "AB"/101 and "AB"/105 and "101-105" gives ""/101 and ""/105. Results
    ''' go only to the shared fields; the returned Boolean is never assigned.
    ''' </summary>
    Function seprateBale(ByVal bal As String) As Boolean
        Dim astr() As String = bal.Split("-")
        firstBal = astr(0)
        secondBal = astr(1)

        Dim charFoundFirst As Boolean = False
        Dim charFoundSecond As Boolean = False
        Dim leni As Integer
        leni = firstBal.Length
        For i As Integer = 1 To leni
            ' Mid is 1-based, so the loop runs from 1 to the length.
            If Not IsNumeric(Mid(firstBal, i, 1)) Then
                charFoundFirst = True
                Exit For
            End If
        Next
        If Not charFoundFirst Then
            char_firstBal = ""
            int_firstBal = CType(firstBal, Integer)
        Else
            Dim afirst() As String = firstBal.Split(" ")
            char_firstBal = afirst(0)
            int_firstBal = CType(afirst(1), Integer)
        End If

        Dim lensecond As Integer
        lensecond = secondBal.Length
        For i As Integer = 1 To lensecond
            If Not IsNumeric(Mid(secondBal, i, 1)) Then
                charFoundSecond = True

            End If
        Next
        If Not charFoundSecond Then
            char_secondBal = ""
            int_secondBal = CType(secondBal, Integer)
        Else
            Dim asecond() As String = secondBal.Split(" ")
            char_secondBal = asecond(0)
            int_secondBal = CType(asecond(1), Integer)

        End If
    End Function

    Private Sub txtSize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub txtSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSize.KeyPress
        ' Lets through digits, "x" or "X" as the dimension separator, a decimal point and
        ' backspace; every other key is discarded.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSize.LostFocus

        ' calculateArea is expected to leave its result in cAREA, which is read right after.
        TORVAVIK.components.calculateArea(txtSize.Text, selectLen)
        lblArea.Text = "Area : " & TORVAVIK.components.cAREA
    End Sub

    Private Sub txtSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSize.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0

            For Each i In indexes
                ' Column 5 of every selected row mirrors the size box as it is typed.
                ListView1.Items(i).SubItems(5).Text = txtSize.Text
            Next


            TORVAVIK.components.calculateArea(txtSize.Text, selectLen)

            TORVAVIK.components.calculateArea(txtSize.Text, selectLen)

            lblArea.Text = "Area : " & TORVAVIK.components.cAREA

        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnRecieve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecieve.Click
        Dim count As Integer = 0
        ' This loop ends with count equal to ListView2.Items.Count, so both tests below check the
        ' same thing.
        For i = 0 To ListView2.Items.Count - 1
            count += 1
        Next
        ' Checks run in order: a non-empty list, then a contractor id, then a challan number.
        If ListView2.Items.Count = 0 Or count = 0 Then
            MsgBox("Please add record in the list.", MsgBoxStyle.Exclamation, "No Record Found")
            Exit Sub
        ElseIf txtId.Text = "" Then
            MsgBox("Please select id of the contractor.", MsgBoxStyle.Exclamation, "Select Slip No.")
            Exit Sub
        ElseIf txtChallanNo.Text = "" Then
            If MsgBox("Are you sure to receive Added stock Without Challan No?", MsgBoxStyle.YesNo, "Challan No") = MsgBoxResult.No Then
                txtChallanNo.Focus()
                Exit Sub
            Else
                If txtChallanNo.Text = "" Then
                    ' Choosing Yes to receive without a challan number fills it with the slip
                    ' number instead.
                    txtChallanNo.Text = txtSlipNo.Text
                End If
            End If
        End If

        If MsgBox("Are you sure to receive Added stock in List?", MsgBoxStyle.YesNo, "Receive Stock") = MsgBoxResult.No Then
            Exit Sub
        Else

            saveRecieved()
            ' ShowDialog blocks, so this form closes only after the new instance is closed.
            Dim frm As New recieve
            frm.ShowDialog()
            Me.Close()
            frm.Focus()
        End If

    End Sub

End Class
