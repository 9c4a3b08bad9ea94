Imports MySql.Data.MySqlClient

Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the two filters for the chosen register: weaver id and order no (receipts, issues),
    ''' party and order no (purchases), packing list and order no (sales).
    ''' </summary>
    Public Function lod_id_osno()
        Dim sql As String = "select distinct id, osno from recieved"
        If RadioButton2.Checked = True Then
            sql = "select distinct sid, osno from purchase" & IIf(CheckBox2.Checked, "2", "")
        ElseIf RadioButton3.Checked = True Then
            sql = "select distinct packinglistno, orderno from packingdetail" & IIf(CheckBox2.Checked, "2", "")
        ElseIf RadioButton4.Checked = True Then
            sql = "select distinct id, osno from issueorder"
        End If
        cmbid.Items.Clear()
        cmbOrderSheetNo.Items.Clear()
        Dim dr As MySqlDataReader = New MySqlCommand(sql, con).ExecuteReader
        While dr.Read
            If Not cmbid.Items.Contains(dr.GetString(0)) Then cmbid.Items.Add(dr.GetString(0))
            If Not cmbOrderSheetNo.Items.Contains(dr.GetString(1)) Then cmbOrderSheetNo.Items.Add(dr.GetString(1))
        End While
        dr.Close()
    End Function

    ''' <summary>
    ''' Fills ListView1 with the purchased carpets of the period (purchase2 with CheckBox2), by
    ''' date, for the party in cmbid and the order in cmbOrderSheetNo when given: date, challan,
    ''' order, carpet, quality, design, colour, size, party, pcs, area, rate, amount, penalty, weight.
    ''' </summary>
    Public Function only_purch_data()
        ListView1.Items.Clear()
        Dim where As String = " where 1=1"
        If cmbid.Text <> "" Then where &= " and sid=@sid"
        If cmbOrderSheetNo.Text <> "" Then where &= " and osno=@osno"
        Dim table As String = "purchase" & IIf(CheckBox2.Checked, "2", "")
        Dim pdat As New List(Of String)
        Dim cmd As New MySqlCommand("select distinct(dat) from " & table & where, con)
        cmd.Parameters.AddWithValue("@sid", cmbid.Text)
        cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            If CheckGreaterMonth(Datfrom.Text, dr.GetString(0)) And CheckGreaterMonth(dr.GetString(0), Datto.Text) Then
                pdat.Add(dr.GetString(0))
            End If
        End While
        dr.Close()
        ' Earliest date first, as only_sal_data does.
        pdat.Sort(Function(a, b) If(a = b, 0, If(CheckGreaterMonth(a, b), -1, 1)))
        For Each d As String In pdat
            cmd.CommandText = "select * from " & table & where & " and dat=@dat"
            cmd.Parameters.AddWithValue("@dat", d)
            dr = cmd.ExecuteReader
            While dr.Read
                Dim unit As String = dr.GetString(10)
                If unit = "M" Then
                    calculateArea(dr.GetString(7), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(dr.GetString(7), "Feet")
                ElseIf unit = "Y" Then
                    calculateArea(dr.GetString(7), "Yard")
                ElseIf unit = "I" Then
                    calculateArea(dr.GetString(7), "Inch")
                Else
                    calculateArea(dr.GetString(7), "Piece")
                End If
                Dim area As String = Format(cAREA, "0.0000")
                Dim itm As ListViewItem = ListView1.Items.Add(dr.GetString(1))
                For Each c As Integer In {2, 0, 3, 5, 6, 8, 7, 4}
                    itm.SubItems.Add(dr.GetString(c))
                Next
                itm.SubItems.Add("1")
                itm.SubItems.Add(area)
                itm.SubItems.Add(dr.GetString(9))
                itm.SubItems.Add(Format(dr.GetDouble(9) * CDbl(area), "0.00"))
                itm.SubItems.Add(dr.GetString(11))
                itm.SubItems.Add(Val(dr.GetString(14)))
            End While
            dr.Close()
            cmd.Parameters.RemoveAt("@dat")
        Next
    End Function
End Class
