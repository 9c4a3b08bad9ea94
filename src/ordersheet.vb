' Declares part of the ordersheet Windows form: controls held in Friend WithEvents fields, private
' working fields for bale numbers, quantities and lists of strings, and a constructor that calls
' InitializeComponent.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents txtdays As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls, and WithEvents lets methods
    ''' bind to their events with Handles clauses; assigning a new control to such a field moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cmbcarptlabl As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cmbsipagncy As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbmark As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cmbrol As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmbtotlabl As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the txt prefix, txtvesel, txtpakstctn, txtordersheet and TxtByrdgn are ComboBoxes,
    ''' so each has an item list as well as Text.
    ''' </summary>
    Friend WithEvents txtvesel As System.Windows.Forms.ComboBox
    Friend WithEvents txtpakstctn As System.Windows.Forms.ComboBox
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtordersheet As System.Windows.Forms.ComboBox
    Friend WithEvents lblOsNo As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkorderExel As System.Windows.Forms.CheckBox
    Friend WithEvents TxtByrdgn As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' SBale has no initializer and starts at 0, while StrtBale and EnBale start at 1.
    ''' </summary>
    Dim SBale As Integer
    Dim StrtBale As Integer = 1
    Dim EnBale As Integer = 1
    ''' <summary>
    ''' The totals have different ranges: TotQuantity is Long, gloQnty is Integer (at most
    ''' 2,147,483,647), and totqnty is Double.
    ''' </summary>
    Dim TotQuantity As Long = 0
    Dim x As Integer = 0, i As Integer = 0
    Dim listRow As Integer
    Dim gloQnty As Integer
    ''' <summary>
    ''' VB ignores case, so inside this class the field len hides the Len function.
    ''' </summary>
    Dim len As Char = "M"c
    ''' <summary>
    ''' strAltBale and insxx stay Nothing until assigned, so reading strAltBale.Length before that
    ''' throws NullReferenceException.
    ''' </summary>
    Dim strAltBale As String()
    Dim fst As Boolean = False
    Dim avgwt As Decimal
    Dim ind As Integer
    Dim g As Integer
    Dim count As Integer = 0
    ''' <summary>
    ''' Each form instance creates its own empty lists here, so these fields are never Nothing.
    ''' </summary>
    Dim qualityvar As New List(Of String)
    Dim designvar As New List(Of String)
    Dim colorvar As New List(Of String)
    Dim sizvar As New List(Of String)
    Dim shape As New List(Of String)
    Dim tnov As New List(Of String)
    Dim counter As Integer = 0
    Dim insxx As ListView.SelectedIndexCollection
    Dim indxx As Integer
    Dim totqnty As Double = 0

    ''' <summary>
    ''' The control fields have no initializers, so constructor code that uses them must follow this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
