' Checks a carpet size typed as width x length, showing a critical message box and returning False
' when the text has more than one x separator or more than one decimal point on either side;
' otherwise it returns True.
Imports MySql.Data.MySqlClient

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    Public Function check_size(ByVal strSize As String) As Boolean
        Dim i As Integer
        Dim flag As Boolean = False
        Dim Width As String = Nothing
        Dim Length As String = Nothing
        Dim count As Integer
        ' Only the first x or X splits the text, so for "12.5 x 8" Width becomes "12.5" and Length
        ' "8", both trimmed.
        For i = 1 To strSize.Length
            If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                Width = Trim(Mid(strSize, 1, i - 1))
                Length = Trim(Mid(strSize, i + 1))
                flag = True
                Exit For
            End If
        Next
        ' Without any x, count stays 0, so the final check passes and True is returned, as it is
        ' for an empty string.
        count = 0
        If flag = True Then
            For i = 1 To strSize.Length
                If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                    count += 1
                End If
            Next
            ' For example, "3x4x5" counts 2 separators and is rejected here.
            If count > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                check_size = False
                Exit Function
            End If
            count = 0
            For i = 1 To Width.Length
                If Mid(Width, i, 1) = "." Then
                    count += 1
                End If
            Next
            If count > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                check_size = False
                Exit Function
            End If
            count = 0
            For i = 1 To Length.Length
                If Mid(Length, i, 1) = "." Then
                    count += 1
                End If
            Next
        End If
        ' Here count holds the decimal points in Length, so "2x1.2.3" is rejected.
        If count > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            check_size = False
            Exit Function
        End If
        check_size = True
    End Function
End Class
