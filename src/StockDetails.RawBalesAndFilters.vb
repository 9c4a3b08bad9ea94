' Part of the StockDetails form that works with bale numbers and with the five filter combo boxes
' (osno, quality, design, color, size), all over the shared connection con. split_carpertnoraw
' reads the distinct in-stock bale numbers from finishingstock that match whichever filters are
' filled. It then rebuilds sort_carpetno so that each bale number is stored with a text prefix and
' a Long numeric part. loadAll fills the same combo boxes with the distinct values held in
' finishedstock. Every command runs on con, so each reader is closed before the next command is
' executed.
Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function split_carpertnoraw()
        Dim FinalQuery, q As String
        Dim ff, prefix, w As String
        prefix = ""
        ff = ""
        Dim number As Long
        number = 0

        Dim type As String

        ' list holds every matching bale number, in the order the reader returns them. It is
        ' filled completely before anything is written, so that the reader can be closed first.
        Dim list As New List(Of String)
        ' Each branch matches one exact pattern of filled and empty boxes and adds one equality
        ' test for each filled box. The first match wins. A pattern that is not listed, such as
        ' only osno and color filled, reaches the Else branch.
        If cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where instock='1' "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where osno =@osno and instock='1' "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where osno =@osno and quality =@quality and instock='1' "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where osno =@osno and quality =@quality and design =@design and instock='1' "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where osno =@osno and quality =@quality and design =@design and color =@color and instock='1' "
        ElseIf cmbosno.Text <> "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where osno =@osno and quality =@quality and design =@design and color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and design =@design and color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where design =@design and color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where design =@design and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where color =@color and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where design =@design and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where design =@design and color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and color =@color and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text <> "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and color =@color and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text = "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text <> "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and design =@design and siz =@siz and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text = "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where design =@design and color =@color and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text <> "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and design =@design and color =@color and instock='1' "
        ElseIf cmbosno.Text = "" And cmbqlty.Text <> "" And cmbdgn.Text <> "" And cmbcolor.Text = "" And cmbsize.Text = "" Then
            FinalQuery = "select distinct(baleno) from finishingstock where quality =@quality and design =@design and instock='1' "
        Else
            ' Each test here is skipped when its parameter is empty, so this text covers any
            ' combination. For example, osno "A1" and color "Red" with the rest empty constrains
            ' only osno and color.
            FinalQuery = "select distinct(baleno) from finishingstock where (@osno = '' or osno =@osno) and (@quality = '' or quality =@quality) and (@design = '' or design =@design) and (@color = '' or color =@color) and (@siz = '' or siz =@siz) and instock='1' "
        End If
        Dim MCmd2 As New MySql.Data.MySqlClient.MySqlCommand(FinalQuery, con)
        ' All five values are bound on every path, so whichever query text was chosen above finds
        ' each name it uses.
        MCmd2.Parameters.AddWithValue("@osno", cmbosno.Text)
        MCmd2.Parameters.AddWithValue("@quality", cmbqlty.Text)
        MCmd2.Parameters.AddWithValue("@design", cmbdgn.Text)
        MCmd2.Parameters.AddWithValue("@color", cmbcolor.Text)
        MCmd2.Parameters.AddWithValue("@siz", cmbsize.Text)
        Dim MSdr2 As MySql.Data.MySqlClient.MySqlDataReader = MCmd2.ExecuteReader
        ' A connection can have only one open reader, so it is closed on both paths before the
        ' delete and inserts run on con. A read failure is passed on to the caller.
        Try
            While MSdr2.Read
                list.Add(MSdr2.GetString(0))
            End While
            MSdr2.Close()
        Catch ex3 As Exception
            MSdr2.Close()
            Throw
        End Try

        Try

            ' The table is emptied first so it holds only the current result. A failed delete is
            ' passed on to the caller.
            q = "delete from sort_carpetno"
            Dim MCm As New MySql.Data.MySqlClient.MySqlCommand(q, con)
            MCm.ExecuteNonQuery()
        Catch ex As Exception
            Throw

        End Try

        ' Each bale number is split into a prefix and a Long number, then inserted as one row.
        For p As Integer = 0 To list.Count - 1
            w = list(p)
            Dim len As Integer = w.Length
            ' Mid is 1-based, so the scan runs from position 1 to len. The scan stops at the first
            ' position where a conversion succeeds.
            For k1 As Integer = 1 To len
                prefix = ""
                ff = ""
                ' At a digit, the text before it becomes the prefix and the text from that digit
                ' onward is converted. Trace for "AB123": at positions 1 and 2, "AB123" fails to
                ' convert as a whole. At position 3, the prefix is "AB" and the number is 123, and
                ' the scan exits.
                If IsNumeric(Mid(w, k1, 1)) Then
                    Try
                        ' When k1 is 1, this takes zero characters, so a bale number that starts
                        ' with a digit gets an empty prefix. For example, "123" gives "" and 123.
                        prefix = Mid(w, 1, k1 - 1)
                        number = CType(Mid(w, k1), Long)
                    Catch ex As Exception
                        ' number is reset so a bale where no position converts ends with 0.
                        number = 0
                        ' This moves to the next position in the inner loop only. Trace for "12A":
                        ' "12A" fails at position 1 and "2A" fails at position 2. At position 3
                        ' the letter branch also fails, so the result is "-" and 0.
                        Continue For
                    End Try
                    ' This leaves only the inner scan, keeping the prefix and number just found.
                    ' The outer loop goes on to the next bale.
                    Exit For
                Else
                    Try
                        ' At a non-digit the whole bale number is tried as a Long under the prefix
                        ' "-". If no position succeeds, prefix and number keep the last attempt: "ABC"
                        ' ends as "-" and 0.
                        prefix = "-"
                        number = CType(w, Long)
                    Catch ex As Exception
                        number = 0
                        Continue For
                    End Try
                    ' This branch succeeds only when the whole bale number converts to a Long even
                    ' though the current character is not a digit.
                    Exit For
                End If
            Next
            ff = Trim(prefix)
            ' w is overwritten here, so the insert below takes the untouched bale number from
            ' list(p) instead.
            w = Trim(CStr(number))
            Try
                Dim SQ As String
                ' The values are positional, so they must follow the column order of
                ' sort_carpetno: carpet number, prefix, number. number is a Long, so it is written
                ' straight into the text.
                SQ = "insert into sort_carpetno values(@carpetno,@prefix," & number & ")"
                Dim mcd As New MySql.Data.MySqlClient.MySqlCommand(SQ, con)
                ' The stored carpet number is the bale number exactly as read, without any
                ' trimming.
                mcd.Parameters.AddWithValue("@carpetno", list(p))
                mcd.Parameters.AddWithValue("@prefix", prefix)
                ' A failed insert is passed on to the caller.
                mcd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try

        Next


    End Function

    ''' <summary>
    ''' Fills the quality, design, size, color and osno boxes, in that order, with the distinct
    ''' values from finishedstock. Each list is sorted by the query's order by. Items are appended
    ''' without clearing, so each call adds the same values again. Each reader is closed in a
    ''' Finally before the next ExecuteReader runs on con.
    ''' </summary>
    Public Function loadAll() As Boolean
        Dim query As String
        query = "select distinct(quality) from finishedstock order by quality "
        Dim Mcmd1 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query, con)
        ' The reader is opened before the Try, so a failure in ExecuteReader itself leaves nothing
        ' to close.
        Dim msdr1 As MySql.Data.MySqlClient.MySqlDataReader = Mcmd1.ExecuteReader
        Try
            While msdr1.Read
                ' The box receives the values in the order the query returns them. For a text
                ' column this is the column's sort order, not a numeric one.
                cmbqlty.Items.Add(msdr1.GetString(0))
            End While
        Finally
            ' Finally closes the reader even when a read fails, which frees con for later
            ' commands. Any exception still reaches the caller, and the remaining boxes are not
            ' filled.
            msdr1.Close()
        End Try

        query = "select distinct(design) from finishedstock order by design "
        Dim Mcmd2 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query, con)
        Dim msdr2 As MySql.Data.MySqlClient.MySqlDataReader = Mcmd2.ExecuteReader
        Try
            While msdr2.Read
                cmbdgn.Items.Add(msdr2.GetString(0))
            End While
        Finally
            msdr2.Close()
        End Try

        query = "select distinct(siz) from finishedstock order by siz "
        Dim Mcmd3 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query, con)
        Dim msdr3 As MySql.Data.MySqlClient.MySqlDataReader = Mcmd3.ExecuteReader
        Try
            While msdr3.Read
                cmbsize.Items.Add(msdr3.GetString(0))
            End While
        Finally
            msdr3.Close()
        End Try

        query = "select distinct(color) from finishedstock order by color "
        Dim Mcmd4 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query, con)
        Dim msdr4 As MySql.Data.MySqlClient.MySqlDataReader = Mcmd4.ExecuteReader
        Try
            While msdr4.Read
                cmbcolor.Items.Add(msdr4.GetString(0))
            End While
        Finally
            msdr4.Close()
        End Try

        ' osno is read last. A failure in any earlier query leaves this box unfilled.
        query = "select distinct(osno) from finishedstock order by osno "
        Dim Mcmd5 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query, con)
        Dim msdr5 As MySql.Data.MySqlClient.MySqlDataReader = Mcmd5.ExecuteReader
        Try
            While msdr5.Read
                ' The items are plain strings, so after this call cmbosno.Text can be set to
                ' values that the osno filter in split_carpertnoraw then matches exactly.
                cmbosno.Items.Add(msdr5.GetString(0))
            End While
        Finally
            msdr5.Close()
        End Try

    End Function

End Class
