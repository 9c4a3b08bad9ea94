' Windows Forms dialog that runs one report routine when Button3 is clicked and closes when
' Button1 is clicked. Button3 picks weav_data or purch_data from the checked radio button.
' Otherwise it requires a cmbId value and chooses fin_data2 or fin_data from the chksumry
' checkbox.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop.Excel

Partial Public Class Payment_Report
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbId As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtLrat As System.Windows.Forms.TextBox
    Friend WithEvents cmbnam As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox
    Friend WithEvents ChkalMtr As System.Windows.Forms.CheckBox
    Friend WithEvents chksumry As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The controls declared above are created by InitializeComponent, so it must run before any
    ''' handler touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' RadioButton1 is tested first, then RadioButton3, so any other state, including
        ' RadioButton2 or nothing checked, reaches the finishing branch.
        If RadioButton1.Checked = True Then
            weav_data()
        ElseIf RadioButton3.Checked = True Then
            purch_data()
        Else
            ' Only the finishing branch checks for an empty cmbId; the other two routines run
            ' without it.
            If cmbId.Text = "" Then
                MsgBox("Please select Finishing Type")
                Exit Sub
            End If
            ' A checked chksumry runs fin_data2 instead of fin_data.
            If chksumry.Checked = True Then
                fin_data2()
            Else
                fin_data()
            End If
        End If
    End Sub

End Class
