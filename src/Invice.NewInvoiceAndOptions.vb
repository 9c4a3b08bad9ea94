' Builds an invoice workbook for the packing list in Pac_No by opening an Excel template, filling
' fixed cells from the packinginfo, packingdetail and buyerrate tables, and saving a copy.
' new_invoice reads the header row, then bale and carpet ranges and piece counts, then groups
' pieces by quality and design pairs to total their areas and price them. It relies on shared form
' state: the open connection con, Pac_No, Inv_No, odrno_dat, the calculateArea routine with its
' cAREA result, and TextNumber. Button4 either runs new_invoice directly or checks the amount
' boxes and hands off to one of the other report routines chosen by the radio buttons.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports EXCE = Microsoft.Office.Interop.Excel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Collections.Generic
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button3 hides this panel, and Button4 hides it after a validated report run.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Exactly one of these three radio buttons picks which report routine Button4 calls; if none
    ''' is checked, no report runs but the panel still hides.
    ''' </summary>
    Friend WithEvents radqulityws As System.Windows.Forms.RadioButton
    Friend WithEvents radtaxinv As System.Windows.Forms.RadioButton
    Friend WithEvents radqltdgnsz As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When checked, Button4 calls new_invoice directly, skipping the Pac_No check and the amount
    ''' validation.
    ''' </summary>
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Only consulted under radqltdgnsz, where it selects the shipment variant of the
    ''' quality/design/size report.
    ''' </summary>
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Only consulted under radqulityws, where it makes Button4 pass True to InvoiceToExcel2.
    ''' </summary>
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Needs con open and Pac_No set beforehand; Excel is made visible before any cell is filled,
    ''' so the user watches the sheet being written.
    ''' </summary>
    Public Function new_invoice() As Object
        Dim cmmd, DE As New MySqlCommand
        Dim rDR As MySqlDataReader
        Dim sql, sql2, sql1, InvNo, Pacno As String
        Dim SRL As Integer
        Dim C_X_L_app As New Excel.Application
        Dim C_X_L_Book As Excel.Workbook
        Dim C_X_L_sheet As Excel.Worksheet
        Dim LastRow, LastColumn As Integer


        ' The template must exist under the startup folder; Open is outside any Try, so a missing
        ' file ends the method before any query runs.
        C_X_L_Book = C_X_L_app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice_2.xls")
        C_X_L_sheet = CType(C_X_L_Book.Worksheets("sheet1"), Excel.Worksheet)

        C_X_L_app.Application.Visible = True

        ' Columns are read by position, so the packinginfo column order must match these ordinals;
        ' if several rows match, each pass overwrites the same cells and the last row wins.
        sql = "select * from packinginfo where PackingListNo=@PackingListNo"
        cmmd = New MySqlCommand(sql, con)
        cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        rDR = cmmd.ExecuteReader
        Try
        While rDR.Read

            C_X_L_sheet.Cells(3, 5) = Inv_No
            C_X_L_sheet.Cells(5, 6) = odrno_dat
            C_X_L_sheet.Cells(7, 6) = rDR.GetString(5)


            'ToBeInvoiced address

            Dim TBaddress As TextBox = New TextBox()
            ' The TextBox is used only to split the stored text into lines; a three-line address
            ' fills rows 9 to 11.
            TBaddress.Multiline = True
            TBaddress.Text = rDR.GetString(4)

            For i As Integer = 0 To TBaddress.Lines.Length - 1
                C_X_L_sheet.Cells(9 + i, 2) = TBaddress.Lines(i)

            Next


            'ShipmentTo Address
            TBaddress.Text = rDR.GetString(3)

            ' A seventh line here would reach row 15 and then be overwritten by the shipment date
            ' written just after.
            For i As Integer = 0 To TBaddress.Lines.Length - 1
                C_X_L_sheet.Cells(9 + i, 6) = TBaddress.Lines(i)

            Next

            'shipment date
            C_X_L_sheet.Cells(15, 6) = rDR.GetString(9)
            'flight date
            C_X_L_sheet.Cells(15, 8) = rDR.GetString(14)

            C_X_L_sheet.Cells(20, 1) = rDR.GetString(7)
            C_X_L_sheet.Cells(20, 3) = rDR.GetString(8)

            C_X_L_sheet.Cells(22, 1) = rDR.GetString(11)
            C_X_L_sheet.Cells(22, 3) = rDR.GetString(12)
            C_X_L_sheet.Cells(22, 6) = rDR.GetString(11)

            C_X_L_sheet.Cells(24, 1) = rDR.GetString(13)
            C_X_L_sheet.Cells(24, 3) = rDR.GetString(14)
            TBaddress.Text = rDR.GetString(16)

            ' These three multi-line fields are laid out side by side from row 27 in columns 1, 2
            ' and 3.
            For i As Integer = 0 To TBaddress.Lines.Length - 1
                C_X_L_sheet.Cells(27 + i, 1) = TBaddress.Lines(i)

            Next

            TBaddress.Text = rDR.GetString(17)

            For i As Integer = 0 To TBaddress.Lines.Length - 1
                C_X_L_sheet.Cells(27 + i, 2) = TBaddress.Lines(i)

            Next

            TBaddress.Text = rDR.GetString(18)

            For i As Integer = 0 To TBaddress.Lines.Length - 1
                C_X_L_sheet.Cells(27 + i, 3) = TBaddress.Lines(i)

            Next

        End While
        Finally
            ' The reader is closed even on an exception, because every later command runs on the
            ' same connection while this reader would still be open.
            rDR.Close()
        End Try
        Dim ctr As Integer
        Dim frombaleno As Integer
        Dim tobaleno As Integer
        'bale
        ctr = 0

        ' The first row gives the starting bale and the last row the ending bale, while SRL counts
        ' distinct bales; bales 3, 4 and 7 give from 3, to 7, SRL 3.
        sql = "select distinct(BaleNo) from packingdetail where PackingListNo=@PackingListNo order by  baleno"
        cmmd = New MySqlCommand(sql, con)
        cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        rDR = cmmd.ExecuteReader
        While rDR.Read
            If ctr = 0 Then
                ctr = ctr + 1
                frombaleno = rDR.GetString(0)
            End If


            SRL = SRL + 1
            tobaleno = rDR.GetString(0)
        End While
        rDR.Close()
        ' With no detail rows both stay 0; a bale number that is not numeric fails the conversion
        ' to Integer.
        C_X_L_sheet.Cells(32, 1) = frombaleno
        C_X_L_sheet.Cells(34, 1) = tobaleno
        'carpet

        Dim ctr_ As Integer
        Dim frombaleno_ As String
        Dim tobaleno_ As String
        Dim SRL_ As Integer = 0
        ctr_ = 0

        ' Same first/last scan for carpet numbers, kept as strings; with no rows the cells receive
        ' Nothing.
        sql = "select distinct(CarpetNo) from packingdetail where PackingListNo=@PackingListNo order by  CarpetNo"
        cmmd = New MySqlCommand(sql, con)
        cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        rDR = cmmd.ExecuteReader
        While rDR.Read
            If ctr_ = 0 Then
                ctr_ = ctr_ + 1
                frombaleno_ = rDR.GetString(0)
            End If
            tobaleno_ = rDR.GetString(0)
        End While
        rDR.Close()
        C_X_L_sheet.Cells(36, 1) = frombaleno_
        C_X_L_sheet.Cells(38, 1) = tobaleno_

        'carpet

        ctr = 0

        ' Counts every detail row, so SRL_ is the total number of pieces shown in row 43.
        sql = "select * from packingdetail where PackingListNo=@PackingListNo"
        cmmd = New MySqlCommand(sql, con)
        cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        rDR = cmmd.ExecuteReader
        While rDR.Read

            SRL_ = SRL_ + 1
        End While
        rDR.Close()


        'Initialization
        Dim Area(2000) As String
        Dim unit(2000) As String
        Dim SRL2 As Integer
        Dim TotalArea As Decimal = 0
        Dim SubArea As Decimal = 0
        Dim size_str, Quality, size As String
        Dim ToSquareunit As String
        Dim Qty, k, g As Integer


        ' Qualities are collected into a list and the reader is closed before the per-quality
        ' queries, since the connection serves one reader at a time.
        sql = "select distinct(quality) from packingdetail where packingListNo=@PackingListNo"
        cmmd = New MySqlCommand(sql, con)
        cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        rDR = cmmd.ExecuteReader()
        Dim quati As New List(Of String)
        Dim UQI As New List(Of String)
        Dim DSNI As New List(Of String)
        Dim SQFTI As New List(Of String)
        Dim QYI As New List(Of String)

        While rDR.Read
            quati.Add(rDR.GetString(0))

        End While
        rDR.Close()


        ' Builds parallel lists where index k is one quality/design pair; quality A with designs X
        ' and Y plus quality B with design Z gives UQI A, A, B and DSNI X, Y, Z.
        For k = 0 To quati.Count - 1
            sql = "select distinct(design) from packingdetail where packinglistno=@PackingListNo and quality=@Quality"

            cmmd = New MySqlCommand(sql, con)
            cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
            cmmd.Parameters.AddWithValue("@Quality", quati(k))
            Dim rrDR As MySqlDataReader
            rrDR = cmmd.ExecuteReader()

            While rrDR.Read
                UQI.Add(quati(k)) ' ACTUAL LIST OF QUALITY 1..2..3.
                DSNI.Add(rrDR.GetString(0)) 'SAME RPT AFTER QUALITY CHG. OF DSN

            End While
            rrDR.Close()
        Next

        Dim VC As New List(Of String)
        Dim MP1, MP, RPSFT As Decimal
        Dim LOPQty As Short
        For k = 0 To UQI.Count - 1
            SubArea = 0
            MP1 = 0
            size_str = ""
            sql = "select * from packingdetail where packinglistno=@PackingListNo and quality=@Quality and design=@Design"
            cmmd = New MySqlCommand(sql, con)
            cmmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
            cmmd.Parameters.AddWithValue("@Quality", UQI(k))
            cmmd.Parameters.AddWithValue("@Design", DSNI(k))
            rDR = cmmd.ExecuteReader()
            LOPQty = 0

            While rDR.Read
                ' Any unit other than "M" is treated as feet.
                ToSquareunit = rDR.GetString(6)
                If ToSquareunit = "M" Then
                    ToSquareunit = "Meter"

                Else
                    ToSquareunit = "Feet"
                End If

                size_str = rDR.GetString(4)
                ' calculateArea leaves its result in cAREA, which is added once per piece.
                calculateArea(size_str, ToSquareunit)
                SubArea = SubArea + cAREA

                LOPQty = LOPQty + 1

            End While
            rDR.Close()
            VC.Add(LOPQty)

            TotalArea = TotalArea + SubArea
            ' QTy and Qty are the same variable, because Visual Basic names ignore case.
            QTy = Qty + LOPQty

            ' Each pair takes row 33 + k: piece count, label, area, and later rate and amount.
            C_X_L_sheet.Cells(33 + k, 2) = LOPQty
            C_X_L_sheet.Cells(33 + k, 3) = UQI(k) + " " + DSNI(k)
            C_X_L_sheet.Cells(33 + k, 7) = SubArea   'area
            SQFTI.Add(SubArea)
            SubArea = 0

        Next k
        ' After the loop k equals UQI.Count, so totals land one row below the last pair; three
        ' pairs fill rows 33 to 35 and the totals go in row 36.
        C_X_L_sheet.Cells(33 + k, 7) = TotalArea
        C_X_L_sheet.Cells(33 + k, 2) = Qty
        Dim USIZL, SD, YR As Decimal
        Dim subtotal As Decimal = 0
        Dim Rate_buyerhist As Decimal

        For k = 0 To UQI.Count - 1

            ' The rate is matched on quality and design only; with several rows the last one read
            ' wins, and no row or an unconvertible value leaves 0.
            sql = "select rate from buyerrate where quality=@Quality and design=@Design"
            cmmd = New MySqlCommand(sql, con)
            cmmd.Parameters.AddWithValue("@Quality", UQI(k))
            cmmd.Parameters.AddWithValue("@Design", DSNI(k))
            rDR = cmmd.ExecuteReader


            Rate_buyerhist = 0
            Try
                While (rDR.Read())
                    Rate_buyerhist = CDec(rDR.GetValue(0))
                End While
            Catch ex As Exception
                Rate_buyerhist = 0

            End Try
            rDR.Close()

            C_X_L_sheet.Cells(33 + k, 8) = Rate_buyerhist
            ' Amount is rate times area; a rate of 2.5 on 120 area units writes 300.00.
            C_X_L_sheet.Cells(33 + k, 9) = Format(Rate_buyerhist * SQFTI(k), "0.00")

            subtotal = subtotal + (Rate_buyerhist * SQFTI(k))


        Next

        ' Formatting rounds to two places before the value goes back into the Decimal, and that
        ' rounded figure is spelled out by TextNumber for row 48.
        subtotal = Format(subtotal, "0.00")
        C_X_L_sheet.Cells(47, 9) = subtotal

        Dim chat As String = subtotal
        Dim st As String

        st = TextNumber(chat)

        ' Summary block: distinct bales, total pieces, total area, and the text of TextBox8 and
        ' TextBox7.
        C_X_L_sheet.Cells(42, 4) = SRL
        C_X_L_sheet.Cells(43, 4) = SRL_
        C_X_L_sheet.Cells(44, 4) = TotalArea
        C_X_L_sheet.Cells(45, 4) = TextBox8.Text
        C_X_L_sheet.Cells(46, 4) = TextBox7.Text
        C_X_L_sheet.Cells(48, 2) = st

        Try

            ' The name carries the day, month and year without leading zeros; if this save throws,
            ' a fixed fallback name is tried, and a failure there is ignored, leaving the workbook
            ' open and unsaved.
            C_X_L_Book.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                C_X_L_Book.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\ inv2_A ")
            Catch ex1 As Exception

            End Try

        End Try

        ' Excel is not quit, so the finished workbook stays open for the user after the COM
        ' references are released.
        C_X_L_app.Application.Visible = True
        releaseObject(C_X_L_app)
        releaseObject(C_X_L_Book)
        releaseObject(C_X_L_sheet)


    End Function

    ''' <summary>
    ''' Drops this process's COM reference so Excel is not held open by it; clearing obj affects
    ''' only the ByVal copy, and GC.Collect runs whether or not the release throws.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)

        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing


        Catch ex As Exception
            obj = Nothing

        Finally
            GC.Collect()

        End Try

    End Sub

    ''' <summary>
    ''' Checking shows the discount boxes and resets the amount to 0; unchecking only hides them, so
    ''' the earlier value still goes through Button4's validation.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            TextBox1.Visible = True
            TextBox6.Visible = True
            TextBox1.Text = 0
        Else
            TextBox1.Visible = False
            TextBox6.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the freight amount box, TextBox2.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then

            TextBox5.Visible = True
            TextBox2.Visible = True
            TextBox2.Text = 0
        Else
            TextBox5.Visible = False
            TextBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the insurance amount box, TextBox3.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then

            TextBox4.Visible = True
            TextBox3.Visible = True
            TextBox3.Text = 0
        Else
            TextBox4.Visible = False
            TextBox3.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Without CheckBox6, a packing list must be selected and the amounts are checked in order:
    ''' insurance, then freight, then discount. An empty box passes; the first non-numeric box is
    ''' cleared, reported and stops the click.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        If CheckBox6.Checked Then
            new_invoice()

        Else

            If Pac_No = "" Then

                MsgBox("Please select Invoice No in the List")
            Else
                If TextBox3.Text <> "" Then
                    If Not IsNumeric(TextBox3.Text) Then
                        MsgBox("Insurance Amount Should be in Numerics Only")
                        TextBox3.Text = ""
                        Exit Sub
                    End If
                End If

                If TextBox2.Text <> "" Then
                    If Not IsNumeric(TextBox2.Text) Then
                        MsgBox("Freight Amount Should be in Numerics Only")
                        TextBox2.Text = ""
                        Exit Sub
                    End If
                End If

                If TextBox1.Text <> "" Then
                    If Not IsNumeric(TextBox1.Text) Then
                        MsgBox("Discount Amount Should be in Numerics Only")
                        TextBox1.Text = ""
                        Exit Sub
                    End If
                End If


                If radqulityws.Checked Then
                    If CheckBox10.Checked Then
                        InvoiceToExcel2(True)

                    Else
                        InvoiceToExcel2()
                    End If
                ElseIf radtaxinv.Checked Then

                    qualty_design_Siz2(True)
                ElseIf radqltdgnsz.Checked Then

                    If CheckBox7.Checked Then
                        Shipment_qualty_design_Siz2()
                    Else
                        qualty_design_Siz2()

                    End If

                End If

                ' Reached only on the validated path, so the new_invoice path leaves the panel
                ' visible.
                Panel1.Visible = False
            End If

        End If
    End Sub


End Class
