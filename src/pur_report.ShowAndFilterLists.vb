''' <summary>
''' Start-up lists, the Show button and the design / colour lists of the stock summary. Show runs the
''' report of the ticked option (Production, By Size, By Design, By Colour, size chart) or, with none
''' ticked, the summary by quality.
''' </summary>
Partial Public Class pur_report

    Private Sub pur_report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbqlity, "select distinct(quality) from finishedstock order by quality")
        FillCombo(cmbsize, "select distinct(msize) from sizescale order by msize")
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If CheckBox1.Checked Then
            load_Rec_data_Sample()
        ElseIf CheckBox2.Checked Then
            load_data_Size()
        ElseIf CheckBox3.Checked Then
            load_data_dgn()
        ElseIf CheckBox4.Checked Then
            load_data_colr()
        ElseIf CheckBox5.Checked Then
            load_data_Sizechrt()
        Else
            load_data_Sample()
        End If
    End Sub

    ''' <summary>Designs in stock, of the chosen quality when one is chosen.</summary>
    Function loddesgn()
        If cmbqlity.Text <> "" Then Return loddesgnbyqlty()
        FillCombo(cmbdegn, "select distinct(design) from finishedstock order by design")
        Return Nothing
    End Function

    Function loddesgnbyqlty()
        FillCombo(cmbdegn, "select distinct(design) from finishedstock where quality=@p0 order by design", cmbqlity.Text)
        Return Nothing
    End Function

    Function lodcolor()
        FillCombo(cmbcolor, "select distinct(color) from finishedstock where quality=@p0 and design=@p1 order by color", cmbqlity.Text, cmbdegn.Text)
        Return Nothing
    End Function
End Class
