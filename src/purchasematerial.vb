' Declares the controls and working state of a Windows Forms form. The controls are list views
' with their column headers, combo boxes, text boxes, buttons, check boxes, panels and a date
' picker. The state is counters, Decimal totals, a selection reference and several string lists
' kept across events. The constructor builds the controls before anything else runs, and Dispose
' releases the designer's component container and then hands off to the base form. Every control
' field is declared WithEvents, so any handler bound to one with a Handles clause depends on that
' field's name and type.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.data
Imports System.Data.sqlclient
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class purchasematerial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Release the component container only on an explicit Dispose (disposing True), not from
        ' finalization, where managed objects may already be gone; the Nothing check covers a form
        ' whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs after the container is released, so the form's own handle and child
        ' controls are torn down last; skipping it would leave those resources alive.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses; each of these fields stays Nothing
    ''' until the constructor's initialisation assigns a control to it.
    ''' </summary>
    Friend WithEvents listview1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtgst As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtaddr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtinvno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltype As System.Windows.Forms.Label
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents lbltotalrate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbdate is a DateTimePicker despite its prefix, so its value comes from Value rather than
    ''' combo-box members such as SelectedItem.
    ''' </summary>
    Friend WithEvents cmbdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbsubmat As System.Windows.Forms.ComboBox
    Friend WithEvents txtchallan As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmblot As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbdyrname As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtdyrchno As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbosno As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' txtid is a ComboBox despite its prefix, so code reading it gets Text or SelectedItem, not
    ''' TextBox-only members.
    ''' </summary>
    Friend WithEvents txtid As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cmbOrdno As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Chkopnstk As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkordr As System.Windows.Forms.CheckBox
    Friend WithEvents chkcolr As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblosno As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ChkalMtr As System.Windows.Forms.CheckBox
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' cmbstt and its label are the last control fields; new controls added to the form follow the
    ''' same WithEvents declaration pattern so handlers can bind to them.
    ''' </summary>
    Friend WithEvents cmbstt As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label

    ''' <summary>
    ''' q starts explicitly at zero, while total, balance and vatamount are Decimal fields that
    ''' default to zero; Decimal keeps base-ten amounts exact, so 0.1 + 0.2 sums to exactly 0.3.
    ''' </summary>
    Dim q As Integer = 0
    Dim total As Decimal
    Dim balance As Decimal
    Dim vatamount As Decimal
    ''' <summary>
    ''' indexs holds a ListView's selected-index collection, which is tied to that list's selection
    ''' rather than being a fixed copy; indx is a separate single Integer.
    ''' </summary>
    Dim indexs As ListView.SelectedIndexCollection
    Dim indx As Integer
    ''' <summary>
    ''' ad1 is a String flag set to the text of Boolean.FalseString, so any test against it compares
    ''' strings, not Boolean values.
    ''' </summary>
    Dim ad1 As String = Boolean.FalseString
    ''' <summary>
    ''' id, osno, dat and ilen are all String fields and start as Nothing until assigned, so reading
    ''' one before it is set yields Nothing, not an empty string.
    ''' </summary>
    Dim id As String
    Dim osno As String
    Dim dat As String
    Dim ilen As String
    ''' <summary>
    ''' Each list is created empty with the form instance, and all hold strings, so numeric entries
    ''' such as quantities or areas must be parsed before any arithmetic.
    ''' </summary>
    Private tno_list As New List(Of String)()
    Private isu_qnty As New List(Of String)()
    Private quality_list As New List(Of String)()
    Private design_list As New List(Of String)()
    Private color_list As New List(Of String)()
    Private size_list As New List(Of String)()
    Private calc_siz_list As New List(Of String)()
    Private area_list As New List(Of String)()
    ''' <summary>
    ''' len is a list of strings, distinct from the single String field ilen declared above.
    ''' </summary>
    Private len As New List(Of String)()

    ''' <summary>
    ''' The constructor calls InitializeComponent first; until that call completes, every control
    ''' field is Nothing, and touching one raises a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
