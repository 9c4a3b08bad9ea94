' Sets up the form with its designer-built controls, disposes its designer components when the
' form is disposed, and holds form-level fields with their starting values.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim ind As Integer = -1, tablName As String = "rawstock", i As Integer = 0
    Dim ksz As String = ""
    Dim rt As Decimal = 0, fill_rate As Decimal = 0, rate_found As Boolean = False
    Dim stor_tbl As String = ""
    Dim dat As New List(Of String)

    Dim len1 As String = "0", len2 As String = "0",
        rate1 As Double = 0, rate2 As Double = 0, suboption As String = "---", fi_type As String = ""

    Dim suboptionrec As String = "---", raterec1 As Double = 0, raterec2 As Double = 0
    Dim lenrec1 As String = "---", lenrec2 As String = "---"

    Dim suboptionec As String = "---", rateec1 As Double = 0, rateec2 As Double = 0
    Dim lenec1 As String = "---", lenec2 As String = "---"

    Dim trec As Integer = 0, tbal As Integer = 0, clear_row As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer's controls exist before anything touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose (disposing is True),
        ' and only when the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form cleanup runs on every path, whatever disposing is.
        MyBase.Dispose(disposing)
    End Sub

End Class
