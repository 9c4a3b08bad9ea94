Imports clsFunctionClass
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports dbBR



Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the Quality box with the qualities in finishedstock.
    ''' </summary>
    Private Sub StockSummery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select distinct(quality) from finishedstock order by quality", con)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            cmbgrade.Items.Add(rd.GetString(0))
            cmbgrade.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()
    End Sub

    ''' <summary>
    ''' Refills Select Design with the designs of the chosen quality.
    ''' </summary>
    Private Sub cmbgrade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgrade.SelectedIndexChanged
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select distinct(design) from finishedstock where quality = @quality order by design", con)
        cmd.Parameters.AddWithValue("@quality", cmbgrade.Text)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            ComboBox1.Items.Add(rd.GetString(0))
            ComboBox1.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()
    End Sub

    ''' <summary>
    ''' By Date switches the From and To dates on; without it the summary runs from 1 April.
    ''' </summary>
    Private Sub chk_date_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_date.CheckedChanged
        datefrom.Enabled = chk_date.Checked
        dateto.Enabled = chk_date.Checked
        Label3.Enabled = chk_date.Checked
    End Sub

    ''' <summary>
    ''' Carpet No Wise: the finished stock listed carpet by carpet.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Dim f As New StockDetails
        f.ShowDialog()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Quality / Const. / Design / Size Wise: the summary is shown again in the grouping just chosen
    ''' (not while the designer sets Quality Wise before the form is shown).
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, RadioButton2.CheckedChanged
        If sender.Checked And Me.Visible Then
            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Close and Show light up while the mouse rests on them.
    ''' </summary>
    Private Sub Button1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseHover, Button2.MouseHover
        sender.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub Button1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave, Button2.MouseLeave
        sender.ResetBackColor()
        sender.UseVisualStyleBackColor = True
    End Sub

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
                load_Data_ColorWise()
            Else
                ' With neither CheckBox2 nor CheckBox1 checked, RadioButton2 selects
                ' load_Data_SizeWise. If none of the three is checked, the quality-wise
                ' load_Data_SummeryWise2 runs as the default.
                If RadioButton2.Checked = True Then
                    load_Data_SizeWise()
                Else
                    load_Data_SummeryWise2()
                End If
            End If
        End If
    End Sub
End Class
