Imports MySql.Data.MySqlClient
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    Public Function printfinIssueOrder1() As Boolean
        Dim contaddr, pchara, Issdate, Deldate, pkachi, mapno, dat1, contname, osno, pbest As String
        Dim co As Boolean = False
        Dim no As String
        Dim area As List(Of Decimal)
        Dim bal As Decimal
        Dim color As List(Of String)
        Dim cnt As Integer
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim buyercode As String
        Dim rw As Integer
        Dim design As List(Of String)
        Dim found As Boolean
        Dim v, w As Integer
        Dim mat As List(Of String)
        Dim tquan As List(Of Decimal)
        Dim tcolor, tdesign, tmat, tquality, tsubmat As List(Of String)
        Dim saverow As Integer
        Dim contph As String
        Dim quality As New List(Of String)
        design = New List(Of String)
        color = New List(Of String)
        area = New List(Of Decimal)
        Dim matqty As List(Of Decimal)
        Dim str, str1, str2, str3 As String
        Dim dr, dr1, dr2 As MySqlDataReader
        Dim submat As List(Of String)
        Dim totalarea As Double
        Dim totdiff, totcred, totIss As Decimal
        Dim tno As Integer
        Dim sumarea, totalarea2 As Decimal
        Dim totalqty As Integer = 0
        totalarea2 = 0
        Dim totalrequired As Decimal
        totalrequired = 0
        totIss = 0
        totcred = 0
        totdiff = 0
        bal = 0
        no = 0
        Dim App As New Microsoft.Office.Interop.Excel.Application()
        Dim wbk As Microsoft.Office.Interop.Excel.Workbook = App.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\issurder.xls.")
        Dim sheet1 As Microsoft.Office.Interop.Excel.Worksheet
        sheet1 = wbk.Worksheets("sheet1")
        sheet1.Cells(1, 1) = CompanyNam
        sheet1.Cells(2, 1) = CompanyAddress1
        sheet1.Cells(6, 2) = " " & cmbchallan.Text

        Dim cmd3, cmd4, cmd5 As MySqlCommand
        Dim str4, str5, str6, str7 As String
        Dim dr3, dr4, dr5 As MySqlDataReader
        Dim cmd6 As MySqlCommand
        Dim str8 As String
        Dim dr6 As MySqlDataReader
        Dim cmd7 As MySqlCommand
        Dim dr7 As MySqlDataReader
        Dim sumqty, credqty As Decimal
        Dim i As Integer
        Dim issqty As Decimal
        Dim cmd8 As MySqlCommand
        Dim str9 As String
        Dim dr8 As MySqlDataReader
        Dim cmd9 As MySqlCommand
        Dim str10 As String
        Dim dr9 As MySqlDataReader

        str = "select dat,dd,osno from issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            Issdate = dr.GetString(0)
            Deldate = dr.GetString(1)
            osno = dr.GetString(2)
        End While
        sheet1.Cells(6, 7) = "Isu.Date: " & Issdate
        sheet1.Cells(6, 4) = "Order No: " & osno
        sheet1.Cells(7, 7) = "Del.Date: " & Deldate
        dr.Close()

        str1 = "select buyercode from ordersheet where osno=@osno"
        cmd1 = New MySqlCommand(str1, con)
        cmd1.Parameters.AddWithValue("@osno", osno)
        dr1 = cmd1.ExecuteReader
        While dr1.Read
        End While
        buyercode = dr1.GetString(0)
        dr1.Close()

        str2 = "select street,mobile,nam from contractor where Cid=@cid"
        cmd2 = New MySqlCommand(str2, con)
        cmd2.Parameters.AddWithValue("@cid", cmbid.Text)
        dr2 = cmd2.ExecuteReader
        While dr2.Read
            contaddr = dr2.GetString(0)
            contph = dr2.GetString(1)
            contname = dr2.GetString(2)
        End While
        sheet1.Cells(7, 2) = " " & contname
        sheet1.Cells(8, 2) = contaddr
        dr2.Close()
        dr.Close()

        str = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        dr = cmd.ExecuteReader
        rw = 13
        mat = New List(Of String)
        submat = New List(Of String)
        matqty = New List(Of Decimal)
        cnt = 0
        totalarea = 0
        While dr.Read
            tno = CInt(dr.GetString(1))
            osno = dr.GetString(0)
            con1.Open()
            If RadioButton6.Checked Then
                str5 = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else
                str5 = "select quality, ph, wp from isudetails where osno=@osno and  wf=" & tno & " and  slipno=@slipno"
            End If
            cmd4 = New MySqlCommand(str5, con1)
            cmd4.Parameters.AddWithValue("@osno", dr.GetString(0))
            cmd4.Parameters.AddWithValue("@tno", dr.GetString(1))
            cmd4.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            dr4 = cmd4.ExecuteReader
            totalqty = 0
            While dr4.Read
            End While
            sheet1.Cells(rw, 1) = "'" & dr4.GetString(0)
            sheet1.Cells(rw, 2) = "'" & dr4.GetString(1)
            sheet1.Cells(rw, 3) = dr4.GetString(2)
            sheet1.Cells(rw, 4) = dr.GetString(6)
            sheet1.Cells(rw, 5) = dr.GetString(2)
            totalqty = totalqty + dr.GetValue(2)
            If dr.GetValue(3) = "M" Then
                calculateArea(dr.GetString(6), "Meter")
                no = "Sq.Meter"
            ElseIf dr.GetValue(3) = "F" Then
                calculateArea(dr.GetString(6), "Feet")
                no = "Sq.Feet"
            ElseIf dr.GetValue(3) = "Y" Then
                calculateArea(dr.GetString(6), "Yard")
                no = "Sq.Yard"
            ElseIf dr.GetValue(3) = "I" Then
                calculateArea(dr.GetString(6), "Inch")
                no = "Sq.Feet"
            ElseIf dr.GetValue(3) = "P" Then
                calculateArea(dr.GetString(6), "Piece")
            End If
            sheet1.Cells(rw, 6) = CStr(CDbl(dr.GetString(2)) * CDbl(cAREA)) & " " & no
            totalarea += CDbl(cAREA) * dr.GetDouble(2)
            totalarea2 = totalarea2 + CDbl(dr.GetString(2)) * cAREA

            con2.Open()
            str4 = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
            cmd3 = New MySqlCommand(str4, con2)
            cmd3.Parameters.AddWithValue("@quality", dr4.GetString(0))
            cmd3.Parameters.AddWithValue("@design", dr4.GetString(1))
            cmd3.Parameters.AddWithValue("@color", dr4.GetString(2))
            dr3 = cmd3.ExecuteReader
            While dr3.Read
                cnt = cnt + 1
            End While
            dr3.Close()

            If CheckBox6.Checked Then
                str6 = "select quantity,material,submaterial from materialsetting where quality=@quality"
            Else
                str6 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
            End If
            cmd5 = New MySqlCommand(str6, con2)
            cmd5.Parameters.AddWithValue("@quality", dr4.GetString(0))
            cmd5.Parameters.AddWithValue("@design", dr4.GetString(1))
            cmd5.Parameters.AddWithValue("@color", dr4.GetString(2))
            dr5 = cmd5.ExecuteReader
            While dr5.Read
                mat.Add(dr5.GetString(1))
                submat.Add(dr5.GetString(2))
            End While
            dr5.Close()
            con2.Close()

            sheet1.Cells(rw, 7) = "'" & dr.GetString(4) & "-" & dr.GetString(5) & " / " & buyercode

            Try
                con2.Open()
                str8 = "select * from orderoptions where osno=@osno and tno=@tno"
                cmd6 = New MySqlCommand(str8, con2)
                cmd6.Parameters.AddWithValue("@osno", dr.GetString(0))
                cmd6.Parameters.AddWithValue("@tno", dr.GetString(1))
                dr6 = cmd6.ExecuteReader
                While dr6.Read
                    pbest = dr6.GetString(2)
                    pkachi = dr6.GetString(3)
                    pchara = dr6.GetString(4)
                    Exit While
                End While
                dr6.Close()
                con2.Close()
            Catch ex As Exception
                con2.Close()
            End Try

            con2.Open()
            str7 = "select mapno,dat from mapno where id=@id and slipno=@slipno"
            cmd5 = New MySqlCommand(str7, con2)
            cmd5.Parameters.AddWithValue("@id", cmbid.Text)
            cmd5.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            dr5 = cmd5.ExecuteReader
            Try
                While dr5.Read
                End While
                Try
                    mapno = dr5.GetString(0)
                    dat1 = dr5.GetString(1)
                Catch ex1 As Exception
                End Try
                dr5.Close()
                con2.Close()
            Catch ex2 As Exception
                con2.Close()
                dr5.Close()
            End Try

            rw = rw + 1
            quality.Add(dr4.GetString(0))
            design.Add(dr4.GetString(1))
            color.Add(dr4.GetString(2))
            area.Add(CDbl(dr.GetString(2)) * CDbl(cAREA))
            dr4.Close()
            con1.Close()
        End While
        dr.Close()

        tdesign = New List(Of String)
        tquality = New List(Of String)
        tcolor = New List(Of String)
        tquan = New List(Of Decimal)
        sumarea = 0
        found = False
        For v = 0 To design.Count - 1
            If v = 0 Then
                tdesign.Add(design(v))
                tquality.Add(quality(v))
                tcolor.Add(color(v))
                For w = 0 To area.Count - 1
                    If design(v) = design(w) And color(v) = color(w) And quality(v) = quality(w) Then sumarea = sumarea + area(w)
                Next
                tquan.Add(sumarea)
            Else
                For w = 0 To tdesign.Count - 1
                    If tdesign(w) = design(v) And tcolor(w) = color(v) And tquality(w) = quality(v) Then found = True
                Next
                If Not found Then
                    For w = 0 To area.Count - 1
                        If design(v) = design(w) And color(v) = color(w) And quality(v) = quality(w) Then sumarea = sumarea + area(w)
                    Next
                    tdesign.Add(design(v))
                    tquality.Add(quality(v))
                    tcolor.Add(color(v))
                    tquan.Add(sumarea)
                End If
            End If
            found = False
            sumarea = 0
        Next

        sheet1.Cells(rw + 1, 1) = "Required Yarn / Raw Materials ->"
        tmat = New List(Of String)
        tsubmat = New List(Of String)
        mat.Clear()
        submat.Clear()
        matqty.Clear()
        For w = 0 To tdesign.Count - 1
            Try
                con3.Open()
            Catch ex As Exception
            End Try
            If CheckBox6.Checked Then
                str3 = "select quantity,material,submaterial from materialsetting where quality=@quality"
            Else
                str3 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
            End If
            cmd7 = New MySqlCommand(str3, con3)
            cmd7.Parameters.AddWithValue("@quality", tquality(w))
            cmd7.Parameters.AddWithValue("@design", tdesign(w))
            cmd7.Parameters.AddWithValue("@color", tcolor(w))
            dr7 = cmd7.ExecuteReader
            While dr7.Read
                mat.Add(dr7.GetString(1))
                submat.Add(dr7.GetString(2))
                matqty.Add(CDbl(dr7.GetString(0)) * CDbl(tquan(w)))
            End While
            dr7.Close()
            con3.Close()
        Next

        tquan.Clear()
        For v = 0 To mat.Count - 1
            sumqty = 0
            sumqty = 0
            found = False
            If v = 0 Then
                tmat.Add(mat(v))
                tsubmat.Add(submat(v))
                For w = 0 To mat.Count - 1
                    If mat(v) = mat(w) And submat(v) = submat(w) Then sumqty = sumqty + matqty(w)
                Next
                tquan.Add(sumqty)
                sumqty = 0
            Else
                sumqty = 0
                For w = 0 To tmat.Count - 1
                    If tmat(w) = mat(v) And tsubmat(w) = submat(v) Then found = True
                Next
                If Not found Then
                    For w = 0 To mat.Count - 1
                        If mat(v) = mat(w) And submat(v) = submat(w) Then sumqty = sumqty + matqty(w)
                    Next
                    tmat.Add(mat(v))
                    tsubmat.Add(submat(v))
                    tquan.Add(sumqty)
                End If
            End If
            sumqty = 0
            found = False
        Next

        saverow = 0
        sheet1.Cells(rw + 3, 1) = "Item"
        sheet1.Cells(rw + 3, 2) = "SubItem"
        sheet1.Cells(rw + 3, 3) = "Req.Qnty"
        sheet1.Cells(rw + 3, 4) = "Iss.Qnty"
        sheet1.Cells(rw + 3, 5) = "Cr.Qnty"
        sheet1.Cells(rw + 3, 6) = "Bal.Qnty"
        saverow = rw
        sheet1.Cells(rw + 3, 7) = "Paugaji- " & pbest
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Kaichi- " & pkachi
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Chara - " & pchara
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Khatti-"
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Ply -"
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Map No - " & mapno
        rw = rw + 1
        sheet1.Cells(rw + 3, 7) = "Date - " & dat1
        rw = saverow
        rw = rw + 1

        For i = 0 To tmat.Count - 1
            tquan(i) = CDec(Format(tquan(i), "0.000"))
            sheet1.Cells(rw + 3, 1) = " " & tmat(i)
            sheet1.Cells(rw + 3, 2) = " " & tsubmat(i)
            sheet1.Cells(rw + 3, 3) = tquan(i)
            issqty = 0
            Try
                str9 = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno and id=@id"
                cmd8 = New MySqlCommand(str9, con)
                cmd8.Parameters.AddWithValue("@material", tmat(i))
                cmd8.Parameters.AddWithValue("@submaterial", tsubmat(i))
                cmd8.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                cmd8.Parameters.AddWithValue("@id", cmbid.Text)
                dr8 = cmd8.ExecuteReader
                While dr8.Read
                    Try
                        issqty = issqty + CDbl(dr8.GetString(0))
                    Catch ex1 As Exception
                    End Try
                End While
                dr8.Close()
                issqty = CDec(Format(issqty, "0.000"))
                sheet1.Cells(rw + 3, 4) = issqty
            Catch ex As Exception
            End Try

            credqty = 0
            Try
                str10 = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan and id=@id"
                cmd9 = New MySqlCommand(str10, con)
                cmd9.Parameters.AddWithValue("@material", tmat(i))
                cmd9.Parameters.AddWithValue("@submaterial", tsubmat(i))
                cmd9.Parameters.AddWithValue("@challan", cmbchallan.Text)
                cmd9.Parameters.AddWithValue("@id", cmbid.Text)
                dr9 = cmd9.ExecuteReader
                While dr9.Read
                    Try
                        credqty = credqty + CDbl(dr9.GetString(0))
                    Catch ex1 As Exception
                    End Try
                End While
                dr9.Close()
                credqty = CDec(Format(credqty, "0.000"))
                bal = tquan(i) - issqty + credqty
                sheet1.Cells(rw + 3, 5) = credqty
                sheet1.Cells(rw + 3, 6) = bal
            Catch ex As Exception
            End Try

            totalrequired = totalrequired + tquan(i)
            totIss = totIss + issqty
            totcred = totcred + credqty
            totdiff = totdiff + bal
            rw = rw + 1
        Next

        sheet1.Cells(rw + 3, 1) = "------------"
        sheet1.Cells(rw + 3, 2) = "------------"
        sheet1.Cells(rw + 3, 3) = "------------"
        sheet1.Cells(rw + 3, 4) = "------------"
        sheet1.Cells(rw + 3, 5) = "------------"
        sheet1.Cells(rw + 3, 6) = "------------"
        rw = rw + 1
        sheet1.Cells(rw + 3, 2) = "Total "
        sheet1.Cells(rw + 3, 3) = totalrequired
        sheet1.Cells(rw + 3, 4) = totIss
        sheet1.Cells(rw + 3, 5) = totcred
        sheet1.Cells(rw + 3, 6) = totdiff
        rw = rw + 4
        sheet1.Cells(rw, 1) = "Important Warning :"
        rw = rw + 1
        sheet1.Cells(rw, 1) = "-> Use of child labour is strictly prohibited."
        rw = rw + 1
        sheet1.Cells(rw, 1) = "-> Loom owner must pay minimum wages to the work man."
        rw = rw + 1
        sheet1.Cells(rw, 1) = "-> Carpet should be strictly as per the design & directions provided."
        rw = rw + 2
        sheet1.Cells(rw, 1) = "Remarks : IF ORDER WILL BE DELAYED BY 15 DAYS, RS 125/SQ.YARD WILL BE DEDUCTED"
        rw = rw + 1
        sheet1.Cells(rw, 1) = "Yarn will be issued within 3 days."
        rw = rw + 3
        sheet1.Cells(rw, 1) = "Sign. of Contracter"
        sheet1.Cells(rw, 3) = "Sign. of Garanter"
        sheet1.Cells(rw, 6) = "For " & CompanyNam
        App.Application.Visible = True
        Try
            wbk.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ issurder-_" & Format(Now, "d_M_yyyy H_m"), , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
            releaseObject(App)
            releaseObject(wbk)
            releaseObject(sheet1)
        Catch ex As Exception
            releaseObject(App)
            releaseObject(wbk)
            releaseObject(sheet1)
        End Try
        Return co
    End Function
End Class
