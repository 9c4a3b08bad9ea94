' Declares the carpet purchase form as a partial Windows Forms class, holding its designer-created
' controls as WithEvents fields so handlers can bind to them. It also keeps form-level counters, a
' carpet number and ListView selection fields that persist between events for the life of one form
' instance. The constructor builds the controls, and Dispose releases the designer component
' container before handing cleanup to the base Form.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtnameid As System.Windows.Forms.ComboBox
    Friend WithEvents txtweight As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbyearcod As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtqntt As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtsrno As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Chkopnstk As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkorderExel As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' i and q start at zero for each new form instance; the other fields stay Nothing or zero
    ''' until assigned.
    ''' </summary>
    Dim i As Integer = 0
    Dim CarpetNo As String
    Dim collectionIndexes As System.Windows.Forms.ListView.SelectedIndexCollection
    Dim collectionIndex As Integer
    Dim indexs As System.Windows.Forms.ListView.SelectedIndexCollection
    Dim indx As Integer
    Dim q As Integer = 0
    Dim ind As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents control fields exist before any event
    ''' handler reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so the check avoids a null reference; disposing is False on
        ' the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the Form still releases its window handle and child
        ' controls even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
