' Fills the purchase form's combo boxes and autocomplete lists from lookup tables over the shared
' connection con, proposes the next challan number, and turns the entered fields into list rows.
' On load, the challan is set first, then lodosno, aoto_nam, loadCollection, loadSape and
' loadOthers run in that order before the standard sizes are read. Each loader closes its reader
' before the next query starts, because a MySQL connection allows only one open reader at a time.
' adddata_list checks the required fields and appends one ListView row whose subitems follow a
' fixed column order, and clear_add resets part of the entry fields.
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function loadAll() As Boolean
        ' Fills the four combos' Items only, not their autocomplete sources, and appends without
        ' clearing, so every call adds the values again.
        Dim qr As String = "select distinct(quality) from quality order by quality "
        Dim cmd As New MySqlCommand(qr, con)
        Dim dtr As MySqlDataReader = cmd.ExecuteReader
        Try
            While (dtr.Read)

                cmbquality.Items.Add(dtr.GetString(0))
            End While
        Finally
            ' Finally frees con for the next query even when reading fails, while the exception
            ' still reaches the caller.
            dtr.Close()
        End Try
        '--------------------------------------------------------------------------
        Dim qr2 As String = "select distinct(design) from design order by design "
        Dim cmd2 As New MySqlCommand(qr2, con)
        Dim dtr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            While (dtr2.Read)
                cmbdesign.Items.Add(dtr2.GetString(0))
            End While
        Finally
            dtr2.Close()
        End Try
        '-----------------------------------------------------------------------------
        Dim qr3 As String = "select distinct(siz) from siz order by siz "
        Dim cmd3 As New MySqlCommand(qr3, con)
        Dim dtr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While (dtr3.Read)
                cmbsiz.Items.Add(dtr3.GetString(0))
            End While
        Finally
            dtr3.Close()
        End Try
        '------------------------------------------------------------------------------
        Dim qr4 As String = "select distinct(color) from color order by color "
        Dim cmd4 As New MySqlCommand(qr4, con)
        Dim dtr4 As MySqlDataReader = cmd4.ExecuteReader

        Try
            While (dtr4.Read)
                cmbcolor.Items.Add(dtr4.GetString(0))
            End While
        Finally
            dtr4.Close()
        End Try

    End Function
    Public Function lodosno()

        Dim qr As String = "select distinct(osno) from ordersheet order by osno"
        Dim cmd As New MySqlCommand(qr, con)
        ' ExecuteReader sits outside the Try, so a failing query reaches the caller, while errors
        ' during reading are swallowed and leave whatever was added so far.
        Dim dr As MySqlDataReader = cmd.ExecuteReader

        Try


            While dr.Read
                ' Order sheet numbers only feed autocomplete, so txtorderno still accepts text
                ' that is not in this list.
                txtorderno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        Finally
            dr.Close()
        End Try

    End Function


    Private Sub Purchasecarpet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel12.Visible = False
        Panel12.Enabled = False
        Panelprinttype.Visible = False
        ' Runs before the loaders, so a failed challan lookup shows its own message and the form
        ' still goes on loading.
        SetNextChallan()
        lbacarpetno.Text = CarpetName
        lodosno()
        aoto_nam()
        loadCollection()
        loadSape()
        loadOthers()
        btnsavedata.Enabled = False
        auto_crptno()

        Dim dr As MySqlDataReader
        Try
            Dim qr As String = "select distinct(msize) from sizescale "
            Dim cmd As New MySqlCommand(qr, con)
            dr = cmd.ExecuteReader
            ' Only Items is cleared before the refill, while the autocomplete source keeps any
            ' earlier entries.
            cmbstdsiz.Items.Clear()
            While dr.Read
                cmbstdsiz.Items.Add(dr.GetString(0))
                cmbstdsiz.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Each section has its own reader and Try, so a read error in one section is swallowed and the
    ''' later sections still run, but a failing ExecuteReader stops the whole method.
    ''' </summary>
    Public Function loadOthers() As Boolean
        Dim qr As String = "select distinct(quality) from quality order by quality "
        Dim cmd As New MySqlCommand(qr, con)
        Dim dtr As MySqlDataReader = cmd.ExecuteReader
        Try
            While dtr.Read
                cmbquality.Items.Add(dtr.GetString(0))
                cmbquality.AutoCompleteCustomSource.Add(dtr.GetString(0))
            End While
            dtr.Close()
        Catch ex As Exception
        Finally
            dtr.Close()
        End Try

        Dim qr1 As String = "select distinct(design) from design order by design "
        Dim cmd1 As New MySqlCommand(qr1, con)
        Dim dtr1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While dtr1.Read
                cmbdesign.Items.Add(dtr1.GetString(0))
                cmbdesign.AutoCompleteCustomSource.Add(dtr1.GetString(0))
            End While
            dtr1.Close()
        Catch ex As Exception
        Finally
            dtr1.Close()
        End Try

        Dim qr3 As String = "select distinct(siz) from siz order by siz "
        Dim cmd3 As New MySqlCommand(qr3, con)
        Dim dtr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While dtr3.Read
                cmbsiz.Items.Add(dtr3.GetString(0))
                cmbsiz.AutoCompleteCustomSource.Add(dtr3.GetString(0))
            End While
            dtr3.Close()
        Catch ex As Exception
        Finally
            dtr3.Close()
        End Try

        Dim qr4 As String = "select distinct(color) from color order by color "
        Dim cmd4 As New MySqlCommand(qr4, con)
        Dim dtr4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While dtr4.Read
                cmbcolor.Items.Add(dtr4.GetString(0))
                cmbcolor.AutoCompleteCustomSource.Add(dtr4.GetString(0))
            End While
        Catch ex As Exception
        Finally
            dtr4.Close()
        End Try
    End Function
    Public Function loadSape() As Boolean
        Dim qr4 As String = "select distinct(shape) from shape order by shape "
        Dim cmd4 As New MySqlCommand(qr4, con)
        Dim dtr4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While dtr4.Read
                cmbShape.Items.Add(dtr4.GetString(0))
                cmbShape.AutoCompleteCustomSource.Add(dtr4.GetString(0))
            End While
            dtr4.Close()
        Catch ex As Exception
        Finally
            dtr4.Close()
        End Try
    End Function
    Public Function loadCollection() As Boolean
        Dim qr As String = "select distinct(collectionno) from collection order by collectionno "
        Dim cmd As New MySqlCommand(qr, con)
        Dim dtr As MySqlDataReader = cmd.ExecuteReader
        Try
            While dtr.Read
                ' Items gets the raw column value, while the autocomplete source needs a string,
                ' so GetString is used there.
                cmbCollectionNo.Items.Add(dtr.GetValue(0))
                cmbCollectionNo.AutoCompleteCustomSource.Add(dtr.GetString(0))
            End While
            dtr.Close()
        Catch ex As Exception
        Finally
            dtr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Proposes the next challan number as one more than the largest existing one. For example,
    ''' challans 3, 7 and 5 give 8, and an empty table gives 1. A challan that is not a number is
    ''' skipped.
    ''' </summary>
    Public Function SetNextChallan() As Boolean
        Try
            Dim dtr As MySqlDataReader
            Dim i As Integer
            Dim max As Integer = 0
            Dim strQuery As String = "select challan from purchase"
            Try
                Dim cmd1 As New MySqlCommand(strQuery, con)
                dtr = cmd1.ExecuteReader
                While dtr.Read
                    If Not IsNumeric(dtr.GetValue(0)) Then Continue While
                    ' Implicit conversion to Integer rounds decimal text such as 12.6 to 13, and a
                    ' value beyond Integer range throws, which clears the proposed number.
                    i = dtr.GetValue(0)
                    ' An equal value also goes to the Else branch, which leaves max unchanged in
                    ' effect.
                    If i < max Then

                    Else
                        max = i
                    End If
                End While
                dtr.Close()
                ' The Integer sum is converted to text for the box.
                txtchallan.Text = max + 1
            Catch ex As Exception
                dtr.Close()
                ' If reading fails partway, no number is proposed.
                txtchallan.Text = ""
            End Try

        Catch ex As Exception
            ' Reached only for errors outside the inner Try.
            MsgBox("Error in challan number", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    Public Function adddata_list() As Boolean

        ' Only the first empty field in this order gets a message and focus, and the function then
        ' returns its default False without adding a row.
        If txtcarpetno.Text = "" Then
            MsgBox(CarpetName & "Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            txtcarpetno.Focus()

        ElseIf txtnameid.Text = "" Then
            MsgBox("Name or ID Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            txtnameid.Focus()

        ElseIf cmbquality.Text = "" Then
            MsgBox("Quality Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            cmbquality.Focus()

        ElseIf cmbsiz.Text = "" Then
            MsgBox("Size Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            cmbsiz.Focus()

        ElseIf cmbcolor.Text = "" Then
            MsgBox("Color Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            cmbcolor.Focus()

        ElseIf cmbdesign.Text = "" Then
            MsgBox("Design Field is Empty", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Require Field Exception")
            cmbdesign.Focus()

        Else
            Try
                Dim carpet As String
                ' The text is compared to 1 after conversion, so "1" and "1.0" both use the typed
                ' carpet number, while non-numeric text throws and is reported below.
                If txtqntt.Text = 1 Then
                    carpet = txtcarpetno.Text
                Else
                    carpet = CarpetNo
                End If
                ' Rate and total are shown with two decimals, so 125.5 becomes 125.50. Empty or
                ' non-numeric text throws here, before the row exists, so no half-built row is
                ' left in the list.
                Dim rate As String = Format(Convert.ToDecimal(txtrate.Text), "0.00")
                Dim total As String = Format(Convert.ToDecimal(txttotal.Text), "0.00")
                ' The row is added with the carpet number as its first column, and every subitem
                ' after it must keep this order to line up with the ListView columns.
                i = ListView1.Items.Add(carpet).Index
                ListView1.Items(i).SubItems.Add(cmbquality.Text)
                ListView1.Items(i).SubItems.Add(cmbdesign.Text)
                ListView1.Items(i).SubItems.Add(cmbsiz.Text)
                ListView1.Items(i).SubItems.Add(cmbcolor.Text)
                ListView1.Items(i).SubItems.Add(txtarea.Text)
                ListView1.Items(i).SubItems.Add(rate)
                ListView1.Items(i).SubItems.Add(total)
                ' The rejected check box is stored as the text Yes or No, not as a Boolean.
                If cbRejected.Checked Then
                    ListView1.Items(i).SubItems.Add("Yes")
                Else
                    ListView1.Items(i).SubItems.Add("No")
                End If
                ListView1.Items(i).SubItems.Add(cmbShape.Text)
                ListView1.Items(i).SubItems.Add(txtremarks.Text)
                ListView1.Items(i).SubItems.Add(txtbalance.Text)
                ListView1.Items(i).SubItems.Add(cmbyearcod.Text)
                ListView1.Items(i).SubItems.Add(txtremark.Text)

                ' The next call takes i again from the new item's Index, so this increment does
                ' not carry over to the next row.
                i = i + 1

            Catch ex As Exception
                ' Any conversion or list error is shown to the user instead of passing to the
                ' caller.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                Return False
            End Try

            ' True is returned only when validation passes and the row was fully built.
            Return True
        End If
    End Function
    ''' <summary>
    ''' Only size, remarks, rate and penalty are reset; quality, design, color and the other fields
    ''' keep their values for the next entry.
    ''' </summary>
    Function clear_add() As Boolean

        cmbsiz.Text = ""
        txtremarks.Text = ""
        ' Rate and penalty are set to the text "0", not emptied, so rate formatting in
        ' adddata_list does not throw on an empty box.
        txtrate.Text = 0
        txtpanelty.Text = 0

    End Function
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        FadeClose(Me)
    End Sub
End Class
