' Rebuilds the sort_carpetno table from the bale numbers in finishedstock that match the search
' boxes on the form. The method first selects the distinct bale numbers, filtered by whichever of
' the five combo boxes hold text, and reads them all into a list. It closes the reader before any
' other command runs on the shared connection con. It then deletes every row of sort_carpetno and
' inserts one row per bale, holding the bale number, its leading text and its trailing number. Any
' database failure reaches the caller.
Imports MySql.Data.MySqlClient
Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every command runs on con, which must already be open. No transaction is used, so the delete
    ''' and any inserts made before a failure stay in the table.
    ''' </summary>
    Function split_carpertno()
        Dim tempstr As New List(Of String)
        Dim dgnstr As String = ""
        Dim numstr As String = ""
        Dim q As String
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim lott_no As String
        Dim length As Integer
        Dim startpos As Integer
        Dim num As Long = 0
        Dim i As Integer
        tempstr = New List(Of String)
        ' Each branch adds a condition only for the boxes that hold text, so an empty box puts no
        ' filter on its column. For example, with only quality and color filled, the
        ' quality-and-color query is chosen.
        If cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where osno =@osno"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where design =@design"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where color =@color"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where design =@design and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and color =@color"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and color =@color and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and siz =@siz"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where design =@design and color =@color"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            q = "select distinct(baleno) from finishedstock where quality =@quality and design =@design"
        Else
            q = "select distinct(baleno) from finishedstock where 1=1"
            If cmbosno.Text <> "" Then q &= " and osno =@osno"
            If cmbqlty.Text <> "" Then q &= " and quality =@quality"
            If cmbdgn.Text <> "" Then q &= " and design =@design"
            If cmbcolor.Text <> "" Then q &= " and color =@color"
            If cmbsize.Text <> "" Then q &= " and siz =@siz"
        End If
        cmd = New MySqlCommand(q, con)
        ' All five parameters are bound whatever query was chosen, so each branch finds the ones
        ' it names. The box texts are compared exactly as typed.
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        cmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
        cmd.Parameters.AddWithValue("@design", cmbdgn.Text)
        cmd.Parameters.AddWithValue("@color", cmbcolor.Text)
        cmd.Parameters.AddWithValue("@siz", cmbsize.Text)
        reader = cmd.ExecuteReader
        Try
            Do While reader.Read
                ' A null baleno makes GetString throw; the handler below closes the reader and
                ' rethrows.
                tempstr.Add(reader.GetString(0))
            Loop
            ' The reader is closed on both paths because the connection cannot run the delete and
            ' inserts below while a reader is still open on it. A read failure is passed on to the
            ' caller.
            reader.Close()
        Catch ex As Exception
            reader.Close()
            Throw
        End Try
        Try
            Dim query_del As String
            Dim cmd_del As MySqlCommand
            ' The table is emptied first so it holds only the bales from this search. A failed
            ' delete is passed on to the caller.
            query_del = "delete from sort_carpetno"
            cmd_del = New MySqlCommand(query_del, con)
            cmd_del.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
        Dim j As Integer
        ' Each bale number is split into a prefix, dgnstr, and a number, num, and then inserted as
        ' its own row.
        For j = 0 To tempstr.Count - 1

            lott_no = tempstr(j)
            length = lott_no.Length

            ' The scan stops at the first position from which a conversion to Long succeeds. For
            ' example, "AB123" fails at positions 1 and 2 and succeeds at 3, giving the prefix
            ' "AB" and the number 123.
            For i = 1 To length
                ' Both values are reset at every position, so a bale with no usable split keeps
                ' only what its last position produced.
                dgnstr = ""
                numstr = ""
                ' At a digit, the prefix is everything before it, and the rest of the string is
                ' tried as a number.
                If IsNumeric(Mid(lott_no, i, 1)) = True Then
                    Try
                        dgnstr = Mid(lott_no, 1, i - 1)
                        num = CLng(Mid(lott_no, i))
                        Exit For
                    Catch ex As Exception
                        ' A failed conversion, such as "12C" in "AB12C", sets num to 0 and the
                        ' scan goes on. In "AB12C" the last character is not a digit, so the row
                        ' ends up with the prefix "-" and the number 0.
                        num = 0
                    End Try
                Else
                    Try
                        ' At a non-digit, the whole string is tried as a number with the prefix
                        ' "-". This works only if CLng accepts the full text; otherwise num
                        ' becomes 0 and the next position is tried.
                        dgnstr = "-"
                        num = CLng(lott_no)
                        Exit For
                    Catch ex As Exception
                        num = 0
                    End Try
                End If
            Next i
            Try
                Dim insert_q As String
                Dim insert_cmd As MySqlCommand
                ' The values are given by position with no column list, so sort_carpetno must have
                ' exactly three columns in this order: bale number, prefix, number.
                insert_q = "insert into sort_carpetno values(@lotno,@dgn,@num)"
                insert_cmd = New MySqlCommand(insert_q, con)
                ' The unchanged bale number is stored beside its split parts, so each row can be
                ' traced back to its finishedstock bale.
                insert_cmd.Parameters.AddWithValue("@lotno", tempstr(j))
                insert_cmd.Parameters.AddWithValue("@dgn", dgnstr)
                ' The number is sent as text. A failed insert is passed on to the caller.
                insert_cmd.Parameters.AddWithValue("@num", CStr(num))
                insert_cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try
        Next j
    End Function
End Class
