' Declares a Windows Forms form with WithEvents control fields, so handlers that name them with
' Handles are wired automatically, plus form-level state: unsized arrays, selection collections,
' counters and string lists. Construction runs InitializeComponent, and Dispose releases the
' components container before the base form's own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkalMtr As System.Windows.Forms.CheckBox
    Friend WithEvents chkalYd As System.Windows.Forms.CheckBox
    Friend WithEvents chkcolr As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until a ReDim or an assignment gives it a size.
    ''' </summary>
    Dim matArr1(,) As String
    Dim matList(,) As List(Of String)
    Dim z As Integer
    Dim len As Integer
    Dim issTo As String = ""
    Dim indexs As ListView.SelectedIndexCollection
    Dim indx As Integer
    Dim id As String
    Dim osno As String
    Dim dat As String
    Dim ilen As String
    ''' <summary>
    ''' Each of these lists is created with the form, so they start empty rather than Nothing.
    ''' </summary>
    Dim tno_list As New List(Of String)
    Dim isu_qnty As New List(Of String)
    Dim quality_list As New List(Of String)
    Dim design_list As New List(Of String)
    Dim color_list As New List(Of String)
    Dim size_list As New List(Of String)
    Dim calc_siz_list As New List(Of String)
    Dim area_list As New List(Of String)
    Dim quntlist As New List(Of String)
    Dim count_iss As Integer = 0
    Dim count_rec As Integer = 0
    Dim i As Integer = 0
    Dim totLabquantity As Decimal = 0
    Dim index As ListView.SelectedIndexCollection
    Dim index1 As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Starts at -1, which is below any valid zero-based index.
    ''' </summary>
    Dim ind As Integer = -1
    Dim index_s As Integer
    Dim indexes_s As ListView.SelectedIndexCollection
    Dim arr() As String
    Dim req_qnty As Decimal = 0
    Dim map As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips the container when disposing is False or when it was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
