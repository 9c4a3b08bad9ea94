' Lists the distinct bale numbers of finishedstock rows with instock '0' that match whichever of
' five filter boxes hold text, then refills table sort_carpetno with one row per bale number,
' holding the number, a text prefix and a numeric part. The query text is chosen first. The
' results are then read fully into a list and the reader closed, the table is emptied, and each
' row is inserted in list order. All commands run on con. Errors from the read, the delete or any
' insert go back to the caller, and no value is set for the function to return.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function split_carpertno2()
        ' split_carpetno1 holds the chosen SQL text, and strn holds the prefix found for the bale
        ' number now being split.
        Dim split_carpetno1, strn As String
        Dim strnum As String, splo As String = ""
        Dim arr As New List(Of String)
        ' k holds the numeric part as a Long, and it is reset to 0 whenever a conversion fails,
        ' for example a digit run too long for a Long.
        Dim k As Long = 0
        ' Each listed branch needs one exact pattern of filled and empty boxes, any other pattern
        ' filters on every filled box, and every query keeps
        ' instock='0'. Distinct gives each bale number one row.
        If cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where instock='0'"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where osno =@osno and instock='0'"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and instock='0'"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and instock='0'"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color and instock='0'"
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where design =@design and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where color =@color and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where design =@design and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and color =@color and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and color =@color and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and siz =@siz and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where design =@design and color =@color and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color and instock='0'"
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            split_carpetno1 = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and instock='0'"
        Else
            ' Any pattern not listed above builds its filter here: with only osno and size filled,
            ' the text becomes "... where instock='0' and osno =@osno and siz =@siz".
            split_carpetno1 = "select distinct(baleno) from finishedstock where instock='0'"
            If cmbosno.Text <> "" Then split_carpetno1 &= " and osno =@osno"
            If cmbqlty.Text <> "" Then split_carpetno1 &= " and quality =@quality"
            If cmbdgn.Text <> "" Then split_carpetno1 &= " and design =@design"
            If cmbcolor.Text <> "" Then split_carpetno1 &= " and color =@color"
            If cmbsize.Text <> "" Then split_carpetno1 &= " and siz =@siz"
        End If
        ' The command runs on con, which must already be open.
        Dim cmd As New MySqlCommand(split_carpetno1, con)
        ' All five parameters are added every time, and only those named in the chosen query text
        ' take part in the filter. An empty box adds "" as its value.
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        cmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
        cmd.Parameters.AddWithValue("@design", cmbdgn.Text)
        cmd.Parameters.AddWithValue("@color", cmbcolor.Text)
        cmd.Parameters.AddWithValue("@siz", cmbsize.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        ' The reader is closed on success and on a read error, so the connection is free for the
        ' commands below. A read error is passed on to the caller.
        Try
            ' Bale numbers are read as strings in the order the server returns them, since the
            ' query has no order by.
            While dr.Read()
                arr.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
            Throw
        End Try
        Try
            ' The whole table is emptied before the refill. An error here is passed on to the
            ' caller.
            Dim sorting As String = "delete from sort_carpetno"
            ' Emptying the table before the loop means it holds only the bale numbers of this
            ' call, one row per list entry.
            Dim cmd31 As New MySqlCommand(sorting, con)
            cmd31.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
        ' Each bale number is split into a prefix and a number by scanning its characters from the
        ' left.
        For y As Integer = 0 To arr.Count - 1
            strnum = arr.Item(y)
            ' strn is reset at the start of each character, so after a scan that never exits
            ' early, it keeps what the last character set.
            For o As Integer = 1 To strnum.Length
                strn = ""
                splo = ""

                ' At a digit, the text before it becomes the prefix and the rest is tried as a
                ' Long. For "AB123", 'A' and 'B' fail in the other branch, then at o=3 the prefix
                ' is "AB" and k is 123, and the scan stops.
                If IsNumeric(Mid(strnum, o, 1)) = True Then
                    Try
                        ' When o is 1, Mid with length 0 gives "", so "123" yields prefix "" and
                        ' number 123.
                        strn = Mid(strnum, 1, o - 1)
                        ' The rest must convert to a Long in full. For "12A", the rest "12A" and
                        ' then "2A" fail, so k becomes 0 and the scan moves on.
                        k = Mid(strnum, o)
                    Catch ex As Exception
                        k = 0
                        ' The jump skips Exit For, so a failed conversion makes the scan go on to
                        ' the next character rather than stop.
                        GoTo a
                    End Try
                    Exit For
a:
                Else
                    ' At a non-digit, the whole bale number is tried as a Long. If it converts,
                    ' the prefix is "-" and the scan stops, and otherwise the scan goes on.
                    Try
                        ' If no character ends the scan, the last character is a non-digit, so the
                        ' prefix stays "-" and k stays 0. "ABC" and "12A" both end as "-" with
                        ' number 0.
                        strn = "-"
                        k = strnum
                    Catch ex As Exception
                        k = 0
                        GoTo b
                    End Try
                    Exit For
b:
                End If
            Next
            Dim t = Trim(strn)
            Dim q = Trim(CStr(k))
            Try
                ' With no column list, the three values fill the table's columns in the table's
                ' own order: bale number, prefix, number.
                Dim sorting As String = "insert into sort_carpetno values(@baleno,@prefix,@num)"
                Dim cmd22 As New MySqlCommand(sorting, con)
                cmd22.Parameters.AddWithValue("@baleno", arr(y))
                ' The prefix is the raw strn, untrimmed, so spaces before the first digit stay in
                ' it.
                cmd22.Parameters.AddWithValue("@prefix", strn)
                ' The number is stored as the text of k, without leading zeros. A failed insert is
                ' passed on to the caller.
                cmd22.Parameters.AddWithValue("@num", CStr(k))
                ' Each bale number gets its own insert, so a failure partway through leaves the
                ' rows inserted before it in the table.
                cmd22.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try
        Next
    End Function

End Class
