' Declares the fields of a Windows Forms form: labels, combo boxes, text boxes, date pickers, a
' list box, a check box, buttons, a panel and column headers, plus a few private values. The
' constructor builds the controls through InitializeComponent, and Dispose tears down the designer
' component container before the base form. The Imports put MySQL client types and SysSetting
' members in scope for this file.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.SysSetting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFinishingOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets code elsewhere in the assembly reach these controls, and WithEvents lets Handles
    ''' clauses bind event handlers to them; assigning a new control to one of these fields moves
    ''' those bindings to the new control.
    ''' </summary>
    Friend WithEvents lblfAddress As System.Windows.Forms.Label
    Friend WithEvents lblfName As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlRecieve As System.Windows.Forms.Panel
    Friend WithEvents lblrOrderSheet As System.Windows.Forms.Label
    Friend WithEvents lblrContact As System.Windows.Forms.Label
    Friend WithEvents lblrAddress As System.Windows.Forms.Label
    Friend WithEvents lblrName As System.Windows.Forms.Label
    Friend WithEvents lbRFinishingProcess As System.Windows.Forms.ListBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbChallan As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpReturnDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbRPerson As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtOrderFor As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentTerm As System.Windows.Forms.TextBox
    Friend WithEvents dtpStartDelDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtSlipNo As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmbratein As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbJobOrderNo As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbRejectedRepair As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReceivedBy As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIPONo As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A plain Dim at class level makes these fields private to the class and shared by every part
    ''' of the partial class; the Integers start at 0 and the Strings at Nothing until something
    ''' assigns them.
    ''' </summary>
    Dim index As Integer
    Dim isuIndex As Integer
    Dim osname As String
    Dim rWidth As Integer
    Dim uWidth As Integer
    Dim OrderSheet As String

    ''' <summary>
    ''' Control fields stay Nothing until InitializeComponent assigns them, so any setup added to
    ''' this constructor belongs after that call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; components may also be Nothing if no components were ever registered
            ' with it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
