' Builds a packing register in ListView3 from MySQL packing rows, grouped by packing date, and
' pairs each row with the first purchase row that has the same bale number. Button17_Click shows
' one of four list views, chosen by the checked radio button, hides the other three, and calls the
' loader that fills it. CheckBox2 switches every query in only_sal_data between
' packingdetail/purchase and packingdetail2/purchase2. Areas come back through the shared cAREA
' field, which is reset before each calculateArea call and read right after it, so those steps
' must stay together.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Office


Imports Microsoft.Reporting.WinForms
Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Datto and Datfrom bound the packing dates only when cmbid is empty; both are passed to
    ''' CheckGreaterMonth as text.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbOrderSheetNo As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    ''' <summary>
    ''' When checked, only_sal_data reads packingdetail2 and purchase2 instead of packingdetail and
    ''' purchase.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkmatrl As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView4 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Fills ListView3 in two passes: it first collects and orders the distinct packing dates that
    ''' match the filters, then runs one detail query per date, so rows appear grouped by date in
    ''' that order. It expects con to be open already; con1 is opened and closed once per row for
    ''' the purchase lookup.
    ''' </summary>
    Public Function only_sal_data()
        Dim cnt As Integer
        ListView3.Items.Clear()
        Dim pdat As New List(Of String)
        Dim com As New MySqlCommand
        Dim cmd As New MySqlCommand
        Dim cnt1 As Integer = 0
        Dim area As String = ""
        Dim cmd1 As MySqlCommand

        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim sql As String
        ' The four If branches cover every empty/non-empty combination of the two filter boxes, so
        ' sql is always assigned.
        Select Case CheckBox2.Checked
            Case True
                If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                    sql = "select distinct(pdat) from packingdetail2"
                ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                    sql = "select distinct(pdat) from packingdetail2 where packinglistno=@packinglistno"
                ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                    sql = "select distinct(pdat) from packingdetail2 where orderno=@orderno"
                ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                    sql = "select distinct(pdat) from packingdetail2 where orderno=@orderno and packinglistno=@packinglistno "
                End If
            Case False
                If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                    sql = "select distinct(pdat) from packingdetail"
                ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                    sql = "select distinct(pdat) from packingdetail where packinglistno=@packinglistno"
                ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                    sql = "select distinct(pdat) from packingdetail where orderno=@orderno"
                ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                    sql = "select distinct(pdat) from packingdetail where orderno=@orderno and packinglistno=@packinglistno "
                End If
        End Select

        ' Both parameters are bound whichever query text was chosen, so each branch finds the
        ' names it uses.
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@packinglistno", cmbid.Text)
        cmd.Parameters.AddWithValue("@orderno", cmbOrderSheetNo.Text)
        dr = cmd.ExecuteReader

        While dr.Read = True
            ' A packing list number overrides the date range; otherwise a date is kept only when
            ' CheckGreaterMonth holds for both (Datfrom, date) and (date, Datto).
            If cmbid.Text <> "" Then
                pdat.Add(dr.GetString(0))
            Else

                If TORVAVIK.components.CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And TORVAVIK.components.CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then
                    pdat.Add(dr.GetString(0))
                End If
            End If
        End While
        dr.Close()
        ' Bubble sort: a pair is swapped whenever CheckGreaterMonth(earlier, later) is false, so
        ' the final order is whatever that check treats as ascending. With three dates, pass 1
        ' compares positions 0-1 and 1-2, and pass 2 compares only 0-1. With zero or one date the
        ' outer loop does not run.
        For a = 1 To pdat.Count - 1
            For j = 1 To pdat.Count - a
                If TORVAVIK.components.CheckGreaterMonth(pdat(j - 1), pdat(j)) Then
                Else
                    Dim dt As String = pdat(j)
                    pdat(j) = pdat(j - 1)
                    pdat(j - 1) = dt
                End If
            Next
        Next
        ' cnt is the index of the item just added; this holds because ListView3 was cleared at the
        ' start and cnt grows by one for each added row.
        cnt = 0
        Dim totqty1 As Decimal = 0
        Dim totqtyg As Integer = 0
        ' Each date gets the same table and filters as the first pass, plus pdat, so rows are
        ' listed date by date.
        For j = 0 To pdat.Count - 1
            Select Case CheckBox2.Checked
                Case True
                    If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                        sql = "select * from packingdetail2 where pdat=@pdat"
                    ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                        sql = "select * from packingdetail2 where packinglistno=@packinglistno and pdat=@pdat"
                    ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                        sql = "select * from packingdetail2 where orderno=@orderno and  pdat=@pdat"
                    ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                        sql = "select * from packingdetail2 where orderno=@orderno and packinglistno=@packinglistno and pdat=@pdat"
                    End If
                Case False
                    If cmbid.Text = "" And cmbOrderSheetNo.Text = "" Then
                        sql = "select * from packingdetail where pdat=@pdat"
                    ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text = "" Then
                        sql = "select * from packingdetail where packinglistno=@packinglistno and pdat=@pdat"
                    ElseIf cmbid.Text = "" And cmbOrderSheetNo.Text <> "" Then
                        sql = "select * from packingdetail where orderno=@orderno and  pdat=@pdat"
                    ElseIf cmbid.Text <> "" And cmbOrderSheetNo.Text <> "" Then
                        sql = "select * from packingdetail where orderno=@orderno and packinglistno=@packinglistno and pdat=@pdat"
                    End If
            End Select

            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@packinglistno", cmbid.Text)
            cmd.Parameters.AddWithValue("@orderno", cmbOrderSheetNo.Text)
            cmd.Parameters.AddWithValue("@pdat", pdat(j))
            dr = cmd.ExecuteReader
            ' The Finally closes the reader on con even if a row throws, so the next date's
            ' ExecuteReader on the same connection can run.
            Try

            While dr.Read = True
                ' Column 17 becomes the item text. Columns 0, 13, 5, 1, 2, 3 and 4 follow as
                ' subitems, then a fixed quantity of 1.
                ListView3.Items.Add(dr.GetString(17))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(0))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(13))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(5))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(1))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(2))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(3))
                ListView3.Items(cnt).SubItems.Add(dr.GetString(4))

                ListView3.Items(cnt).SubItems.Add("1")
                ' Packing unit codes M, Y, P and F map to calculateArea units. Any other code
                ' leaves cAREA at 0, so the area shows 0.0000.
                cAREA = 0
                If dr.GetString(6) = "M" Then
                    calculateArea(dr.GetString(4), "Meter")
                ElseIf dr.GetString(6) = "Y" Then
                    calculateArea(dr.GetString(4), "Yard")
                ElseIf dr.GetString(6) = "P" Then
                    calculateArea(dr.GetString(4), "Piece")
                ElseIf dr.GetString(6) = "F" Then
                    calculateArea(dr.GetString(4), "Feet")
                End If
                area = Format(cAREA, "0.0000")

                ListView3.Items(cnt).SubItems.Add(area)
                ListView3.Items(cnt).SubItems.Add(dr.GetString(12))
                ' Column 12 is multiplied by the formatted area string through implicit numeric
                ' conversion; for example, 12 and 2.5000 give 30.00.
                ListView3.Items(cnt).SubItems.Add(Format((dr.GetString(12) * area), "0.00"))

                ListView3.Items(cnt).SubItems.Add(dr.GetString(0))
                Dim pord As Decimal = 0
                ' cAREA is reset again so the purchase-side area starts from 0; if no purchase row
                ' matches, both the area and pcal stay 0.
                cAREA = 0
                Dim unit1 As String
                Try


                    ' A second connection is used because dr still holds an open reader on con.
                    con1.Open()
                    Dim sql1 As String
                    Select Case CheckBox2.Checked
                        Case True
                            sql1 = "select * from purchase2 where baleno=@baleno"
                        Case False
                            sql1 = "select * from purchase where baleno=@baleno"
                    End Select
                    cmd1 = New MySqlCommand(sql1, con1)
                    ' The bale number in packing column 5 links the packing row to purchase; Exit
                    ' While means only the first matching purchase row is used.
                    cmd1.Parameters.AddWithValue("@baleno", dr.GetString(5))
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read
                        Dim pord1 As String = dr1.GetString(7)
                        pord = dr1.GetString(9)
                        unit1 = dr1.GetString(10)
                        If unit1 = "M" Then
                            calculateArea(dr1.GetString(7), "Meter")
                        ElseIf unit1 = "F" Then
                            calculateArea(dr1.GetString(7), "Feet")

                        ElseIf unit1 = "Y" Then
                            calculateArea(dr1.GetString(7), "Yard")

                        ElseIf unit1 = "I" Then
                            calculateArea(dr1.GetString(7), "Inch")
                        Else
                            calculateArea(dr1.GetString(7), "Piece")
                        End If
                        pord = 0
                        pord = dr1.GetString(9)
                        Exit While
                    End While

                    dr1.Close()
                    con1.Close()

                Catch ex As Exception
                    ' The exception is swallowed: the row is still added with whatever cAREA and
                    ' pord held at that point.
                    con1.Close()
                    If dr1 IsNot Nothing Then dr1.Close()
                End Try
                Dim pcal As Decimal = 0
                ' The purchase area is multiplied by the purchase column 9 value and rounded to
                ' two decimals through Format; for example, area 2.5 and 40 give 100.00.
                pcal = Format(cAREA * pord, "0.00")
                ' cAREA is added unformatted, unlike the packing-side area.
                ListView3.Items(cnt).SubItems.Add(cAREA)
                ListView3.Items(cnt).SubItems.Add(pcal)
                cnt += 1
            End While
            Finally
                dr.Close()
            End Try
        Next
    End Function



    ''' <summary>
    ''' Each branch shows exactly one list view and hides the other three before calling its loader;
    ''' if no listed radio button is checked, nothing changes. RadioButton1 fills ListView4 through
    ''' lod_weav_data2 when chkmatrl is checked and ListView2 through lod_weav_data otherwise.
    ''' RadioButton4 also fills ListView4, through lod_weav_data3.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Select Case RadioButton2.Checked
            Case True
                ListView2.Visible = False
                ListView4.Visible = False
                ListView1.Visible = True
                ListView3.Visible = False
                only_purch_data()
            Case Else
                If RadioButton3.Checked = True Then
                    ListView1.Visible = False
                    ListView2.Visible = False
                    ListView4.Visible = False
                    ListView3.Visible = True
                    only_sal_data()
                ElseIf RadioButton1.Checked = True And chkmatrl.Checked = True Then
                    ListView1.Visible = False
                    ListView2.Visible = False
                    ListView3.Visible = False
                    ListView4.Visible = True
                    lod_weav_data2()
                ElseIf RadioButton1.Checked = True And chkmatrl.Checked = False Then
                    ListView1.Visible = False
                    ListView4.Visible = False
                    ListView3.Visible = False
                    ListView2.Visible = True
                    lod_weav_data()
                ElseIf RadioButton4.Checked = True Then
                    ListView1.Visible = False
                    ListView2.Visible = False
                    ListView3.Visible = False
                    ListView4.Visible = True
                    lod_weav_data3()
                End If
        End Select
    End Sub
End Class
