Namespace Global.Num2Aplha

    ''' <summary>
    ''' Excel column letters for column numbers: 1 is "A", 26 is "Z", 27 is "AA".
    ''' </summary>
    Public Class Num2Alpha

        ''' <summary>
        ''' The letters of the columns first to last, in order; empty when last is below first.
        ''' </summary>
        Public Function Num2Alpha(ByVal first As Integer, ByVal last As Integer) As List(Of String)
            Dim letters As New List(Of String)
            For n As Integer = first To last
                Dim s As String = ""
                Dim k As Integer = n
                Do While k > 0
                    s = Chr(65 + (k - 1) Mod 26) & s
                    k = (k - 1) \ 26
                Loop
                letters.Add(s)
            Next
            Return letters
        End Function

    End Class

End Namespace
