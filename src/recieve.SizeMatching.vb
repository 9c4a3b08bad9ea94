' Works out an accepted size range from an actual size typed as "AxB" in TextBox2 and uses it to
' rewrite the "AxB" size in cmbsize. Each side of the actual size gets a lower and an upper bound
' from banded tables. The band comes from the whole-number part and the step from the digits after
' the dot. The width is handled first into wmin1/wmin2, then the height into w1/w2. The height
' fallback tests w1 and wmin1, so that order matters. The cmbsize text is then parsed into
' thresholds, and each side is either kept or replaced by the matching lower bound. Enter in
' txtshape moves focus to TextBox2 so the actual size is typed next.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the actual size that sizset reads, as two numbers split by "x" or "X".
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Returns no value; its only effect is the new text in cmbsize. A bad actual size shows one
    ''' message and a bad cmbsize size shows another, and in both cases cmbsize is left unchanged.
    ''' </summary>
    Public Function sizset()
        Try

            ' max1/min1 are the cmbsize thresholds and max2/min2 the cmbsize sides as typed.
            ' wmin1/wmin2 are the width's lower/upper bounds, and w1/w2 the height's.
            Dim max1, min1, max2, min2 As Decimal
            Dim w1, w2, wmin1, wmin2 As Decimal
            Dim i, j, k, s2, s3 As Integer
            Dim val, val1, val2, cval1, cval2, text, actval As String
            Dim str As String
            Dim e1 As Exception
            Dim e2 As Exception
            Trim(TextBox2.Text)
            actval = TextBox2.Text
            ' Every "x" or "X" found overwrites val1 and val2, so the last one splits the text.
            ' With no "x", val1 stays Nothing, val1.Length throws, and the outer Catch shows its
            ' message.
            For k = 1 To actval.Length
                If (Mid(actval, k, 1) = "x") Or (Mid(actval, k, 1) = "X") Then
                    val1 = Mid(actval, 1, k - 1)
                    val2 = Mid(actval, k + 1, actval.Length)
                End If
            Next
            s2 = 0
            s3 = 0
            wmin1 = 0
            w1 = 0
            wmin2 = 0
            w2 = 0
            ' The fraction is read as a whole Integer, so "3.10" gives s2 = 10 rather than 1. Only
            ' 0 to 11 match a branch; a larger fraction leaves wmin2 at 0. An empty or non-numeric
            ' fraction throws and goes to the outer Catch.
            For i = 1 To val1.Length
                If (Mid(val1, i, 1) = ".") Then
                    wmin1 = Mid(val1, 1, i - 1)
                    s2 = Mid(val1, i + 1, val1.Length)
                    ' wmin1 holds only the whole part here, so the bands are in effect 0 to 3, 4
                    ' to 8 and 9 upward.
                    If (wmin1 >= 0) And (wmin1 <= 3.6) Then
                        ' In this band, "3.0" gives 2.11 to 2.99, "3.1" gives 3.0, and each higher
                        ' fraction n gives whole + (n - 1)/10, so "3.5" gives 3.4 for both bounds.
                        If s2 = 0 Then
                            wmin2 = (wmin1 - 0.01)
                            wmin1 = (wmin1 - 0.89)
                        ElseIf s2 = 0 Then
                            wmin2 = (wmin1 - 0.01)
                            wmin1 = (wmin1 - 0.89)
                        ElseIf s2 = 1 Then
                            ' Format rounds to a one-decimal string, which is converted back to
                            ' Decimal on assignment.
                            wmin2 = Format((wmin1 + 0), "0.0")
                            wmin1 = Format((wmin1 + 0), "0.0")
                        ElseIf s2 = 2 Then
                            wmin1 = (wmin1 + 0.1)
                            wmin2 = wmin1
                        ElseIf s2 = 3 Then
                            wmin1 = (wmin1 + 0.2)
                            wmin2 = wmin1
                        ElseIf s2 = 4 Then
                            wmin1 = (wmin1 + 0.3)
                            wmin2 = wmin1
                        ElseIf s2 = 5 Then
                            wmin1 = (wmin1 + 0.4)
                            wmin2 = wmin1
                        ElseIf s2 = 6 Then
                            wmin1 = (wmin1 + 0.5)
                            wmin2 = wmin1
                        ElseIf s2 = 7 Then
                            wmin1 = (wmin1 + 0.6)
                            wmin2 = wmin1
                        ElseIf s2 = 8 Then
                            wmin1 = (wmin1 + 0.7)
                            wmin2 = wmin1
                        ElseIf s2 = 9 Then
                            wmin1 = (wmin1 + 0.8)
                            wmin2 = wmin1
                        ElseIf s2 = 10 Then
                            wmin1 = (wmin1 + 0.9)
                            wmin2 = wmin1
                        ElseIf s2 = 11 Then
                            ' wmin2 is set before wmin1 so both come from the untouched whole
                            ' part: "3.11" gives wmin1 3.10 and wmin2 3.91.
                            wmin2 = Format((wmin1 + 0.91), "0.00")
                            wmin1 = Format((wmin1 + 0.1), "0.00")
                        End If

                    ElseIf (wmin1 > 3.6) And (wmin1 <= 8.6) Then
                        ' This band is one step behind the first. Fraction 0 gives whole - 0.9 to
                        ' whole - 0.09, 1 gives whole - 0.89 to whole - 0.01, 2 gives the whole
                        ' value, and n of 3 or more gives whole + (n - 2)/10. So "5.4" gives 5.2.
                        If s2 = 0 Then
                            wmin2 = Format((wmin1 - 0.09), "0.00")
                            wmin1 = Format((wmin1 - 0.9), "0.00")
                        ElseIf s2 = 0 Then
                            wmin2 = Format((wmin1 - 0.09), "0.00")
                            wmin1 = Format((wmin1 - 0.9), "0.00")
                        ElseIf s2 = 1 Then
                            wmin2 = (wmin1 - 0.01)
                            wmin1 = (wmin1 - 0.89)
                        ElseIf s2 = 2 Then
                            wmin1 = Format((wmin1 + 0), "0.0")
                            wmin2 = Format((wmin1 + 0), "0.0")
                        ElseIf s2 = 3 Then
                            wmin1 = (wmin1 + 0.1)
                            wmin2 = wmin1
                        ElseIf s2 = 4 Then
                            wmin1 = (wmin1 + 0.2)
                            wmin2 = wmin1
                        ElseIf s2 = 5 Then
                            wmin1 = (wmin1 + 0.3)
                            wmin2 = wmin1
                        ElseIf s2 = 6 Then
                            wmin1 = (wmin1 + 0.4)
                            wmin2 = wmin1
                        ElseIf s2 = 7 Then
                            wmin1 = (wmin1 + 0.5)
                            wmin2 = wmin1
                        ElseIf s2 = 8 Then
                            wmin1 = (wmin1 + 0.6)
                            wmin2 = wmin1
                        ElseIf s2 = 9 Then
                            wmin1 = (wmin1 + 0.7)
                            wmin2 = wmin1
                        ElseIf s2 = 10 Then
                            wmin1 = (wmin1 + 0.8)
                            wmin2 = wmin1
                        ElseIf s2 = 11 Then
                            wmin1 = (wmin1 + 0.9)
                            wmin2 = wmin1
                        End If

                    ElseIf (wmin1 > 8.6) Then
                        ' This band is one more step behind. Fraction 0 gives whole - 0.1, 1 and 2
                        ' give the two below-whole ranges, 3 gives the whole value, and n of 4 or
                        ' more gives whole + (n - 3)/10. So "9.0" gives 8.9.
                        If s2 = 0 Then
                            wmin1 = (wmin1 - 0.1)
                            wmin2 = wmin1
                        ElseIf s2 = 0 Then
                            wmin1 = (wmin1 - 0.1)
                            wmin2 = wmin1
                        ElseIf s2 = 1 Then
                            wmin2 = Format((wmin1 - 0.09), "0.00")
                            wmin1 = Format((wmin1 - 0.9), "0.00")
                        ElseIf s2 = 2 Then
                            wmin2 = (wmin1 - 0.01)
                            wmin1 = (wmin1 - 0.89)
                        ElseIf s2 = 3 Then
                            wmin1 = Format((wmin1 + 0), "0.0")
                            wmin2 = Format((wmin1 + 0), "0.0")
                        ElseIf s2 = 4 Then
                            wmin1 = (wmin1 + 0.1)
                            wmin2 = wmin1
                        ElseIf s2 = 5 Then
                            wmin1 = (wmin1 + 0.2)
                            wmin2 = wmin1
                        ElseIf s2 = 6 Then
                            wmin1 = (wmin1 + 0.3)
                            wmin2 = wmin1
                        ElseIf s2 = 7 Then
                            wmin1 = (wmin1 + 0.4)
                            wmin2 = wmin1
                        ElseIf s2 = 8 Then
                            wmin1 = (wmin1 + 0.5)
                            wmin2 = wmin1
                        ElseIf s2 = 9 Then
                            wmin1 = (wmin1 + 0.6)
                            wmin2 = wmin1
                        ElseIf s2 = 10 Then
                            wmin1 = (wmin1 + 0.7)
                            wmin2 = wmin1
                        ElseIf s2 = 11 Then
                            wmin1 = (wmin1 + 0.8)
                            wmin2 = wmin1
                        End If

                    End If
                End If
            Next
            ' This is reached when the width had no dot, or when its bounds came out as 0 (as with
            ' "0.1"). Both sides are banded by the width value val1. For example "4x6" falls in
            ' the 3 to 8 band: wmin1 3.10, wmin2 3.91, w1 5.10, w2 5.91.
            If w1 = 0 And wmin1 = 0 Then
                If (val1 >= 0) And (val1 <= 3) Then
                    w1 = (val2 - 0.89)
                    w2 = (val2 - 0.01)
                    wmin1 = (val1 - 0.89)
                    wmin2 = (val1 - 0.01)
                ElseIf (val1 > 3) And (val1 <= 8) Then
                    w1 = Format((val2 - 0.9), "0.00")
                    w2 = Format((val2 - 0.09), "0.00")
                    wmin1 = Format((val1 - 0.9), "0.00")
                    wmin2 = Format((val1 - 0.09), "0.00")
                ElseIf (val1 > 8) Then
                    w1 = (val2 - 0.1)
                    w2 = (val2 - 0.1)
                    wmin1 = (val1 - 0.1)
                    wmin2 = (val1 - 0.1)
                End If
            End If
            ' When the width has a dot, the block above is skipped, so the height gets the same
            ' values here.
            If w1 = 0 Then
                If (val1 >= 0) And (val1 <= 3) Then
                    w1 = (val2 - 0.89)
                    w2 = (val2 - 0.01)
                ElseIf (val1 > 3) And (val1 <= 8) Then
                    w1 = Format((val2 - 0.9), "0.00")
                    w2 = Format((val2 - 0.09), "0.00")
                ElseIf (val1 > 8) Then
                    w1 = (val2 - 0.1)
                    w2 = (val2 - 0.1)
                End If
            End If
            ' The height uses the same step scheme as the width, but with its own bands. Only a
            ' height containing a dot replaces the values set above.
            For j = 1 To val2.Length
                If (Mid(val2, j, 1) = ".") Then
                    w1 = Mid(val2, 1, j - 1)
                    s2 = Mid(val2, j + 1, val2.Length)
                    ' Because w1 holds only the whole part, these bands are in effect 0 to 5, 6 to
                    ' 10 and 11 upward. For "5.2", w1 and w2 become 5.1.
                    If (w1 >= 0) And (w1 <= 5.6) Then
                        If s2 = 0 Then
                            w2 = (w1 - 0.01)
                            w1 = (w1 - 0.89)
                        ElseIf s2 = 0 Then
                            w2 = (w1 - 0.01)
                            w1 = (w1 - 0.89)
                        ElseIf s2 = 1 Then
                            w1 = Format((w1 + 0), "0.0")
                            w2 = Format((w1 + 0), "0.0")
                        ElseIf s2 = 2 Then
                            w1 = (w1 + 0.1)
                            w2 = w1
                        ElseIf s2 = 3 Then
                            w1 = (w1 + 0.2)
                            w2 = w1
                        ElseIf s2 = 4 Then
                            w1 = (w1 + 0.3)
                            w2 = w1
                        ElseIf s2 = 5 Then
                            w1 = (w1 + 0.4)
                            w2 = w1
                        ElseIf s2 = 6 Then
                            w1 = (w1 + 0.5)
                            w2 = w1
                        ElseIf s2 = 7 Then
                            w1 = (w1 + 0.6)
                            w2 = w1
                        ElseIf s2 = 8 Then
                            w1 = (w1 + 0.7)
                            w2 = w1
                        ElseIf s2 = 9 Then
                            w1 = (w1 + 0.8)
                            w2 = w1
                        ElseIf s2 = 10 Then
                            w1 = (w1 + 0.9)
                            w2 = w1
                        ElseIf s2 = 11 Then
                            ' As with the width, w2 is taken from the whole part before w1
                            ' changes: "4.11" gives 4.10 to 4.91.
                            w2 = Format((w1 + 0.91), "0.00")
                            w1 = Format((w1 + 0.1), "0.00")
                        End If

                    ElseIf (w1 > 5.6) And (w1 <= 10.3) Then
                        ' This band is one step behind the first: "7.0" gives 6.10 to 6.91, and
                        ' "7.3" gives 7.1.
                        If s2 = 0 Then
                            w2 = Format((w1 - 0.09), "0.00")
                            w1 = Format((w1 - 0.9), "0.00")
                        ElseIf s2 = 0 Then
                            w2 = Format((w1 - 0.09), "0.00")
                            w1 = Format((w1 - 0.9), "0.00")
                        ElseIf s2 = 1 Then
                            w2 = (w1 - 0.01)
                            w1 = (w1 - 0.89)
                        ElseIf s2 = 2 Then
                            w1 = Format((w1 + 0), "0.0")
                            w2 = Format((w1 + 0), "0.0")
                        ElseIf s2 = 3 Then
                            w1 = (w1 + 0.1)
                            w2 = w1
                        ElseIf s2 = 4 Then
                            w1 = (w1 + 0.2)
                            w2 = w1
                        ElseIf s2 = 5 Then
                            w1 = (w1 + 0.3)
                            w2 = w1
                        ElseIf s2 = 6 Then
                            w1 = (w1 + 0.4)
                            w2 = w1
                        ElseIf s2 = 7 Then
                            w1 = (w1 + 0.5)
                            w2 = w1
                        ElseIf s2 = 8 Then
                            w1 = (w1 + 0.6)
                            w2 = w1
                        ElseIf s2 = 9 Then
                            w1 = (w1 + 0.7)
                            w2 = w1
                        ElseIf s2 = 10 Then
                            w1 = (w1 + 0.8)
                            w2 = w1
                        ElseIf s2 = 11 Then
                            w1 = (w1 + 0.9)
                            w2 = w1
                        End If

                    ElseIf (w1 > 10.3) Then
                        ' This band is two steps behind the first: "12.0" gives 11.9, and "12.5"
                        ' gives 12.2.
                        If s2 = 0 Then
                            w1 = (w1 - 0.1)
                            w2 = w1
                        ElseIf s2 = 0 Then
                            w1 = (w1 - 0.1)
                            w2 = w1
                        ElseIf s2 = 1 Then
                            w2 = Format((w1 - 0.09), "0.00")
                            w1 = Format((w1 - 0.9), "0.00")
                        ElseIf s2 = 2 Then
                            w2 = (w1 - 0.01)
                            w1 = (w1 - 0.89)
                        ElseIf s2 = 3 Then
                            w2 = Format((w1 + 0), "0.0")
                            w1 = Format((w1 + 0), "0.0")
                        ElseIf s2 = 4 Then
                            w1 = (w1 + 0.1)
                            w2 = w1
                        ElseIf s2 = 5 Then
                            w1 = (w1 + 0.2)
                            w2 = w1
                        ElseIf s2 = 6 Then
                            w1 = (w1 + 0.3)
                            w2 = w1
                        ElseIf s2 = 7 Then
                            w1 = (w1 + 0.4)
                            w2 = w1
                        ElseIf s2 = 8 Then
                            w1 = (w1 + 0.5)
                            w2 = w1
                        ElseIf s2 = 9 Then
                            w1 = (w1 + 0.6)
                            w2 = w1
                        ElseIf s2 = 10 Then
                            w1 = (w1 + 0.7)
                            w2 = w1
                        ElseIf s2 = 11 Then
                            w1 = (w1 + 0.8)
                            w2 = w1
                        End If

                    End If
                End If
            Next
            ' cmbsize is parsed in its own Try so that a bad value there gets its own message and
            ' the function stops before writing anything.
            Try
                Trim(cmbsize.Text)
                val = cmbsize.Text
                ' As with the actual size, the last "x" or "X" splits the text. With none, cval1
                ' stays Nothing and the next loop throws into the Catch below.
                For k = 1 To val.Length
                    If (Mid(val, k, 1) = "x") Or (Mid(val, k, 1) = "X") Then
                        cval1 = Mid(val, 1, k - 1)
                        cval2 = Mid(val, k + 1, val.Length)
                    End If
                Next
                ' A fraction of 10 gives whole + 0.91, and 11 gives whole + 0.99; any other
                ' fraction uses the side as a plain decimal. So "4.10" gives 4.91 and "4.5" gives
                ' 4.5. A side with no dot leaves max1 at 0, so any non-negative wmin2 reaches it.
                For i = 1 To cval1.Length
                    If (Mid(cval1, i, 1) = ".") Then
                        str = Mid(cval1, 1, i - 1)
                        s3 = Mid(cval1, i + 1, cval1.Length)
                        If s3 = 10 Then
                            max1 = (str + 0.91)
                        ElseIf s3 = 11 Then
                            max1 = (str + 0.99)
                        Else
                            max1 = cval1
                        End If
                    End If
                Next
                ' Derives min1 from the second cmbsize side by the same rule. A side with no dot
                ' leaves min1 at 0.
                For j = 1 To cval2.Length
                    If (Mid(cval2, j, 1) = ".") Then
                        text = Mid(cval2, 1, j - 1)
                        s3 = Mid(cval2, j + 1, cval2.Length)
                        If s3 = 10 Then
                            min1 = (text + 0.91)
                        ElseIf s3 = 11 Then
                            min1 = (text + 0.99)
                        Else
                            min1 = cval2
                        End If
                    End If
                Next
                ' These keep the sides as entered, converted to Decimal, for writing back when a
                ' side is kept.
                max2 = cval1
                min2 = cval2
            Catch e1
                MsgBox("Please Fill Correct  Size")
                Exit Function
            End Try
            ' Each side is decided on its own. If the actual upper bound reaches the threshold,
            ' the cmbsize value is kept; otherwise the actual lower bound replaces it. Ties hit
            ' the earlier branch, so a side is kept on equality, and the four branches cover every
            ' case. For example, actual "3.5x5.2" gives 3.4 and 5.1, and cmbsize "4.5x5" gives
            ' max1 4.5 and min1 0. Since 3.4 < 4.5 and 5.1 ≥ 0, the result is "3.4X5". The
            ' separator written back is always upper-case.
            If (wmin2 >= max1) And (w2 >= min1) Then
                cmbsize.Text = max2 & "X" & min2
            ElseIf (wmin2 >= max1) And (w2 <= min1) Then
                cmbsize.Text = max2 & "X" & w1
            ElseIf (wmin2 <= max1) And (w2 <= min1) Then
                cmbsize.Text = wmin1 & "X" & w1
            ElseIf (wmin2 <= max1) And (w2 >= min1) Then
                cmbsize.Text = wmin1 & "X" & min2
            End If
        Catch e2 As Exception
            MsgBox("Please Fill Correct Acctual Size")
        End Try
    End Function

    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        ' Enter moves the user on to the actual-size box.
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
