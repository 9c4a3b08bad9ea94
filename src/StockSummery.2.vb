Imports clsFunctionClass
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports dbBR



Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' CheckBox2 is tested first, so CheckBox3 affects the run only when CheckBox2 is checked.
        If CheckBox2.Checked = True Then
            If CheckBox3.Checked = True Then
                load_Data_SummeryWise22()
            Else
                load_Data_SummeryWise()
            End If
        Else

            If CheckBox1.Checked = True Then
                load_Data_gradeWise2()
            Else
                ' With neither CheckBox2 nor CheckBox1 checked, RadioButton2 selects
                ' load_Data_gradeWise3. If none of the three is checked, load_Data_gradeWise runs
                ' as the default.
                If RadioButton2.Checked = True Then
                    load_Data_gradeWise3()
                Else
                    load_Data_gradeWise()
                End If
            End If
        End If
    End Sub
End Class
