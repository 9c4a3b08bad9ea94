' Fills the stocks list view and the carpet-number combo from one of three MySQL sources:
' order-sheet lines with the quantity still to pack, finished stock, or raw stock. Each loader
' calls loadCarpetNoFromList once the list is rebuilt. Keyboard handlers move focus from field to
' field on Enter and rebuild the invoice number from code, packing number and year. addsingle
' checks the entry fields and, when RadioButton7 is checked, moves TextBox1 rows from the top of
' stocks into the packing list. Most commands run on the form's connection con without opening it,
' so con has to be open already; hsncod alone opens and closes con3.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists each order-sheet line, grouped by osno and tno, that matches every non-empty filter
    ''' combo, showing its sheet quantity minus what packingdetail already holds for that order and
    ''' tno.
    ''' </summary>
    Function loadRawRecvStock()

        Dim whrStr As String = ""
        If cmbosno.Text <> "" Then
            ' Each clause starts with "and " so clauses can be joined in any combination; the
            ' leading "and " is removed once all are collected.
            whrStr += "and sheetdetails.osno = @osno "
        End If

        If cmbqltyy.Text <> "" Then
            whrStr += "and sheetdetails.quality = @quality "
        End If

        If cmbdgnn.Text <> "" Then
            whrStr += "and sheetdetails.design = @design "
        End If

        If cmbcolr.Text <> "" Then
            whrStr += "and sheetdetails.color = @color "
        End If

        If cmbszz.Text <> "" Then
            whrStr += "and sheetdetails.siz = @siz "
        End If

        Dim totsheetStr As String

        If whrStr.Length > 0 Then
            ' Substring(4) drops the first four characters, the leading "and ", so "and
            ' sheetdetails.osno = @osno " becomes "where sheetdetails.osno = @osno ".
            whrStr = "where " & whrStr.Substring(4)
            ' The left join keeps sheet lines with nothing packed yet; for those, the summed
            ' packed quantity comes back NULL.
            totsheetStr = "select sheetdetails.startbale,sheetdetails.endbale, sheetdetails.quality,sheetdetails.design,sheetdetails.color,sheetdetails.siz,(sheetdetails.quantity) as q1, sum(packingdetail.quantity),sheetdetails.osno,sheetdetails.shape,sheetdetails.tno from sheetdetails left join packingdetail on sheetdetails.osno = packingdetail.orderNo and sheetdetails.tno = packingdetail.tno " & whrStr & " group by sheetdetails.osno,sheetdetails.tno"
        Else
            totsheetStr = "select sheetdetails.startbale,sheetdetails.endbale, sheetdetails.quality,sheetdetails.design,sheetdetails.color,sheetdetails.siz,(sheetdetails.quantity) as q1, sum(packingdetail.quantity),sheetdetails.osno,sheetdetails.shape,sheetdetails.tno from sheetdetails left join packingdetail on sheetdetails.osno = packingdetail.orderNo and sheetdetails.tno = packingdetail.tno group by sheetdetails.osno,sheetdetails.tno"
        End If
        stocks.Items.Clear()
        txtcarpetno.Items.Clear()
        Dim cmd As New MySqlCommand(totsheetStr, con)
        ' All five parameters are bound every time, including those whose clause was not added to
        ' the SQL text.
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        cmd.Parameters.AddWithValue("@quality", cmbqltyy.Text)
        cmd.Parameters.AddWithValue("@design", cmbdgnn.Text)
        cmd.Parameters.AddWithValue("@color", cmbcolr.Text)
        cmd.Parameters.AddWithValue("@siz", cmbszz.Text)


        ' The reader holds the shared connection con until it is closed, so the Finally below
        ' closes it before any later command runs on con.
        Dim r As MySqlDataReader = cmd.ExecuteReader

        Try
            If r.HasRows Then
                stocks.Items.Clear()
                Dim i = 0
                While r.Read
                    ' When nothing is packed the sum is NULL and GetString throws; the empty catch
                    ' leaves qty2 at 0 so the full sheet quantity shows. Example: sheet quantity
                    ' 10 with 4 packed shows 6; with nothing packed it shows 10.
                    Dim qty2 As Integer = 0
                    Try
                        qty2 = Integer.Parse(r.GetString(7))
                    Catch ex As Exception

                    End Try

                    ' The carpet-number combo gets only startbale, while the list row's text is
                    ' "startbale-endbale", for example "101-110".
                    txtcarpetno.Items.Add(r.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(r.GetString(0))
                    stocks.Items.Add(r.GetString(0) & "-" & r.GetString(1))
                    stocks.Items(i).SubItems.Add(r.GetString(2))
                    stocks.Items(i).SubItems.Add(r.GetString(3))
                    stocks.Items(i).SubItems.Add(r.GetString(4))
                    stocks.Items(i).SubItems.Add(r.GetString(5))
                    ' The string column is converted implicitly so it can be used in the
                    ' subtraction with qty2, and the result is stored as text in the
                    ' remaining-quantity column.
                    stocks.Items(i).SubItems.Add(r.GetString(6) - qty2)
                    stocks.Items(i).SubItems.Add(r.GetString(8))
                    ' The "-" fills the column where loddatastk and the raw-stock loader put len,
                    ' so shape and tno end up in the same columns whichever source filled the
                    ' list.
                    stocks.Items(i).SubItems.Add("-")
                    stocks.Items(i).SubItems.Add(r.GetString(9))
                    stocks.Items(i).SubItems.Add(r.GetString(10))
                    ' i follows the index of the item just added; this works because the list was
                    ' cleared before the loop.
                    i += 1
                End While
                r.Close()
            Else
                MsgBox("Order is NOT Available", vbExclamation, "Data Not Found!")
            End If
        Catch ex As Exception
        Finally
            r.Close()
        End Try
        ' Runs whether or not rows were found, after the reader is closed.
        loadCarpetNoFromList()
    End Function

    ''' <summary>
    ''' Lists every finishedstock row with instock=1. Unlike the raw-stock loader, an empty result
    ''' shows no message and leaves both lists cleared.
    ''' </summary>
    Function loddatastk()

        ' The column order matches the subitem order below. baleno becomes both the item text and
        ' the carpet-number entry.
        Dim s As Object = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where instock=1"

        stocks.Items.Clear()
        txtcarpetno.Items.Clear()

        Dim cmd As New MySqlCommand(s, con)

        Dim r As MySqlDataReader = cmd.ExecuteReader
        Try
            If r.HasRows Then
                stocks.Items.Clear()
                Dim i = 0
                While r.Read
                    txtcarpetno.Items.Add(r.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(r.GetString(0))
                    stocks.Items.Add(r.GetString(0))
                    stocks.Items(i).SubItems.Add(r.GetString(1))
                    stocks.Items(i).SubItems.Add(r.GetString(2))
                    stocks.Items(i).SubItems.Add(r.GetString(3))
                    stocks.Items(i).SubItems.Add(r.GetString(4))
                    stocks.Items(i).SubItems.Add(r.GetString(5))
                    stocks.Items(i).SubItems.Add(r.GetString(6))
                    stocks.Items(i).SubItems.Add(r.GetString(7))
                    stocks.Items(i).SubItems.Add(r.GetString(8))
                    stocks.Items(i).SubItems.Add(r.GetString(9))
                    i += 1
                End While
                r.Close()
            Else


            End If
        Catch ex As Exception
        Finally
            r.Close()
        End Try
        loadCarpetNoFromList()
    End Function


    ''' <summary>
    ''' Same layout as loddatastk but reads rawstock. The lists are cleared only once rows are known
    ''' to exist, so an error before that point leaves the previous contents in place.
    ''' </summary>
    Private Sub rbnRawStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnRawStock.Click


        Dim str As Object = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from rawstock where instock=1"
        Dim r As MySqlDataReader = Nothing

        Try

            Dim cmd As New MySqlCommand(str, con)

            r = cmd.ExecuteReader
            If r.HasRows Then
                stocks.Items.Clear()
                ' Only this loader also empties cmbccno.
                cmbccno.Items.Clear()
                Dim i = 0
                txtcarpetno.Items.Clear()
                While r.Read
                    txtcarpetno.Items.Add(r.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(r.GetString(0))
                    stocks.Items.Add(r.GetString(0))
                    stocks.Items(i).SubItems.Add(r.GetString(1))
                    stocks.Items(i).SubItems.Add(r.GetString(2))
                    stocks.Items(i).SubItems.Add(r.GetString(3))
                    stocks.Items(i).SubItems.Add(r.GetString(4))
                    stocks.Items(i).SubItems.Add(r.GetString(5))
                    stocks.Items(i).SubItems.Add(r.GetString(6))
                    stocks.Items(i).SubItems.Add(r.GetString(7))
                    stocks.Items(i).SubItems.Add(r.GetString(8))
                    stocks.Items(i).SubItems.Add(r.GetString(9))
                    i += 1
                End While
                r.Close()
            Else
                MsgBox("Stock is NOT Available", vbExclamation, "Data Not Found!")
                stocks.Items.Clear()
                txtcarpetno.Items.Clear()
                ' Exit Sub still runs the Finally, so the reader is closed, but
                ' loadCarpetNoFromList is skipped for an empty result.
                Exit Sub
            End If
        Catch ex As Exception
        Finally
            If r IsNot Nothing Then r.Close()
        End Try
        loadCarpetNoFromList()
    End Sub

    ''' <summary>
    ''' LoadOrderNo runs on every click that leaves the option checked, and cmbccno can be used only
    ''' while it is checked.
    ''' </summary>
    Private Sub rbnSelectedOrderNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnSelectedOrderNo.Click
        If rbnSelectedOrderNo.Checked Then
            LoadOrderNo()
            cmbccno.Enabled = True
        Else
            cmbccno.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Without Stock (the hidden option or the box over the entry strip): the stock list is emptied.
    ''' </summary>
    Private Sub rbnWithoutStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnWithoutStock.Click, Onlysiz.Click
        stocks.Items.Clear()
        cmbccno.Items.Clear()
    End Sub

    ''' <summary>
    ''' Enter moves focus along the entry strip: bale no to txtsno, and quality to design to color
    ''' to size to len in the handlers below.
    ''' </summary>
    Private Sub txtBaleNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaleNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsno.Focus()
        End If
    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlen.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The size is mirrored into the Without Stock panel's P.Size, as the carpet no. is into txtcno.
    ''' </summary>
    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsize.LostFocus, txtsize.SelectedIndexChanged
        ' Handling both leaving the field and picking from its list keeps txtsizz in step however
        ' the size is chosen.
        txtsizz.Text = txtsize.Text
    End Sub

    Private Sub Button8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button8.KeyDown

    End Sub

    Private Sub txtpakno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpakno.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' The invoice number is code, packing number and year text joined with no separator;
            ' for example "PK", "12" and "Y1" give "PK12Y1".
            txtInvoiceNo.Text = txtcd.Text & txtpakno.Text & txtyer.Text
            txtInvoiceNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked. Digits, punctuation and control keys such as Backspace still get
    ''' through.
    ''' </summary>
    Private Sub txtpakno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpakno.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtpakno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpakno.LostFocus
        ' Rebuilds the same invoice number when focus leaves by any route, not only by Enter.
        txtInvoiceNo.Text = txtcd.Text & txtpakno.Text & txtyer.Text
    End Sub
    Private Sub txtpakno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpakno.TextChanged

    End Sub


    Private Sub txtInvoiceNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbOrderSheetNo.Focus()
        End If
    End Sub

    Private Sub txtInvoiceNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvoiceNo.TextChanged

    End Sub

    Private Sub cmbOrderSheetNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOrderSheetNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The order date is filled before focus moves on to the buyer code.
            fill_ord_date()
            byrcod.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Puts the order sheet's date into dtpOrderDate, or today's date when the sheet has no row or
    ''' its date can't be read.
    ''' </summary>
    Sub fill_ord_date()
        If cmbOrderSheetNo.Text <> "" Then

            Dim sdate1 As String = "select dat from ordersheet where osno=@osno"


            Dim cmd22 As New MySqlCommand(sdate1, con)
            cmd22.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
            Dim rdr22 As MySqlDataReader = cmd22.ExecuteReader()

            ' The result of Read is ignored. With no row, GetString throws and the catch falls
            ' back to today.
            rdr22.Read()
            Try
                dtpOrderDate.Text = rdr22.GetString(0)
            Catch ex As Exception
                ' Today is assigned to Text through an implicit conversion to string. The catch
                ' closes the reader, and the reader is closed again below.
                dtpOrderDate.Text = DateTime.Today
                rdr22.Close()
            End Try


            rdr22.Close()
        End If

    End Sub
    Private Sub cmbOrderSheetNo_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrderSheetNo.SelectedIndexChanged

    End Sub


    Private Sub txtRate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGrWt.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same letter filter as the packing number.
    ''' </summary>
    Private Sub txtRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Empties the packing list and puts back the "&Save" caption on Button4; the ampersand
        ' makes S its access key.
        PackingList.Items.Clear()
        Button4.Text = "&Save"
    End Sub


    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' The editor dialogs here and below open modally, so the Focus call after ShowDialog runs
        ' only once the dialog has closed.
        Dim P As New editInvoice
        P.ShowDialog()
        P.Focus()


    End Sub

    Private Sub Button20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim p1 As New editPackingDetail
        p1.ShowDialog()
        p1.Focus()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim p2 As New editPackingInfo
        p2.ShowDialog()
        p2.Focus()


    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim p3 As New editPackingGeneral

        p3.ShowDialog()
        p3.Focus()

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim p4 As New BuyerList
        p4.ShowDialog()
        p4.Focus()


    End Sub

    ''' <summary>
    ''' Each toggle clears the selected order number, reloads it through loadcNo and empties stocks
    ''' before the matching fields are shown or hidden.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        cmbccno.Text = ""
        loadcNo()
        stocks.Items.Clear()
        If RadioButton7.Checked = True Then
            cmbbilno.Visible = True


            cmbqltyy.Visible = True
            cmbszz.Visible = True
            cmbcolr.Visible = True
            cmbdgnn.Visible = True
            TextBox1.Visible = True
            Label50.Visible = True
            Label51.Visible = True
            Label41.Visible = True
            Label43.Visible = True
            Label52.Visible = True
            TextBox2.Visible = True
            Label54.Visible = True
            Label56.Visible = True
            Label62.Visible = True
            cmbosno.Visible = True


            ' Both branches leave the bill-number combo disabled and empty.
            cmbbilno.Enabled = False
            Label56.Enabled = False
            cmbbilno.Text = ""


        Else
            Label62.Visible = False
            cmbosno.Visible = False
            cmbqltyy.Visible = True
            cmbszz.Visible = True
            cmbcolr.Visible = True
            cmbdgnn.Visible = True
            TextBox1.Visible = False
            Label50.Visible = True
            Label51.Visible = True
            Label41.Visible = True
            Label43.Visible = True
            ' Txtchgordr is disabled only when the option is turned off; turning it on does not
            ' re-enable it here.
            Txtchgordr.Enabled = False
            Label52.Visible = False
            TextBox2.Visible = False
            Label54.Visible = False


            cmbbilno.Enabled = False
            Label56.Enabled = False
            cmbbilno.Text = ""

        End If
    End Sub

    Private Sub txtquality_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.LostFocus
        hsncod()
    End Sub
    ''' <summary>
    ''' Looks up the collectionno of the entered quality and puts it in txthsn, or an empty string
    ''' when no row matches. It opens and closes its own connection, con3, separate from con.
    ''' </summary>
    Function hsncod()
        Dim hsn As String = ""
        Try
            con3.Open()
            Dim cmd3 As MySqlCommand
            Dim rd3 As MySqlDataReader
            Dim s5 = "select collectionno from collection where quality =@quality"

            cmd3 = New MySqlCommand(s5, con3)
            cmd3.Parameters.AddWithValue("@quality", txtquality.Text)
            rd3 = cmd3.ExecuteReader()
            While rd3.Read
                hsn = rd3.GetString(0)

                ' Only the first matching row is used.
                Exit While
            End While
            rd3.Close()
            con3.Close()
            ' Set only when the query succeeds; after an error txthsn keeps its previous value.
            txthsn.Text = hsn
        Catch ex As Exception
            con3.Close()

        End Try
    End Function
    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged
        hsncod()
    End Sub

    Private Sub cmbszz_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbszz.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the size combo here, or in the color combo below, runs load_data.
            load_data()
        End If
    End Sub

    Private Sub cmbszz_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbszz.SelectedIndexChanged

    End Sub

    Private Sub cmbcolr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolr.KeyDown
        If e.KeyCode = Keys.Enter Then
            load_data()

        End If
    End Sub

    ''' <summary>
    ''' By B. Order: the chosen order sheet's lines with the quantity still to pack.
    ''' </summary>
    Private Sub cmbosno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbosno.KeyDown
        If e.KeyCode = Keys.Enter Then
            loadRawRecvStock()
        End If
    End Sub

    Private Sub cmbosno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbosno.SelectedIndexChanged
        ' Both picking an entry and pressing Enter reload the order lines.
        loadRawRecvStock()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBaleNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks the entry fields and adds the current carpet to the packing list. With RadioButton7
    ''' checked it first checks the quantity in TextBox1 and adds that many rows from the top of
    ''' stocks.
    ''' </summary>
    Function addsingle()
        Dim firstRow As Integer
        If RadioButton7.Checked = True Then
            If TextBox1.Text = "" Then
                MsgBox("Qnty is Empty,Please Fill it.")
                Exit Function
            End If
            ' The text is compared as a number through implicit conversion. Example: with 3 rows
            ' in stocks, a quantity of 5 is rejected, and 0 is rejected by the next check.
            If TextBox1.Text > stocks.Items.Count Then
                MsgBox("Qnty entered is greater than the availablity.")
                Exit Function
            End If

            If TextBox1.Text < 1 Then
                MsgBox("Qnty entered is less than 1")
                Exit Function
            End If
            ' fill_from_stock(0) runs before the empty-field check below, so in this mode that
            ' check sees whatever this call sets.
            fill_from_stock(0)
        End If
        Dim l As String = ""
        ' In VB a string equals Nothing when it is empty, so each test catches blank fields. Or
        ' evaluates every operand.
        If txtBaleNo.Text = Nothing Or txtcarpetno.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Or txtcolor.Text = Nothing Or txtsize.Text = Nothing Or txtOrderNo.Text = Nothing Then

            MsgBox("Some fields are empty", MsgBoxStyle.Exclamation, "Empty Fields Error!")
        Else
            Panellable.Visible = False
            ' Subitem 5 of each packing-list row is compared with the carpet number to refuse a
            ' carpet that is already listed.
            For b = 0 To PackingList.Items.Count - 1
                If PackingList.Items(b).SubItems(5).Text = txtcarpetno.Text Then
                    MsgBox("this Carpet Already Added", MsgBoxStyle.Exclamation, "Selection Error!")
                    Exit Function
                End If


            Next
            Dim m As String = ""

            ' Maps the length unit to one letter: Meter M, Feet F, Yard Y, Inch I, and anything
            ' else P.
            If txtlen.Text = "Meter" Then
                l = "M"
            ElseIf txtlen.Text = "Feet" Then
                l = "F"
            ElseIf txtlen.Text = "Yard" Then
                l = "Y"
            ElseIf txtlen.Text = "Inch" Then
                l = "I"
            Else : l = "P"
            End If



            If RadioButton7.Checked = True Then


                ' firstRow stays 0, and each pass removes row 0 after loading it, so each pass
                ' takes the next original row. Example: quantity 3 adds the first three rows and
                ' stocks shrinks by three.
                For k As Integer = 0 To TextBox1.Text - 1
                    fill_from_stock(firstRow)


                    LoadInPackingList()

                    ' The carton and piece totals are refreshed after each row is added.
                    labTotalNoOfCartons.Text = totalCartons
                    labTotalPcs.Text = totalpcs
                    stocks.Items.RemoveAt(0)

                Next
            Else
                LoadInPackingList()
                labTotalNoOfCartons.Text = totalCartons
                labTotalPcs.Text = totalpcs
            End If


        End If
    End Function
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub



    '---------------------- cm/feet checkbox ------------------------------

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        cm_feet()
    End Sub

    ''' <summary>
    ''' Swaps the size column (subitem 4) of each stocks row using sizesetting. When checked, it
    ''' maps ms to finishing for Meter lengths; otherwise it maps finishing back to ms. The first
    ''' match is used, and a size with no match is left unchanged.
    ''' </summary>
    Sub cm_feet()


        Dim sSz As New List(Of String)
        Dim j As Integer = 0

        sSz.Clear()
        ' All sizes are copied out first because the second loop overwrites the same cells. j
        ' always equals i here.
        For i = 0 To stocks.Items.Count - 1
            sSz.Add(stocks.Items(j).SubItems(4).Text)
            j += 1
        Next

        For i = 0 To sSz.Count - 1
            Dim sStr As String
            If CheckBox2.Checked Then
                sStr = "select distinct(finishing) from sizesetting where ms=@size and len='Meter'"
            Else
                sStr = "select distinct(ms) from sizesetting where finishing=@size"
            End If

            Dim cmd8 As MySqlCommand
            cmd8 = New MySqlCommand(sStr, con)
            cmd8.Parameters.AddWithValue("@size", sSz(i))
            ' One reader per row on con, closed in the Finally before the next row's command runs.
            Dim rdr8 As MySqlDataReader = cmd8.ExecuteReader
            Try
                While rdr8.Read

                    stocks.Items(i).SubItems(4).Text = rdr8.GetString(0)

                    Exit While
                End While
            Catch ex As Exception

            Finally
                rdr8.Close()
            End Try

        Next

    End Sub



    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' Closes this form and opens a fresh instance modally, which brings back every field in
        ' its initial state.
        Me.Close()
        Dim prod As New PakingList
        prod.ShowDialog()
        prod.Focus()
    End Sub

    Private Sub cmbbilno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbbilno.KeyDown
        If e.KeyCode = Keys.Enter Then
            load_data1()
        End If
    End Sub

    Private Sub cmbbilno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbilno.SelectedIndexChanged
        load_data1()
    End Sub

    Private Sub btncanceldata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncanceldata.Click
        ' Only hides the panel; nothing entered in it is cleared.
        Panel15.Visible = False
    End Sub


    ''' <summary>
    ''' Inserts the entered quality, design, size, color and shape into their lookup tables. Each
    ''' insert has its own Try, so one that fails is ignored and the rest still run.
    ''' </summary>
    Function distinctQDSCS() As Boolean
        Try
            Dim qlt As Object = "insert into quality values(@value)"
            Dim cmd11 As New MySqlCommand(qlt, con)
            cmd11.Parameters.AddWithValue("@value", txtquality.Text)
            cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            Dim qlt1 As Object = "insert into design values(@value)"
            Dim cmd11 As New MySqlCommand(qlt1, con)
            cmd11.Parameters.AddWithValue("@value", txtdesign.Text)
            cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            Dim qlt2 As Object = "insert into siz values(@value)"
            Dim cmd11 As New MySqlCommand(qlt2, con)
            cmd11.Parameters.AddWithValue("@value", txtsize.Text)
            cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            Dim qlt3 As Object = "insert into color values(@value)"
            Dim cmd11 As New MySqlCommand(qlt3, con)
            cmd11.Parameters.AddWithValue("@value", txtcolor.Text)
            cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            Dim qlt4 As Object = "insert into shape values(@value)"
            Dim cmd11 As New MySqlCommand(qlt4, con)
            cmd11.Parameters.AddWithValue("@value", txtshape.Text)
            cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Function
End Class
