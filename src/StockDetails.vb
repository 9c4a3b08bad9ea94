' Lays out a stock listing form and its buttons. One button closes the form and another opens the
' stock report as a modal dialog. createHeader rebuilds the ListView columns, and the CheckBox3
' state chooses which two columns end the header.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents bgShowAll As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnprinttoexcel As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnShowAllStock As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdgn As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbosno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcolor As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Read by createHeader: checked gives pricing columns, unchecked gives carpet-number and
    ''' remarks columns.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hands this form itself to the shared FadeClose helper rather than calling Close
        ' directly.
        TORVAVIK.components.FadeClose(Me)
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dlg As New StockReport()
        ' ShowDialog blocks until the report window is closed, so the Focus call below runs only
        ' after the user dismisses it.
        dlg.ShowDialog()
        dlg.Focus()
    End Sub
    Function createHeader() As Boolean
        ' ListView.Clear removes columns as well as items, so each call starts from zero columns
        ' and repeated calls do not stack duplicate headers.
        ListView1.Clear()
        ListView1.Items.Clear()
        ' The eight columns from Order No to Area are added on every call, in this order, with
        ' widths in pixels.
        ListView1.Columns.Add("Order No", 100)
        ListView1.Columns.Add("Carpet No.", 80)
        ListView1.Columns.Add("Quality", 100)
        ListView1.Columns.Add("Design", 100)
        ListView1.Columns.Add("Color", 80)
        ListView1.Columns.Add("Size", 80)
        ListView1.Columns.Add("Shape", 80)
        ListView1.Columns.Add("Area", 80)
        ' Either branch adds exactly two columns, so the header always has ten. For example, with
        ' CheckBox3 checked the last two are Rate (50) and Amount (80); unchecked, they are C.No
        ' (50) and Remarks (100).
        If Not CheckBox3.Checked Then
            ListView1.Columns.Add("C.No ", 50)
            ListView1.Columns.Add("Remarks", 100)
        Else
            ListView1.Columns.Add("Rate", 50)
            ListView1.Columns.Add("Amount", 80)
        End If
    End Function
End Class
