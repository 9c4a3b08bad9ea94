Imports MySql.Data.MySqlClient

''' <summary>
''' Material requirement of one buyer order: for every sheetdetails line, area (calculateArea of
''' the size in the line's unit) times pieces times the quantity plus wastage per unit that
''' materialsetting2 holds for the line's quality and design, summed per material and submaterial.
''' </summary>
Public Class Mat_req_forPO
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Order No", .Location = New Point(20, 24), .AutoSize = True}
    Friend WithEvents cmbosno As New ComboBox With {.Location = New Point(100, 20), .Size = New Size(180, 24)}
    Friend WithEvents Button1 As New Button With {.Text = "&Show", .Location = New Point(290, 18), .Size = New Size(85, 28)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(385, 18), .Size = New Size(85, 28)}
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(20, 60), .Size = New Size(450, 300), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Material Requirement"
        Me.ClientSize = New Size(490, 380)
        Me.StartPosition = FormStartPosition.CenterScreen
        ListView1.Columns.Add("Material", 150)
        ListView1.Columns.Add("Sub Material", 150)
        ListView1.Columns.Add("Quantity", 120)
        Me.Controls.AddRange(New Control() {Label1, cmbosno, Button1, Button2, ListView1})
    End Sub

    Private Sub Mat_req_forPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand("select distinct(osno) from ordersheet order by osno", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            cmbosno.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each line: quality, design, area of all its pieces.
        Dim qualities As New List(Of String), designs As New List(Of String), areas As New List(Of Decimal)
        Dim cmd As New MySqlCommand("select * from sheetdetails where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            Dim unit As String = "Piece"
            ' Column 11 holds a one-letter unit code, trimmed first. Any other code leaves the
            ' unit as "Piece".
            Select Case Trim(dr.GetString(11))
                Case "M" : unit = "Meter"
                Case "F" : unit = "Feet"
                Case "Y" : unit = "Yard"
                Case "I" : unit = "Inch"
            End Select
            ' Zeroed before each call, so a line where calculateArea leaves cAREA unchanged adds 0
            ' instead of the previous line's area.
            cAREA = 0
            calculateArea(dr.GetString(1), unit)
            qualities.Add(dr.GetString(14))
            designs.Add(dr.GetString(2))
            ' Column 5 is the piece count. Example: an area of 2.5 with 4 pieces stores 10.
            areas.Add(cAREA * dr.GetValue(5))
        End While
        ' The reader must be closed before the materialsetting2 queries below can run on the same
        ' connection. That is why the lines are first collected into parallel lists.
        dr.Close()
        ' names and totals stay index-aligned. Each material and submaterial pair appears once,
        ' and its running sum sits at the same index.
        Dim names As New List(Of String), totals As New List(Of Decimal)
        For i As Integer = 0 To qualities.Count - 1
            cmd = New MySqlCommand("select material,submaterial,quantity,wastage from materialsetting2 where quality=@quality and design=@design", con)
            cmd.Parameters.AddWithValue("@quality", qualities(i))
            cmd.Parameters.AddWithValue("@design", designs(i))
            dr = cmd.ExecuteReader
            While dr.Read
                ' Joining with a tab merges the same pair across all order lines. The pair is
                ' split back apart when it is displayed.
                Dim name As String = dr.GetString(0) & vbTab & dr.GetString(1)
                If Not names.Contains(name) Then
                    names.Add(name)
                    totals.Add(0)
                End If
                ' Quantity plus wastage per unit, times the line's area. Example: 0.2 and 0.05
                ' with area 10 add 2.5 to the total.
                totals(names.IndexOf(name)) += (dr.GetValue(2) + dr.GetValue(3)) * areas(i)
            End While
            dr.Close()
        Next
        ' Cleared first, so each Show lists only the chosen order. An order with no lines, or no
        ' settings, leaves the list empty.
        ListView1.Items.Clear()
        For i As Integer = 0 To names.Count - 1
            Dim itm As ListViewItem = ListView1.Items.Add(names(i).Split(vbTab)(0))
            itm.SubItems.Add(names(i).Split(vbTab)(1))
            ' Totals are shown to three decimals, for example 2.5 shows as 2.500.
            itm.SubItems.Add(Format(totals(i), "0.000"))
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
