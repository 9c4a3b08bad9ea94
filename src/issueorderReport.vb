' Holds the report's state in several string lists and counters, and a constructor that builds the
' designer-defined components.
Partial Public Class issueorderReport
    Dim ord As String
    Dim sbal As Integer = 0
    Dim ebale As Integer = 0
    Dim sz, id, osno, dat, ilen As String
    ''' <summary>
    ''' Each list is created empty, not left as Nothing, so items can be added without a null check.
    ''' </summary>
    Dim tno_list As List(Of String) = New List(Of String)()
    Dim isu_qnty As List(Of String) = New List(Of String)()
    Dim quality_list As List(Of String) = New List(Of String)()
    Dim design_list As List(Of String) = New List(Of String)()
    Dim color_list As List(Of String) = New List(Of String)()
    Dim size_list As List(Of String) = New List(Of String)()
    Dim calc_siz_list As List(Of String) = New List(Of String)()
    Dim area_list As List(Of String) = New List(Of String)()
    Dim quntlist As List(Of String) = New List(Of String)()

    ''' <summary>
    ''' InitializeComponent must run first so the designer's controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
