' Fills ListView1 with one row per distinct tno of each issue order that matches the slip, order
' number or id typed on the form, then calls Calculate. It first reads the matching osno values.
' For each osno it collects the distinct tno values, sums their quantities, looks up quality,
' design and color in sheetdetails, takes the paymode into size_list and turns that into an area
' using the len unit code. The per-order lists are form fields that are cleared for each osno and
' must stay index-aligned, because the final loop reads them all with the same index. Every reader
' is closed before the next command runs on the shared connection con.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function LoadSlipData_byid() As Boolean
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader
        Dim rd2 As MySqlDataReader
        Dim rd3 As MySqlDataReader
        Dim cmd2 As MySqlCommand
        Dim selct As String
        Dim selct2 As String
        Dim cmd3 As MySqlCommand
        Dim selct3 As String

        ' ListView4 and ListView2 are emptied as well, though only ListView1 is refilled below.
        ListView1.Items.Clear()
        ListView4.Items.Clear()
        ListView2.Items.Clear()

        Dim ord_list As New List(Of String)
        Dim len_check As String
        Dim unit As String

        ord_list.Clear()
        ' The filters are checked in a fixed order: a slip number wins over everything, then order
        ' plus id, then order alone, then id alone.
        If cmbSlip.Text <> "" Then
            selct = "select distinct(osno) from issueorder where id=@id and slipno =@slipno order by osno,paymode"
        ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then
            selct = "select distinct(osno) from issueorder where id=@id and osno= @order order by osno,paymode"
        ElseIf txtOrder.Text <> "" And txtId.Text = "" Then
            selct = "select distinct(osno) from issueorder where osno= @order order by osno,paymode"
        ElseIf txtId.Text <> "" Then
            selct = "select distinct(osno) from issueorder where id=@id order by osno,paymode"
        End If
        cmd = New MySqlCommand(selct, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        cmd.Parameters.AddWithValue("@order", txtOrder.Text)
        rd = cmd.ExecuteReader
        ' ord_list holds each matching osno once, ordered by osno.
        While rd.Read = True
            ord_list.Add(rd.GetString(0))
        End While
        rd.Close()
        For y = 0 To ord_list.Count - 1
            ' The same filter order is used again, now also narrowed to the current osno.
            If cmbSlip.Text <> "" Then

                selct2 = "select distinct(tno) from issueorder where id=@id and osno=@osno and slipno =@slipno"

            ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then

                selct2 = "select distinct(tno) from issueorder where id=@id and osno=@osno and osno= @order"

            ElseIf txtOrder.Text <> "" And txtId.Text = "" Then

                selct2 = "select distinct(tno) from issueorder where osno=@osno and osno= @order"

            ElseIf txtId.Text <> "" Then

                selct2 = "select distinct(tno) from issueorder where id=@id and osno=@osno"
            End If
            cmd2 = New MySqlCommand(selct2, con)
            cmd2.Parameters.AddWithValue("@id", txtId.Text)
            cmd2.Parameters.AddWithValue("@osno", ord_list(y))
            cmd2.Parameters.AddWithValue("@slipno", cmbSlip.Text)
            cmd2.Parameters.AddWithValue("@order", txtOrder.Text)
            rd2 = cmd2.ExecuteReader
            ' These shared lists are reset for each osno, so they only ever describe the items of
            ' one order.
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()
            While rd2.Read = True
                tno_list.Add(rd2.GetValue(0))
            End While
            rd2.Close()

            ' Each tno may have several issueorder rows, and isu_qnty gets their quantities summed
            ' at the same index as the tno.
            For x As Integer = 0 To tno_list.Count - 1
                If cmbSlip.Text <> "" Then

                    selct2 = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno and slipno =@slipno"

                ElseIf txtOrder.Text <> "" And txtId.Text <> "" Then

                    selct2 = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno and osno= @order"

                ElseIf txtOrder.Text <> "" And txtId.Text = "" Then

                    selct2 = "select quantity from issueorder where  tno=@tno and osno=@osno and osno= @order"

                ElseIf txtId.Text <> "" Then

                    selct2 = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno"
                End If

                cmd2 = New MySqlCommand(selct2, con)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list(x))
                cmd2.Parameters.AddWithValue("@osno", ord_list(y))
                cmd2.Parameters.AddWithValue("@slipno", cmbSlip.Text)
                cmd2.Parameters.AddWithValue("@order", txtOrder.Text)
                rd2 = cmd2.ExecuteReader
                Dim quant As Integer
                quant = 0
                While rd2.Read = True
                    ' The quantity is read as text and added numerically, so rows of 2 and 3 give
                    ' a quant of 5.
                    quant = quant + rd2.GetString(0)
                End While

                rd2.Close()
                isu_qnty.Add(quant)
            Next

            For x As Integer = 0 To tno_list.Count - 1
                ' Only the first sheetdetails row is used, because Exit While leaves the loop
                ' after one read.
                selct2 = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(selct2, con)
                cmd2.Parameters.AddWithValue("@osno", ord_list(y))
                cmd2.Parameters.AddWithValue("@tno", tno_list(x))
                rd2 = cmd2.ExecuteReader
                While rd2.Read = True
                    quality_list.Add(rd2.GetValue(0))
                    design_list.Add(rd2.GetValue(1))
                    color_list.Add(rd2.GetValue(2))
                    Exit While
                End While
                rd2.Close()
                ' An item without a sheetdetails row gets blank details, so the lists stay aligned.
                If quality_list.Count = x Then
                    quality_list.Add("")
                    design_list.Add("")
                    color_list.Add("")
                End If
                ' When an order number is typed, the paymode lookup ignores the id, and it never
                ' filters by slip.
                If txtOrder.Text = "" Then

                    selct2 = "select paymode from issueorder where id=@id and tno=@tno and osno=@osno"

                Else
                    selct2 = "select paymode from issueorder where tno=@tno and osno=@osno"
                End If

                cmd2 = New MySqlCommand(selct2, con)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@tno", tno_list(x))
                cmd2.Parameters.AddWithValue("@osno", ord_list(y))
                rd2 = cmd2.ExecuteReader
                While rd2.Read = True
                    ' size_list receives the first paymode value for the tno, and that value is
                    ' what calculateArea is later given as the size.
                    size_list.Add(rd2.GetString(0))
                    Exit While
                End While
                rd2.Close()
            Next

            ' The len column holds a one-letter unit code for the item, and the id filter is
            ' applied only when an id is typed.
            For z = 0 To size_list.Count - 1
                len_check = ""
                If txtId.Text <> "" Then
                    selct3 = "select len from issueorder where osno=@osno and tno=@tno and id=@id"
                Else
                    selct3 = "select len from issueorder where osno=@osno and tno=@tno"
                End If

                cmd3 = New MySqlCommand(selct3, con)
                cmd3.Parameters.AddWithValue("@osno", ord_list(y))
                cmd3.Parameters.AddWithValue("@tno", tno_list(z))
                cmd3.Parameters.AddWithValue("@id", txtId.Text)
                rd3 = cmd3.ExecuteReader
                ' Finally closes the reader even when GetValue throws on an empty result, so the
                ' connection can run the next command.
                Try
                    rd3.Read()
                    len_check = rd3.GetValue(0)
                Finally
                    rd3.Close()
                End Try

                ' calc_siz_list is reset to hold only this item's value before calculateArea runs.
                calc_siz_list.Clear()
                calc_siz_list.Add(size_list(z))
                If len_check = "M" Then
                    calculateArea(size_list(z), "Meter")
                    unit = "Sq.Mtr"
                ElseIf len_check = "F" Then
                    calculateArea(size_list(z), "Feet")
                    unit = "Sq.Ft"
                ElseIf len_check = "Y" Then
                    calculateArea(size_list(z), "Yard")
                    unit = "Sq.Yrd"
                ElseIf len_check = "I" Then
                    calculateArea(size_list(z), "Inch")
                    unit = "Sq.Inch"
                ElseIf len_check = "P" Then
                    calculateArea(size_list(z), "Piece")
                    unit = "Piece"
                End If

                ' With the meter option checked, the area is converted into Sq.Mtr; for example 90
                ' Sq.Ft becomes 90 / 9 * 0.836 = 8.36.
                If ChkalMtr.Checked = True Then
                    If unit = "Sq.Mtr" Then
                        cAREA = Format(cAREA, "0.00")
                        unit = "Sq.Mtr"
                    ElseIf unit = "Sq.Ft" Then
                        cAREA = Format((CAREA / 9) * 0.836, "0.00")
                        unit = "Sq.Mtr"
                    ElseIf unit = "Sq.Inch" Then
                        cAREA = Format((CAREA / 1296) * 0.836, "0.00")
                        unit = "Sq.Mtr"
                    ElseIf unit = "Sq.Yrd" Then
                        cAREA = Format(CAREA * 0.836, "0.00")
                        unit = "Sq.Mtr"
                    ElseIf unit = "Piece" Then
                        cAREA = Format(cAREA, "0.00")
                        unit = "Piece"
                    End If
                End If

                ' This check runs after the meter check, so with both options ticked, 90 Sq.Ft
                ' first becomes 8.36 Sq.Mtr and then 8.36 * 1.196 = 9.99856, shown as 10.00
                ' Sq.Yrd.
                If chkalYd.Checked = True Then
                    If unit = "Sq.Mtr" Then
                        cAREA = Format(cAREA * 1.196, "0.00")
                        unit = "Sq.Yrd"
                    ElseIf unit = "Sq.Ft" Then
                        cAREA = Format(cAREA / 9, "0.00")
                        unit = "Sq.Yrd"
                    ElseIf unit = "Sq.Inch" Then
                        cAREA = Format(cAREA / 1296, "0.00")
                        unit = "Sq.Yrd"
                    ElseIf unit = "Sq.Yrd" Then
                        cAREA = Format(cAREA, "0.00")
                        unit = "Sq.Yrd"
                    ElseIf unit = "Pcs" Then
                        cAREA = Format(cAREA, "0.00")
                        unit = "Pcs"
                    End If
                End If

                ' The area is finally formatted to three decimals before it is stored in area_list
                ' at the item's index.
                cAREA = Format(cAREA, "0.000")
                area_list.Add(cAREA)

            Next

            ' Each row shows quality, design, color, the size_list value, total area and quantity.
            ' An exception while filling a row is caught and ignored, and the loop goes on with
            ' the next item.
            For x As Integer = 0 To tno_list.Count - 1
                Try
                    ListView1.Items.Add(quality_list(x))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list(x))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list(x))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list(x))
                    ' The total area is the unit area times the summed quantity; for example 8.360
                    ' times 5 gives 41.8.
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list(x) * isu_qnty(x))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty(x))
                Catch ex As Exception
                End Try
            Next ' For x = 0 To tno_list.Count - 1
        Next 'For y = 0 To ord_list.Count - 1
        ' Calculate runs once, after the rows for every osno have been added.
        Calculate()
    End Function

End Class
