' Collects the distinct bale numbers of in-stock finished stock that match whichever filter boxes
' on the form hold text. It then rebuilds the sort_carpetno table with one row per bale number.
' Each bale number is split into a leading text part and the whole number that follows it, and
' both are stored next to the original. The work runs in a fixed order on the shared connection
' con: the select is read to the end and its reader closed, the table is emptied, and rows are
' inserted. Any database error stops the work and reaches the caller, which can leave the table
' emptied or only partly refilled.
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient

Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

#Region "split function"
    ''' <summary>
    ''' Returns no value; its only result is the new content of sort_carpetno. The connection con
    ''' must already be open, because the reader and every command run on it and nothing here opens
    ''' it.
    ''' </summary>
    Function split_carpertno3()

        ' Text before the digit where the split succeeded, or "-" when the whole bale number was
        ' taken as the number; reset before each character is tried.
        Dim splited3_prefix As String = ""
        Dim splited3_postfix As String = ""
        Dim currentString, sqlstr As String
        Dim finishedcmd As MySqlCommand
        Dim split_reader As MySqlDataReader
        Dim splited_baleno As String

        ' Numeric tail of the current bale number; set to 0 whenever a conversion attempt fails.
        Dim baleno_postfix As Long = 0
        Dim counter, i As Integer
        Dim baleno_array As New List(Of String)
        ' Every branch below, and the fallback, gives exactly one condition per filled box in the
        ' order osno, quality, design, color, siz, plus instock='1'. A box counts as empty only
        ' when its text is exactly "", so a box holding just spaces still filters. For example,
        ' with only quality and color filled the query keeps rows where quality =@quality and
        ' color =@color.
        If (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where instock='1'"
        ElseIf (cmbosno.Text <> "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where osno =@osno and instock='1'"
        ElseIf (cmbosno.Text <> "") And (cmbqlty.Text <> "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and instock='1'"
        ElseIf (cmbosno.Text <> "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and instock='1'"
        ElseIf (cmbosno.Text <> "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color and instock='1'"
        ElseIf (cmbosno.Text <> "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where osno =@osno and quality =@quality and design =@design and color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text <> "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where design =@design and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text <> "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where color =@color and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text <> "") And (cmbcolor.Text = "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where design =@design and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where design =@design and color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text = "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text = "") And (cmbcolor.Text <> "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and color =@color and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text = "") And (cmbcolor.Text <> "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and color =@color and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text = "") And (cmbcolor.Text = "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text = "") And (cmbsize.Text <> "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and siz =@siz and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text = "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where design =@design and color =@color and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text <> "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and color =@color and instock='1'"
        ElseIf (cmbosno.Text = "") And (cmbqlty.Text <> "") And (cmbdgn.Text <> "") And (cmbcolor.Text = "") And (cmbsize.Text = "") Then
            sqlstr = "select distinct(baleno) from finishedstock where quality =@quality and design =@design and instock='1'"
        Else
            ' Any other pattern adds one condition for each filled box.
            sqlstr = "select distinct(baleno) from finishedstock where instock='1'"
            If cmbosno.Text <> "" Then sqlstr &= " and osno =@osno"
            If cmbqlty.Text <> "" Then sqlstr &= " and quality =@quality"
            If cmbdgn.Text <> "" Then sqlstr &= " and design =@design"
            If cmbcolor.Text <> "" Then sqlstr &= " and color =@color"
            If cmbsize.Text <> "" Then sqlstr &= " and siz =@siz"
        End If

        finishedcmd = New MySqlCommand(sqlstr, con)
        ' All five parameters are bound whichever text was chosen, so the branches above can
        ' change without touching this list. The box values travel as parameters and never become
        ' part of the SQL text.
        finishedcmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        finishedcmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
        finishedcmd.Parameters.AddWithValue("@design", cmbdgn.Text)
        finishedcmd.Parameters.AddWithValue("@color", cmbcolor.Text)
        finishedcmd.Parameters.AddWithValue("@siz", cmbsize.Text)
        split_reader = finishedcmd.ExecuteReader

        ' A read failure is passed on to the caller. The reader is closed either way because
        ' Connector/NET allows only one open reader per connection, and the delete and inserts
        ' below run on the same con.
        Try
            ' Only the single selected column is read; DISTINCT already removed repeats, so each
            ' bale number gets one row below.
            Do While split_reader.Read()
                baleno_array.Add(split_reader.GetString(0))
            Loop
            split_reader.Close()
        Catch ex As Exception
            split_reader.Close()
            Throw
        End Try

        Try
            Dim deletesqlstr As String
            ' The table is emptied before refilling, so it holds only the result of the latest
            ' call. A failed delete is passed on to the caller.
            deletesqlstr = "delete from sort_carpetno"
            Dim deletecmd As New MySqlCommand(deletesqlstr, con)
            deletecmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw

        End Try

        ' Each bale number is split by scanning left to right for the first digit whose remaining
        ' text converts to a Long. For "AB12", 'A' and 'B' are not digits and converting the whole
        ' string fails, so the postfix falls to 0 and the scan goes on. At '1' the prefix is "AB",
        ' the postfix is 12, and the scan stops. "0045" gives prefix "" and postfix 45.
        For counter = 0 To baleno_array.Count - 1
            splited_baleno = baleno_array(counter)
            For i = 1 To splited_baleno.Length
                splited3_prefix = ""
                splited3_postfix = ""
                ' IsNumeric is given one character, so this branch runs only at a digit.
                If IsNumeric(Mid(splited_baleno, i, 1)) Then
                    Try
                        ' Mid is 1-based: the prefix is the i-1 characters before the digit, and
                        ' it is empty when the digit comes first.
                        splited3_prefix = Mid(splited_baleno, 1, i - 1)
                        ' The rest of the text is converted implicitly to Long. This throws when
                        ' the rest is not wholly numeric, e.g. "12C", and the catch below then
                        ' lets the scan move on by one character.
                        baleno_postfix = Mid(splited_baleno, i)
                        Exit For
                    Catch ex As Exception
                        ' There is no Exit For here, so the next character is tried. For "AB12C"
                        ' the attempts at '1' and '2' fail, and the scan ends at 'C' in the other
                        ' branch.
                        baleno_postfix = 0
                    End Try
                Else
                    Try
                        ' At a non-digit the whole bale number is tried as the number. When it
                        ' converts, the row gets prefix "-" and the whole value. Otherwise the
                        ' catch sets the postfix to 0 and the scan continues.
                        splited3_prefix = "-"
                        baleno_postfix = splited_baleno
                        Exit For
                    Catch ex As Exception
                        ' When the last character is not a digit and no earlier digit gave a
                        ' convertible tail, the loop ends after this path. The row then gets
                        ' prefix "-" and postfix 0.
                        baleno_postfix = 0
                    End Try
                End If
            Next
            Dim xosprefix As String
            Dim xosPostix As String
            Dim balefromarray As String
            xosprefix = Trim(splited3_prefix)
            xosPostix = Trim(baleno_postfix)
            Try
                ' Values are positional, so the table's column order must stay baleno, prefix,
                ' postfix. A failed insert is passed on to the caller.
                sqlstr = "insert into sort_carpetno values(@baleno,@prefix,@postfix)"
                ' A new command is built for each row on the same con, which is free to run it
                ' only because the reader was closed above.
                finishedcmd = New MySqlCommand(sqlstr, con)
                finishedcmd.Parameters.AddWithValue("@baleno", baleno_array(counter))
                finishedcmd.Parameters.AddWithValue("@prefix", splited3_prefix)
                ' The Long is written back as text, so leading zeros are dropped: "A007" is stored
                ' with postfix "7".
                finishedcmd.Parameters.AddWithValue("@postfix", CStr(baleno_postfix))
                finishedcmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw

            End Try
        Next counter

    End Function

#End Region

End Class
