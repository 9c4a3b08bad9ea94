' Fills ListView4 with received-goods rows whose receive dates fall inside the Datfrom–Datto
' range, optionally narrowed by the id and order-sheet selections. It first collects the distinct
' dates in range and orders them with CheckGreaterMonth, then reads the received rows for each
' date in that order. Each row is enriched with area, quality, material amounts, weaving rate and
' street through a second connection, con1. The main connection con is never opened here, so it
' must already be open; con1 is opened and closed once for each lookup block.
Imports MySql.Data.MySqlClient
Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Public Function lod_weav_data2()
        Dim ds3 As New List(Of String)
        ' All four lists are cleared and only ListView4 is shown, because this method writes its
        ' rows to ListView4 by position.
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()

        ListView1.Visible = False
        ListView2.Visible = False
        ListView3.Visible = False
        ListView4.Visible = True


        Dim cmd3, cmd31 As New MySqlCommand
        Dim rd3 As MySqlDataReader
        Dim count2 As Integer = 0
        Dim a As String = ""

        Dim query3 As String
        ' The four branches cover every combination of an empty or filled id and order-sheet box,
        ' so query3 is always assigned.
        If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then

            query3 = "select distinct(recdate) from recieved"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
            query3 = "select distinct(recdate) from recieved where id=@id"
        ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
            query3 = "select distinct(recdate) from recieved where osno=@osno"
        ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
            query3 = "select distinct(recdate) from recieved where osno=@osno and id=@id "
        End If

        cmd3 = New MySqlCommand(query3, con)
        ' Both parameters are always bound, so whichever query form was chosen finds the
        ' placeholders it uses.
        cmd3.Parameters.AddWithValue("@id", cmbid.Text)
        cmd3.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        rd3 = cmd3.ExecuteReader

        Do While rd3.Read
            ' A date is kept only when CheckGreaterMonth returns True both from Datfrom to the
            ' date and from the date to Datto.
            If CheckGreaterMonth(Me.Datfrom.Text, rd3.GetValue(0)) = True And CheckGreaterMonth(rd3.GetValue(0), Me.Datto.Text) = True Then
                ds3.Add(rd3.GetString(0))
            End If
        Loop
        rd3.Close()
        Dim pass1, pass2 As Integer
        ' Bubble sort: an adjacent pair is swapped whenever CheckGreaterMonth(earlier, later) is
        ' not True. Count-1 passes, each one shorter than the last, leave every adjacent pair
        ' ordered, and an empty or single-item list skips the loops.
        For pass1 = 1 To ds3.Count - 1
            For pass2 = 1 To ds3.Count - pass1
                If CheckGreaterMonth(ds3.Item(pass2 - 1), ds3.Item(pass2)) = True Then
                Else
                    Dim ttt As String = ds3.Item(pass2)
                    ds3.Item(pass2) = ds3.Item(pass2 - 1)
                    ds3.Item(pass2 - 1) = ttt
                End If
            Next
        Next
        ' count2 is the index of the next ListView4 item and runs across all dates. It stays
        ' correct only because each row adds exactly one item.
        count2 = 0
        Dim j As Integer = 0
        For j = 0 To ds3.Count - 1
            Dim query4 As String
            ' This uses the same four filter combinations as query3, with the receive date added
            ' so that the rows come back one date at a time.
            If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                query4 = "select * from recieved where recdate=@recdate"
            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                query4 = "select * from recieved where id=@id and recdate=@recdate"
            ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                query4 = "select * from recieved where osno=@osno and recdate=@recdate"
            ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                query4 = "select * from recieved where osno=@osno and id=@id and recdate=@recdate"
            End If
            Dim issuetotal As Decimal = 0
            Dim ptrs As Integer = 0
            cmd3 = New MySqlCommand(query4, con)
            cmd3.Parameters.AddWithValue("@id", cmbid.Text)
            cmd3.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
            cmd3.Parameters.AddWithValue("@recdate", ds3.Item(j))
            rd3 = cmd3.ExecuteReader
            ' Finally closes the per-date reader even when a row throws; the exception itself
            ' still propagates out of the method.
            Try
            Do While rd3.Read
                Dim sumamount As Decimal = 0
                Dim totalweavingwages As Decimal = 0
                Dim totalislength As Decimal = 0
                totalislength = rd3.GetString(8)
                issuetotal = rd3.GetString(10)
                ' Fixed column layout: text from field 12, sub-items 1–4 from fields 0, street, 2
                ' and 3, then blanks for quality and type at 5–6, size at 7, issue total at 8,
                ' pieces at 9, area times pieces at 10, and zero-filled material columns 11–15.
                ListView4.Items.Add(rd3.GetString(12))
                ListView4.Items(count2).SubItems.Add(rd3.GetString(0))
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add(rd3.GetString(2))
                ListView4.Items(count2).SubItems.Add(rd3.GetString(3))
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add(rd3.GetString(11))
                ListView4.Items(count2).SubItems.Add(issuetotal)
                ptrs = rd3.GetValue(7)
                ListView4.Items(count2).SubItems.Add(ptrs)
                ' Unit code M selects Meter and Y selects Yard; F and any other code fall back to
                ' Feet.
                If rd3.GetString(13) = "M" Then
                    calculateArea(rd3.GetString(11), "Meter")
                ElseIf rd3.GetString(13) = "Y" Then
                    calculateArea(rd3.GetString(11), "Yard")
                ElseIf rd3.GetString(13) = "F" Then
                    calculateArea(rd3.GetString(11), "Feet")
                Else
                    calculateArea(rd3.GetString(11), "Feet")
                End If
                ' calculateArea leaves its result in cAREA. For example, a cAREA of 2.5 gives a =
                ' "2.50", and with ptrs = 4 column 10 shows 10.
                a = Format(cAREA, "0.00")

                ListView4.Items(count2).SubItems.Add((CDbl(a) * ptrs))
                ListView4.Items(count2).SubItems.Add("0.00")
                ListView4.Items(count2).SubItems.Add("0.00")
                ListView4.Items(count2).SubItems.Add("0.00")
                ListView4.Items(count2).SubItems.Add("0.00")
                ListView4.Items(count2).SubItems.Add("0.00")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add(Format(totalislength, "0.00"))
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                ListView4.Items(count2).SubItems.Add("")
                Dim wquality As String = ""
                Dim wtype As String = ""
                Dim q1 As String
                Dim rd As MySqlDataReader
                Try
                    con1.Open()
                    Dim cottonamt As String = Nothing
                    Dim katiamt As String = Nothing
                    Dim silkamt As String = Nothing
                    ' Only the first issue-detail row is used because of the Exit Do. It supplies
                    ' the quality for column 5 and the "type - detail" text for column 6.
                    q1 = "select * from isudetails where osno=@osno and wf=@wf order by ph, wp"
                    cmd31 = New MySqlCommand(q1, con1)
                    cmd31.Parameters.AddWithValue("@osno", rd3.GetString(1))
                    cmd31.Parameters.AddWithValue("@wf", rd3.GetString(4))
                    rd = cmd31.ExecuteReader
                    Do While rd.Read
                        ListView4.Items(count2).SubItems.Item(5).Text = rd.GetString(3)
                        ListView4.Items(count2).SubItems(6).Text = rd.GetString(4) & " - " & rd.GetString(5)
                        wtype = rd.GetString(4)
                        Exit Do
                    Loop
                    rd.Close()
                    q1 = "select * from materialsetting2 where quality=@quality"
                    cmd31 = New MySqlCommand(q1, con1)
                    ' The material settings are looked up by the quality just written to column 5.
                    ' If no issue detail matched, that column stays blank.
                    cmd31.Parameters.AddWithValue("@quality", ListView4.Items(count2).SubItems(5).Text)
                    rd = cmd31.ExecuteReader
                    Do While rd.Read
                        wtype = ""
                        wtype = rd.GetString(2)
                        ' Like patterns without wildcards match whole words. Each material type
                        ' writes rate times area times pieces into its own column, 11 to 15; for
                        ' example, a rate of 3 with a = 2.50 and 4 pieces gives 30.
                        If wtype Like "KATI" Or wtype Like "WOOL" = True Then
                            ListView4.Items(count2).SubItems.Item(11).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                            ' The kati, silk and cotton amounts are kept for the CheckBox1
                            ' adjustment below.
                            katiamt = ListView4.Items(count2).SubItems(11).Text
                        ElseIf wtype Like "THARRI" Or wtype Like "THURRY" Then
                            ListView4.Items(count2).SubItems.Item(12).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                        ElseIf wtype Like "TANA" Then
                            ListView4.Items(count2).SubItems.Item(13).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                        ElseIf wtype Like "SILK" Then
                            ListView4.Items(count2).SubItems.Item(14).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                            silkamt = ListView4.Items(count2).SubItems(14).Text
                        ElseIf wtype Like "COTTAN" Or wtype Like "SOOT" Then
                            ListView4.Items(count2).SubItems.Item(15).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                            cottonamt = ListView4.Items(count2).SubItems(15).Text
                        End If
                        ' When CheckBox1 is ticked, column 11 is recomputed on each material row
                        ' as the issue total minus the cotton and silk amounts. If that conversion
                        ' throws, it reverts to the rate-based kati amount.
                        If CheckBox1.Checked = True Then
                            Try
                                ListView4.Items(count2).SubItems(11).Text = Convert.ToDouble(issuetotal) - cottonamt - silkamt
                            Catch ex As Exception
                                ListView4.Items(count2).SubItems(11).Text = (CDbl(rd.GetString(4)) * a * ptrs)
                            End Try
                        End If
                    Loop
                    rd.Close()

                    ' The weaving rate is matched by quality, slip number (column 3) and id
                    ' (column 1). When several distinct rates exist, the last one read wins.
                    q1 = "select distinct(weavingrate) from isumasterrate where qlty=@qlty and slipno=@slipno and id=@id"
                    cmd31 = New MySqlCommand(q1, con1)
                    cmd31.Parameters.AddWithValue("@qlty", ListView4.Items(count2).SubItems(5).Text)
                    cmd31.Parameters.AddWithValue("@slipno", ListView4.Items(count2).SubItems(3).Text)
                    cmd31.Parameters.AddWithValue("@id", ListView4.Items(count2).SubItems(1).Text)
                    rd = cmd31.ExecuteReader
                    Do While rd.Read
                        ListView4.Items(count2).SubItems.Item(16).Text = rd.GetString(0)
                    Loop
                    sumamount = 0
                    totalweavingwages = Format((a * CDbl(ListView4.Items(count2).SubItems(16).Text) * ptrs) - Convert.ToDouble(totalislength) - Convert.ToDouble(sumamount), "0.00")
                    ' Column 17 holds area times weaving rate times pieces; for example, a = 2.50,
                    ' rate 5 and 4 pieces give 50.00. CDbl of column 16 fails when no rate was
                    ' found, which sends control to the Catch block.
                    ListView4.Items(count2).SubItems.Item(17).Text = Format((a * CDbl(ListView4.Items(count2).SubItems(16).Text) * ptrs), "0.00")
                    ListView4.Items(count2).SubItems.Item(18).Text = ""
                    rd.Close()


                    con1.Close()
                Catch ex As Exception
                    rd.Close()
                    con1.Close()
                End Try


                Try
                    con1.Open()
                    ' The street comes from the contractor whose cid equals the id in column 1. If
                    ' several streets are found, the last one read is shown.
                    q1 = "select distinct(street) from contractor where cid=@cid"
                    cmd31 = New MySqlCommand(q1, con1)
                    cmd31.Parameters.AddWithValue("@cid", ListView4.Items(count2).SubItems(1).Text)
                    rd = cmd31.ExecuteReader
                    Do While rd.Read
                        ListView4.Items(count2).SubItems.Item(2).Text = rd.GetString(0)
                    Loop
                    rd.Close()
                    con1.Close()
                Catch ex As Exception
                    rd.Close()
                    con1.Close()
                End Try
                ' This advances to the next item index only after every lookup for the row has
                ' run, whether or not it succeeded.
                count2 = count2 + 1
            Loop
            Finally
                rd3.Close()
            End Try
        Next
    End Function


End Class
