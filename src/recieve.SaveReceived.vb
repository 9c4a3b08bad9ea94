' Records a received consignment by walking each row of ListView2 and writing it to the MySQL
' tables through the form's shared connection `con`. For each row it inserts a received record,
' then stock rows in rawstock, finishingstock, finishedstock and carpetno, then adds the row
' quantity to sheetdetails.recqnty. It optionally updates weaving and commission rates.
' `seprateBale` hands its results back through the fields `int_firstBal` and `char_firstBal`, so
' each result is copied right after the call. `addStockParameters` fills the named parameters that
' all stock inserts share.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkfinsdstk As System.Windows.Forms.CheckBox
    Friend WithEvents chkwithtcno As System.Windows.Forms.CheckBox
    Friend WithEvents txttds As System.Windows.Forms.TextBox
    Friend WithEvents txtsec As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Saves every row of ListView2 in list order. It shows an error and returns False as soon as
    ''' the received insert or a rawstock insert fails. Rows handled before that point have already
    ''' been written. Failures in finishingstock, finishedstock and carpetno are swallowed.
    ''' </summary>
    Function saveRecieved() As Boolean
        Dim d, d1, d2, d4, d5 As String
        Dim siz, siz2 As String
        Dim intC() As Integer
        Dim c As Integer = 0
        Dim lst As New List(Of String)
        Dim str, str1 As String
        Dim num As Integer
        Dim add As Integer = 0
        ' add ends equal to the row count, so it is zero only for an empty list, which picks the
        ' warning message at the end.
        For i = 0 To ListView2.Items.Count - 1
            add = add + 1
            str1 = ListView2.Items.Item(i).SubItems(9).Text
            str = ListView2.Items.Item(i).SubItems(10).Text
            d = ListView2.Items.Item(i).SubItems(8).Text
            ' These blank defaults reach only the recieved insert. addStockParameters reads column
            ' 10 straight from the list, so a blank there is stored blank in the stock tables.
            If Trim(str1) = "" Then str1 = "0.00"
            If Trim(str) = "" Then str = "---"
            If Trim(d) = "" Then d = "0.000"

            ''---inserting recieved data
            Try
                ' The insert has no column list, so the sixteen values must stay in the recieved
                ' table's column order.
                d1 = "insert into recieved values(@id, @osno, @s17, @cno, @tno, @s13, @challan, @qnty, @str1, @str, @d, @s5, @dt, @s16, @tds, @sec)"
                Dim cs1 As New MySqlCommand(d1, con)
                cs1.Parameters.AddWithValue("@id", txtId.Text)
                cs1.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
                cs1.Parameters.AddWithValue("@s17", ListView2.Items.Item(i).SubItems(17).Text)
                cs1.Parameters.AddWithValue("@cno", ListView2.Items.Item(i).SubItems(1).Text)
                cs1.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
                cs1.Parameters.AddWithValue("@s13", ListView2.Items.Item(i).SubItems(13).Text)
                cs1.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                ' Column 0 (the item text) is the quantity. The same text becomes num below and is
                ' added to recqnty later.
                cs1.Parameters.AddWithValue("@qnty", ListView2.Items.Item(i).Text)
                cs1.Parameters.AddWithValue("@str1", str1)
                cs1.Parameters.AddWithValue("@str", str)
                cs1.Parameters.AddWithValue("@d", d)
                cs1.Parameters.AddWithValue("@s5", ListView2.Items.Item(i).SubItems(5).Text)
                cs1.Parameters.AddWithValue("@dt", dtpDate.Text)
                cs1.Parameters.AddWithValue("@s16", ListView2.Items.Item(i).SubItems(16).Text)
                cs1.Parameters.AddWithValue("@tds", txttds.Text)
                cs1.Parameters.AddWithValue("@sec", txtsec.Text)
                ' An error in this insert stops the save before this row's stock and quantity
                ' updates.
                cs1.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                Return False
            End Try

            ' The quantity text is converted to Integer implicitly. Non-numeric text throws here,
            ' outside any Try, and the exception leaves the function.
            num = ListView2.Items.Item(i).Text
            Dim d10, d11 As String
            d10 = ListView2.Items.Item(i).SubItems(1).Text
            d11 = ListView2.Items.Item(i).SubItems(12).Text

            ' Both calls return through the same shared fields, so the values from column 1 are
            ' copied into inbalf and cbalf before column 12 is passed in.
            seprateBale(d10)
            Dim inbalf As Integer = int_firstBal
            Dim cbalf As String
            cbalf = char_firstBal
            seprateBale(d11)
            Dim inbals As Integer = int_firstBal
            Dim cbals As String
            cbals = char_firstBal

            Dim d3 As String
            d3 = "No"

            ' Unchecked, each piece gets its own generated carpet number and its own set of stock
            ' rows. Checked, the row is saved once, using column 1 exactly as shown.
            If chkwithtcno.Checked = False Then

                ' Runs num times, so a quantity of 0 or less writes no stock rows for this row.
                For k = 0 To num - 1
                    If Not ListView2.Items.Item(i).SubItems(14).Text = " " Then
                        For n = 0 To lst.Count - 1
                            d3 = "No"
                        Next
                    End If

                    Dim carpetNo, dtase As String
                    Dim cmd As New MySqlCommand
                    ' Example: with prefix "A" and number 12, the first pass gives "A 12" and the
                    ' next gives "A 13". With an empty prefix, the Trim below turns " 12" into
                    ' "12".
                    carpetNo = cbalf & " " & inbalf
                    dtase = cbals & " " & inbals
                    ' When several sheetdetails rows match, the last siz read wins. When none
                    ' match, siz keeps its earlier value.
                    cmd = New MySqlCommand("select siz from sheetdetails where osno= @osno and tno= @tno", con)
                    cmd.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
                    cmd.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
                    Dim read As MySqlDataReader
                    read = cmd.ExecuteReader
                    While read.Read

                        siz = read.GetString(0)
                    End While
                    read.Close()
                    carpetNo = Trim(carpetNo)


                    ' Each stock table has its own Try. A failed rawstock insert shows the error and
                    ' stops the save, as a failed received insert does; a failure in the other
                    ' tables does not stop the inserts after it.
                    Try
                        ' The eighth stored value is '0' when the finished-stock box is checked
                        ' and '1' when it is not.
                        If chkfinsdstk.Checked = True Then
                            d1 = "insert into rawstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '0', @s7, @d3, @s10, @dt, @tno)"
                        Else
                            d1 = "insert into rawstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '1', @s7, @d3, @s10, @dt, @tno)"
                        End If
                        Dim cs2 As New MySqlCommand(d1, con)
                        addStockParameters(cs2, carpetNo, siz, d3)
                        cs2.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                        Return False
                    End Try

                    ''Saving Finished Stock
                    Try
                        If chkfinsdstk.Checked = True Then

                            d1 = "insert into finishingstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '0', @s7, @d3, @s10, @dt, @tno)"
                        Else
                            d1 = "insert into finishingstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '1', @s7, @d3, @s10, @dt, @tno)"
                        End If
                        Dim cs2 As New MySqlCommand(d1, con)
                        addStockParameters(cs2, carpetNo, siz, d3)
                        cs2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try


                    ''saving finished weaving stock
                    Try
                        If chkfinsdstk.Checked = True Then
                            ' finishedstock is written only when the finished-stock box is
                            ' checked, always with '1' in the eighth position.
                            d1 = "insert into finishedstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '1', @s7, @d3, @s10, @dt, @tno)"
                            Dim cs2 As New MySqlCommand(d1, con)
                            addStockParameters(cs2, carpetNo, siz, d3)
                            cs2.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                    End Try


                    Try
                        Dim d9 As Object
                        ' Errors here are ignored. If the table rejects a carpet number, the
                        ' remaining pieces are still saved.
                        d9 = "insert into carpetno values(@cno)"
                        Dim d91 As New MySqlCommand(d9, con)
                        d91.Parameters.AddWithValue("@cno", carpetNo)
                        d91.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try

                    dtase = Trim(dtase)
                    ' Advances both numbers so the next pass builds the next carpet number in
                    ' sequence.
                    inbalf = inbalf + 1
                    inbals = inbals + 1
                Next
            Else

                If Not ListView2.Items.Item(i).SubItems(14).Text = " " Then
                    For n = 0 To lst.Count - 1
                        d3 = "No"
                    Next
                End If

                Dim cmd1 As New MySqlCommand
                ' Uses siz2 rather than siz, so a size read in the per-piece branch does not carry
                ' into this one.
                cmd1 = New MySqlCommand("select siz from sheetdetails where osno= @osno and tno= @tno", con)
                cmd1.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
                cmd1.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
                Dim read2 As MySqlDataReader
                read2 = cmd1.ExecuteReader
                While read2.Read

                    siz2 = read2.GetString(0)
                End While
                read2.Close()

                Try
                    If chkfinsdstk.Checked = True Then
                        d1 = "insert into rawstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '0', @s7, @d3, @s10, @dt, @tno)"
                    Else
                        d1 = "insert into rawstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '1', @s7, @d3, @s10, @dt, @tno)"
                    End If
                    Dim cs2 As New MySqlCommand(d1, con)
                    ' Column 1 is used as the carpet number unchanged, with no splitting or
                    ' counting.
                    addStockParameters(cs2, ListView2.Items.Item(i).SubItems(1).Text, siz2, d3)
                    cs2.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Return False
                End Try

                ''Saving Finished Stock
                Try
                    If chkfinsdstk.Checked = True Then
                        d1 = "insert into finishingstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '0', @s7, @d3, @s10, @dt, @tno)"
                    Else
                        d1 = "insert into finishingstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, '1', @s7, @d3, @s10, @dt, @tno)"
                    End If
                    Dim cs2 As New MySqlCommand(d1, con)
                    addStockParameters(cs2, ListView2.Items.Item(i).SubItems(1).Text, siz2, d3)
                    cs2.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                ''saving finished weaving stock
                Try
                    If chkfinsdstk.Checked = True Then
                        ' In place of the fixed '1', this row stores num, the row's whole
                        ' quantity, because one row stands for every piece.
                        d1 = "insert into finishedstock values(@osno, @cno, @qlty, @design, @siz, @s4, @s6, @num, @s7, @d3, @s10, @dt, @tno)"
                        Dim cs2 As New MySqlCommand(d1, con)
                        addStockParameters(cs2, ListView2.Items.Item(i).SubItems(1).Text, siz2, d3)
                        cs2.Parameters.AddWithValue("@num", num)
                        cs2.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                End Try

                Try
                    Dim d9 As Object
                    d9 = "insert into carpetno values(@cno)"
                    Dim d91 As New MySqlCommand(d9, con)
                    d91.Parameters.AddWithValue("@cno", ListView2.Items.Item(i).SubItems(1).Text)
                    d91.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If


            ''*****for Bill**checking budle wise**
            d = "select recqnty from sheetdetails where osno=@osno and tno=@tno"
            ' Reads the quantity already received for this osno and tno so the new quantity can be
            ' added to it.
            Dim cs7 As New MySqlCommand(d, con)
            cs7.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
            cs7.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
            Dim read1 As MySqlDataReader
            read1 = cs7.ExecuteReader
            Dim br As Integer
            Try
                ' The result of Read is not checked. With no matching row, or a null recqnty, the
                ' conversion throws, and Finally still closes the reader.
                read1.Read()
                br = read1.GetValue(0)
            Finally
                read1.Close()
            End Try
            ' Example: stored recqnty 10 and row quantity "4" give 14, which is written back as
            ' the string "14".
            br = br + ListView2.Items.Item(i).Text

            ''saving rec qnty 
            d1 = "update sheetdetails set recqnty=@br where osno=@osno and tno=@tno"
            Dim cs3 As New MySqlCommand(d1, con)
            cs3.Parameters.AddWithValue("@br", CStr(br))
            cs3.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
            cs3.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
            cs3.ExecuteNonQuery()


            ' When CheckBox5 is checked, the row's rates also overwrite the master rate record.
            If CheckBox5.Checked = True Then

                '*****weaving rate updated
                Dim weaving As Decimal = 0
                Dim comsn As Decimal = 0
                Dim osno1 As String = ""
                Dim qlty As String = ""
                Dim dsn As String = ""
                Dim d93 As String

                ' Columns 18 and 19 are converted to Decimal implicitly, so non-numeric text
                ' throws here.
                weaving = ListView2.Items.Item(i).SubItems(18).Text
                comsn = ListView2.Items.Item(i).SubItems(19).Text
                osno1 = ListView2.Items.Item(i).SubItems(15).Text
                qlty = ListView2.Items.Item(i).SubItems(2).Text
                dsn = ListView2.Items.Item(i).SubItems(3).Text
                ' The record is matched on the form's id and slip number together with the row's
                ' osno, quality and design. With no match, nothing is updated.
                d93 = "update isumasterrate set weavingrate = @weaving, comission = @comsn where osno=@osno and id=@id and slipno=@slipno and qlty=@qlty and design=@design"
                Dim cs93 As Object
                cs93 = New MySqlCommand(d93, con)
                cs93.Parameters.AddWithValue("@weaving", weaving)
                cs93.Parameters.AddWithValue("@comsn", comsn)
                cs93.Parameters.AddWithValue("@osno", osno1)
                cs93.Parameters.AddWithValue("@id", txtId.Text)
                cs93.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cs93.Parameters.AddWithValue("@qlty", qlty)
                cs93.Parameters.AddWithValue("@design", dsn)
                cs93.ExecuteNonQuery
            End If

        Next

        ' No value is returned on this path, so the function's default result, False, comes back
        ' after a successful save too.
        If add = 0 Then
            MsgBox("No data found to save, please Add data in the List first.", MsgBoxStyle.Exclamation, "Add Data")
        Else
            MsgBox("Data saved successfully.", MsgBoxStyle.Information, "Saved")

        End If

    End Function

    Private Sub addStockParameters(ByVal cmd As MySqlCommand, ByVal cno As String, ByVal siz As String, ByVal d3 As String)
        cmd.Parameters.AddWithValue("@osno", ListView2.Items.Item(i).SubItems(15).Text)
        cmd.Parameters.AddWithValue("@cno", cno)
        cmd.Parameters.AddWithValue("@qlty", ListView2.Items.Item(i).SubItems(2).Text)
        cmd.Parameters.AddWithValue("@design", ListView2.Items.Item(i).SubItems(3).Text)
        cmd.Parameters.AddWithValue("@siz", siz)
        cmd.Parameters.AddWithValue("@s4", ListView2.Items.Item(i).SubItems(4).Text)
        cmd.Parameters.AddWithValue("@s6", ListView2.Items.Item(i).SubItems(6).Text)
        cmd.Parameters.AddWithValue("@s7", ListView2.Items.Item(i).SubItems(7).Text)
        cmd.Parameters.AddWithValue("@d3", d3)
        ' This reads column 10 raw, without the "---" default that the received insert applies.
        cmd.Parameters.AddWithValue("@s10", ListView2.Items.Item(i).SubItems(10).Text)
        cmd.Parameters.AddWithValue("@dt", dtpDate.Text)
        cmd.Parameters.AddWithValue("@tno", ListView2.Items.Item(i).SubItems(11).Text)
    End Sub


End Class
