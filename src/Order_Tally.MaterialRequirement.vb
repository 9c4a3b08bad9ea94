' Builds per-material requirement totals for one issue slip of an order and returns them as two
' parallel lists, materials and wt. Both Calculate functions follow the same path. They read the
' slip's issueorder rows and look up each row's quality, design and size in sheetdetails. They
' then fetch the matching materials rows and multiply each material's column-6 value by cAREA, as
' left by calculateArea, and by the issue row's column-4 value. Results go through the shared
' colLIST buffer, are merged by material name, and replace materials and wt.
Imports TORVAVIK.components
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient
Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shortens material names and picks the area unit from the size's leading number, not from the
    ''' unit fields.
    ''' </summary>
    Public Function CalculateReq2() As Boolean
        Dim o As Decimal
        Dim iss As Decimal = 0.0
        Dim gtwt As Integer
        Dim req1 As String
        Dim mname As String
        Dim cmd3 As New MySqlCommand("select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno", con)
        cmd3.Parameters.AddWithValue("@osno", ordno)
        cmd3.Parameters.AddWithValue("@issueto", idn)
        cmd3.Parameters.AddWithValue("@slipno", slip)
        Dim cmd As New MySqlCommand("select len from ordersheet where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", ordno)
        Dim reader2 As MySqlDataReader = cmd.ExecuteReader
        reader2.Read()
        Dim ordlen As String = reader2.GetValue(0)
        reader2.Close()
        Dim reader As MySqlDataReader = cmd3.ExecuteReader
        While reader.Read
            Dim orditemlen As String = reader.GetValue(7)
            Dim cmd2 As New MySqlCommand("select quality,design,siz from sheetdetails where osno=@osno and tno=@tno", con)
            cmd2.Parameters.AddWithValue("@osno", ordno)
            cmd2.Parameters.AddWithValue("@tno", reader.GetString(5))
            Dim reader5 As MySqlDataReader = cmd2.ExecuteReader
            reader5.Read()
            Dim cmd4 As New MySqlCommand("select * from materials where color=@color and design=@design", con)
            cmd4.Parameters.AddWithValue("@color", reader5.GetString(0))
            cmd4.Parameters.AddWithValue("@design", reader5.GetString(1))
            Dim reader6 As MySqlDataReader = cmd4.ExecuteReader
            Dim matname, co As String
            Dim l As Integer
            While reader6.Read
                matname = reader6.GetString(5)
                l = Len(reader6.GetString(5))
                ' The loop keeps the text before the last space, so "Red Wool 2/40" gives "Red
                ' Wool". A name with no space is kept whole.
                mname = matname
                For o = 1 To l
                    co = Mid((matname), o, 1)
                    If (co = " ") Then
                        mname = Mid((matname), 1, o - 1)
                    End If
                Next
                ' Each material row takes the next colLIST slot, so rows keep their order across
                ' all issue rows of the slip.
                colLIST(0, iss) = mname
                Dim size = reader5.GetString(2)
                Dim pos = 1
                ' The leading number is the text before the first '.', 'X' or 'x', so "30x40"
                ' gives 30. A size with none of these leaves gtwt at its earlier value, which is 0
                ' for the first row.
                For pos = 1 To size.Length
                    If Mid(size, pos, 1) = "." Or Mid(size, pos, 1) = "X" Or Mid(size, pos, 1) = "x" Then
                        gtwt = Trim(Mid(size, 1, pos - 1))
                        Exit For
                    End If
                Next
                ' A leading number of 28 or less counts as yards, so "5x8" is worked in yards and
                ' "30x40" in meters.
                If gtwt <= 28 Then
                    calculateArea(size, "Yard")
                Else
                    calculateArea(size, "Meter")
                End If
                ' The strings are multiplied after numeric conversion. A rate of "0.5", a cAREA of
                ' 6 and a quantity of "4" give 12, which is stored as text.
                req1 = (reader6.GetString(6) * 1 * (cAREA * 1) * reader.GetString(4))
                colLIST(1, iss) = req1
                iss = iss + 1
            End While
            reader6.Close()
            reader5.Close()
        End While
        reader.Close()
        Dim val(1, 500) As String
        Dim c As Integer = 0
        ' Merges entries by name. A new name is stored at its own index w, and later repeats find
        ' it at a lower index and add to it. For names A, B, A with values 2, 3, 4, slot 0 becomes
        ' A with 6, slot 1 becomes B with 3, and slot 2 stays empty. c ends equal to iss.
        For w As Decimal = 0 To iss - 1
            Dim cat As String = colLIST(0, w)
            Dim pick As Decimal = colLIST(1, w)
            Dim found As Boolean = False
            For y As Integer = 0 To w
                If val(0, y) = cat Then
                    val(1, y) = val(1, y) * 1 + pick
                    c = c + 1
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                val(0, w) = cat
                val(1, w) = pick
                c = c + 1
            End If
        Next
        materials = New List(Of String)
        wt = New List(Of String)
        iss = 0
        ' Empty slots left by merged repeats are skipped, so materials and wt hold one entry per
        ' name in first-seen order.
        For z As Decimal = 0 To c - 1
            If val(0, z) = "" Then

            Else
                materials.Add(val(0, z))
                wt.Add(val(1, z))
                iss = iss + 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Keeps full material names. The area unit comes from comparing the order's unit in
    ''' ordersheet.len with the issue row's unit in column 7, and the size is converted through
    ''' sizemaster when the two differ.
    ''' </summary>
    Public Function CalculateReq1() As Boolean
        Dim req1 As String
        Dim iss As Integer = 0
        Dim cmd3 As New MySqlCommand("select * from issueorder where osno=@osno and issueto=@issueto and slipno=@slipno", con)
        cmd3.Parameters.AddWithValue("@osno", ordno)
        cmd3.Parameters.AddWithValue("@issueto", idn)
        cmd3.Parameters.AddWithValue("@slipno", slip)
        Dim cmd2 As New MySqlCommand("select len from ordersheet where osno=@osno", con)
        cmd2.Parameters.AddWithValue("@osno", ordno)
        Dim reader2 As MySqlDataReader = cmd2.ExecuteReader
        reader2.Read()
        Dim len As String = reader2.GetValue(0)
        reader2.Close()
        Dim reader As MySqlDataReader = cmd3.ExecuteReader
        While reader.Read
            Dim orditemlen As String = reader.GetValue(7)
            Dim cmd As New MySqlCommand("select quality,design,siz from sheetdetails where osno=@osno and tno=@tno", con)
            cmd.Parameters.AddWithValue("@osno", ordno)
            cmd.Parameters.AddWithValue("@tno", reader.GetString(5))
            Dim reader5 As MySqlDataReader = cmd.ExecuteReader
            reader5.Read()
            Dim cmd4 As New MySqlCommand("select * from materials where color=@color and design=@design", con)
            cmd4.Parameters.AddWithValue("@color", reader5.GetString(0))
            cmd4.Parameters.AddWithValue("@design", reader5.GetString(1))
            Dim reader6 As MySqlDataReader = cmd4.ExecuteReader
            While reader6.Read
                colLIST(0, iss) = reader6.GetString(5)
                ' When the units agree, M or Meter gives a meter area and F, Feet, Y or Yard gives
                ' a yard area. Any other pairing never calls calculateArea, so cAREA keeps its
                ' last value.
                If len = orditemlen Then
                    If len = "M" Or len = "Meter" Then
                        calculateArea(reader5.GetString(2), "Meter")
                    End If
                    If len = "F" Or len = "Feet" Or len = "Y" Or len = "Yard" Then
                        calculateArea(reader5.GetString(2), "Yard")
                    End If
                Else
                    ' For an order in meters and an item in feet or yards, the size is looked up
                    ' by its cm value to get the feet size, and the area is worked in yards. The
                    ' next block handles the reverse case.
                    If (len = "M" Or len = "Meter") And (orditemlen = "F" Or orditemlen = "Feet" Or orditemlen = "Y" Or orditemlen = "Yard") Then
                        Dim cmd1 As New MySqlCommand("select feet from sizemaster where cm=@cm", con)
                        cmd1.Parameters.AddWithValue("@cm", reader5.GetValue(2))
                        Dim reader1 As MySqlDataReader = cmd1.ExecuteReader
                        reader1.Read()
                        calculateArea(reader1.GetString(0), "Yard")
                        reader1.Close()
                    End If
                    If (orditemlen = "M" Or orditemlen = "Meter") And (len = "F" Or len = "Feet" Or len = "Y" Or len = "Yard") Then
                        Dim cmd1 As New MySqlCommand("select cm from sizemaster where feet=@feet", con)
                        cmd1.Parameters.AddWithValue("@feet", reader5.GetValue(2))
                        Dim reader1 As MySqlDataReader = cmd1.ExecuteReader
                        reader1.Read()
                        calculateArea(reader1.GetString(0), "Meter")
                        reader1.Close()
                    End If
                End If
                req1 = (reader6.GetString(6) * 1 * (cAREA * 1) * reader.GetString(4))
                colLIST(1, iss) = req1
                iss = iss + 1
            End While
            reader6.Close()
            reader5.Close()
        End While
        reader.Close()
        Dim val(1, 500) As String
        Dim c As Integer = 0
        For w = 0 To iss - 1
            Dim cat As String = colLIST(0, w)
            ' Here the value becomes an Integer, so a requirement of "12.7" is added as 13, while
            ' CalculateReq2 keeps decimals.
            Dim pick As Integer = colLIST(1, w)
            Dim found As Boolean = False
            For y = 0 To w
                If val(0, y) = cat Then
                    val(1, y) = val(1, y) * 1 + pick
                    c = c + 1
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                val(0, w) = cat
                val(1, w) = pick
                c = c + 1
            End If
        Next
        materials = New List(Of String)
        wt = New List(Of String)
        iss = 0
        For z = 0 To c - 1
            If val(0, z) = "" Then

            Else
                materials.Add(val(0, z))
                wt.Add(val(1, z))
                iss = iss + 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Releases a COM reference and forces a garbage collection in Finally, whether or not the
    ''' release throws. Any error is swallowed.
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
End Class
