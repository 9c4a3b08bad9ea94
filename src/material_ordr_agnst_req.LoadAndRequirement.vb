' Builds a material requirement for one order and compares it with what has already been placed.
' On load, combo boxes are filled with distinct values from the materials, ordersheet and
' color_code tables, and other setup routines run. Pressing Enter in the order box runs
' LoadSlipData, which collects every distinct tno of that order from sheetdetails, with its summed
' quantity, quality, design, color, size and area, into ListView4. Calculate then turns each
' ListView4 row into material lines in ListView3 and writes one per-material balance into
' ListView2. All queries share the connection con, so each reader is closed before the next
' command executes.
Partial Public Class material_ordr_agnst_req
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbodno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsubmat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents lblosno As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    Dim osno As String
    ''' <summary>
    ''' tno_list holds the distinct tno values of the current order, and isu_qnty holds the summed
    ''' sheetdetails quantity of the tno at the same index, stored as text.
    ''' </summary>
    Dim tno_list As New List(Of String), isu_qnty As New List(Of String)
    ''' <summary>
    ''' These lists are filled in LoadSlipData in step with tno_list, so index i of every list
    ''' describes the same tno; they are cleared each time a new order number is processed.
    ''' </summary>
    Dim quality_list As New List(Of String), design_list As New List(Of String), color_list As New List(Of String), size_list As New List(Of String), area_list As New List(Of String)
    Dim catgry As Boolean
    ''' <summary>
    ''' show_Sub_material runs after show_material, so cmbsubmat ends up holding every code rather
    ''' than only the codes of the material preselected by show_material.
    ''' </summary>
    Private Sub material_ordr_agnst_req_Load(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles MyBase.Load
        show_material()
        show_orderno()
        show_Sub_material()
        Panel3.Visible = False
        set_next_challan()
        load_qlty_size()
        lod_catgry()
        show_colr()
    End Sub
    ''' <summary>
    ''' Despite the combo name, the values loaded here come from the submaterial column, and
    ''' cmbmaterial_SelectedIndexChanged later filters codes by that same column. Errors are
    ''' swallowed, so an empty or unreachable table just leaves the box empty.
    ''' </summary>
    Function show_material() As Boolean
        cmbmaterial.Items.Clear()
        Try
            Dim str As String
            str = "select  distinct (submaterial) from materials"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()
            Do While myreader.Read()
                cmbmaterial.Items.Add(myreader.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(myreader.GetString(0))
            Loop
            myreader.Close()
            ' Preselects the last loaded value; with no rows, Items(-1) throws and the empty Catch
            ' leaves the text as it was.
            cmbmaterial.Text = cmbmaterial.Items(cmbmaterial.Items.Count - 1)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Loads the distinct order numbers that the user picks from or types, for LoadSlipData to use.
    ''' Nothing is preselected, so LoadSlipData works only with what is in cmbodno.Text.
    ''' </summary>
    Function show_orderno() As Boolean
        cmbodno.Items.Clear()
        Try
            Dim str As String
            str = "select  distinct(osno) from ordersheet"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()
            Do While myreader.Read()
                cmbodno.Items.Add(myreader.GetString(0))
                cmbodno.AutoCompleteCustomSource.Add(myreader.GetString(0))
            Loop

            myreader.Close()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Both the item list and the autocomplete source are cleared first, so calling this again
    ''' replaces the colors instead of appending duplicates.
    ''' </summary>
    Public Function show_colr() As Boolean
        txtcolor.Items.Clear()
        txtcolor.AutoCompleteCustomSource.Clear()
        Try
            Dim str As String
            str = "select  distinct (color) from color_code"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()
            Do While myreader.Read()
                txtcolor.Items.Add(myreader.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(myreader.GetString(0))
            Loop
            myreader.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Loads every distinct code from materials, not filtered by material;
    ''' cmbmaterial_SelectedIndexChanged later narrows this list.
    ''' </summary>
    Function show_Sub_material() As Boolean
        cmbsubmat.Items.Clear()
        Try
            Dim str As String
            str = "select  distinct (code) from materials"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()
            Do While myreader.Read()
                cmbsubmat.Items.Add(myreader.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(myreader.GetString(0))
            Loop
            myreader.Close()
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Enter moves focus on to the submaterial box, giving keyboard-only entry.
    ''' </summary>
    Private Sub cmbmaterial_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsubmat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stores whatever was typed in upper case when focus leaves, even if it matches no item.
    ''' </summary>
    Private Sub cmbmaterial_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmaterial.Leave
        Try
            Me.cmbmaterial.Text = Me.cmbmaterial.Text.ToUpper
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refills the code list with only the codes whose submaterial equals the chosen value.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged
        Try
            ' Closes and reopens con so this query starts on a newly opened connection; if
            ' reopening fails the error is ignored and the query below then fails into its own
            ' empty Catch.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        Try
            cmbsubmat.Items.Clear()
            cmbsubmat.AutoCompleteCustomSource.Clear()

            Dim str As String
            str = "select  distinct (code) from materials where submaterial=@submaterial"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@submaterial", cmbmaterial.Text)
            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()
            Do While myreader.Read()
                cmbsubmat.Items.Add(myreader.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(myreader.GetString(0))
            Loop

            ' Preselects the first matching code; when nothing matches, Items(0) throws and the
            ' Catch leaves cmbsubmat empty.
            cmbsubmat.Text = cmbsubmat.Items(0)
            myreader.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        Me.Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Enter triggers the whole load; the typed text is used as is, even if it is not in the list.
    ''' </summary>
    Private Sub cmbodno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbodno.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            lblosno.Text = "Order No. " & cmbodno.Text
            Label7.Text = "Materiel Requirment  For OsNo " & cmbodno.Text

            LoadSlipData()
        End If
    End Sub

    ''' <summary>
    ''' Clears both result views, reads the order's rows from sheetdetails into ListView4 with one
    ''' row per tno, then hands over to Calculate or Calculate2. ListView3 is cleared only here, and
    ''' Calculate appends to it, so the calculation depends on this method having run first.
    ''' </summary>
    Function LoadSlipData() As Boolean
        ListView3.Items.Clear()
        ListView4.Items.Clear()
        Try
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        ' The query filters and selects the same osno, so this list gets at most one entry; with
        ' no matching rows it stays empty, ListView4 stays empty and the calculation has no rows
        ' to work on.
        Dim osno_list As New List(Of String)
        osno_list.Clear()
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim str1 As String = "select distinct(osno) from sheetdetails where osno=@osno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str1, con)
        cmd.Parameters.AddWithValue("@osno", cmbodno.Text)
        Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
        myreader = cmd.ExecuteReader()
        While myreader.Read
            osno_list.Add(myreader.GetString(0))
        End While
        myreader.Close()
        Dim k As Integer = 0
        For k = 0 To osno_list.Count - 1
            Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
            Dim str As String = "select distinct(tno) from sheetdetails where osno=@osno"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@osno", osno_list(k))
            Dim myreader1 As MySql.Data.MySqlClient.MySqlDataReader
            myreader1 = cmd1.ExecuteReader()
            ' Every shared list is reset per order number, so the ListView4 rows added below come
            ' only from this order's data.
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()
            While myreader1.Read

                tno_list.Add(CType(myreader1.GetValue(0), String))

            End While
            myreader1.Close()
            Dim m As Integer = 0
            ' For each tno, all of its sheetdetails rows are added up, and the total goes into
            ' isu_qnty at the same index as the tno.
            For m = 0 To tno_list.Count - 1
                Dim cmd2 As MySql.Data.MySqlClient.MySqlCommand
                Dim str2 As String = "select quantity from sheetdetails where  tno=@tno and osno=@osno"
                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(str2, con)
                cmd2.Parameters.AddWithValue("@tno", tno_list(m))
                cmd2.Parameters.AddWithValue("@osno", osno_list(k))
                Dim myreader2 As MySql.Data.MySqlClient.MySqlDataReader
                myreader2 = cmd2.ExecuteReader()


                Dim sum As Integer = 0
                While myreader2.Read

                    sum += CType(myreader2.GetString(0), Double)
                End While
                myreader2.Close()
                isu_qnty.Add(sum)

            Next
            Dim b_quality As String = ""
            Dim size_str As String = ""
            Dim size_str_Type As String = ""

            For i = 0 To tno_list.Count - 1
                Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
                ' Only the first row returned is read, so when one tno has several rows its
                ' quality, design, color and size come from the first one.
                Dim str3 As String = "select quality,design,color,siz,maxissuebale from sheetdetails where osno=@osno and tno=@tno"
                cmd3 = New MySql.Data.MySqlClient.MySqlCommand(str3, con)
                cmd3.Parameters.AddWithValue("@osno", osno_list(k))
                cmd3.Parameters.AddWithValue("@tno", tno_list(i))
                Dim myreader3 As MySql.Data.MySqlClient.MySqlDataReader
                myreader3 = cmd3.ExecuteReader()

                myreader3.Read()
                quality_list.Add(CType(myreader3.GetValue(0), String))
                design_list.Add(CType(myreader3.GetValue(1), String))
                color_list.Add(CType(myreader3.GetValue(2), String))
                size_str = CType(myreader3.GetValue(3), String)
                size_str_Type = CType(myreader3.GetValue(4), String)
                size_list.Add(CType(myreader3.GetValue(3), String))
                ' Scans the size text up to its first ".", "X" or "x" and keeps the trimmed text
                ' before it in b_quality.
                For j As Integer = 1 To size_str.Length
                    If Mid(size_str, j, 1) = "." Or Mid(size_str, j, 1) = "X" Or Mid(size_str, j, 1) = "x" Then
                        b_quality = Trim(Mid(size_str, 1, j - 1))
                        Exit For
                    End If
                Next
                ' The one-letter code in maxissuebale selects the unit passed to calculateArea for
                ' this size. Any other letter skips the call, so the area added next is whatever
                ' cAREA already holds.
                If size_str_Type = "M" Then
                    Call calculateArea(size_str, "Meter")
                ElseIf size_str_Type = "Y" Then
                    Call calculateArea(size_str, "Yard")
                ElseIf size_str_Type = "F" Then
                    Call calculateArea(size_str, "Feet")
                ElseIf size_str_Type = "I" Then
                    Call calculateArea(size_str, "Inch")
                ElseIf size_str_Type = "P" Then
                    Call calculateArea(size_str, "Piece")
                End If
                ' Adding the area here keeps area_list aligned with tno_list.
                area_list.Add(cAREA)
                myreader3.Close()
            Next

            ' ListView4 columns are quality, design, color, size, area times quantity, and
            ' quantity. For example, an area of 2.5 and a quantity of 4 show 10 in column 4, the
            ' load that Calculate reads.
            For i = 0 To tno_list.Count - 1
                ListView4.Items.Add(quality_list(i))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(design_list(i))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(color_list(i))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(size_list(i))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(CType(area_list(i), Double) * CType(isu_qnty(i), Double))
                ListView4.Items.Item(ListView4.Items.Count - 1).SubItems.Add(isu_qnty(i))
            Next

        Next
        ' When a category was picked, Calculate2 builds the requirement instead of Calculate.
        If catgry Then
            Call Calculate2()
        Else

            Call Calculate()


        End If
    End Function

    ''' <summary>
    ''' Gives each ListView4 row a blue heading in ListView3, followed by one line per matching
    ''' material setting. It then totals each distinct material and submaterial pair, writing a
    ''' green total row to ListView3 and a balance row to ListView2.
    ''' </summary>
    Function Calculate() As Boolean

        Dim str As String

        Dim material, subMaterial, category As String
        Dim total_issue_qunty As New Decimal
        Dim flag As Boolean

        ' Only ListView2 is cleared here; ListView3 was already cleared by LoadSlipData and is
        ' appended to below.
        ListView2.Items.Clear()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand()

        ' m_list keeps "material#submaterial" keys in the order first seen, and m_list1 holds the
        ' category of each key at the same index.
        Dim m_list As New List(Of String)
        m_list.Clear()
        Dim m_list1 As New List(Of String)
        m_list1.Clear()
        ' index stays 0 until the first key is stored, which lets the first key be added without
        ' scanning m_list.
        Dim index As Integer = 0
        Dim flag1 As Boolean = False
        Dim a As Integer = 0
        Dim i As Integer
        Dim total_load_qnty As New Decimal

        For i = 0 To ListView4.Items.Count - 1

            total_load_qnty = CType("0", Decimal)
            flag1 = False
            ListView3.Items.Add(ListView4.Items(i).SubItems(0).Text)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(i).SubItems(1).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(i).SubItems(2).Text)
            ' Column 4 of the ListView4 row, area times quantity, is the load that every setting
            ' factor below is multiplied by.
            total_load_qnty = CDec(ListView4.Items(i).SubItems(4).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(total_load_qnty, "0.00"))

            ' RadioButton2 switches the lookup to the materialsetting2 table; the columns read are
            ' the same in both tables.
            If RadioButton2.Checked Then
                str = "select *, categery from materialsetting2 where quality=@quality and design=@design and color=@color"

            Else
                str = "select *, categery from materialsetting where quality=@quality and design=@design and color=@color"
            End If
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@quality", ListView4.Items(i).Text)
            cmd.Parameters.AddWithValue("@design", ListView4.Items(i).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@color", ListView4.Items(i).SubItems(2).Text)

            Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
            myreader = cmd.ExecuteReader()

            Do While myreader.Read()
                flag1 = True
                ListView3.Items.Add(myreader.GetValue(2))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(myreader.GetValue(3))
                ' Setting column 4 is a per-unit factor applied to the row's load; for example, a
                ' factor of 0.25 and a load of 10 give "2.500". Columns 2 and 3 are the material
                ' and submaterial.
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(myreader.GetValue(4) * ListView4.Items(i).SubItems(4).Text, "0.000"))

                ' Column 11 (categery, named after the visible columns) is collected from the
                ' first setting row of each new material pair, so m_list1 runs parallel to m_list
                ' and each total row later takes its category from this list by position.
                If Not m_list.Contains(myreader.GetString(2) & "#" & myreader.GetString(3)) Then m_list1.Add(myreader.GetValue(11))
                ' The scan below adds the key only if it is new; for example, settings
                ' THREAD#COTTON, THREAD#COTTON, DYE#RED leave two keys.
                flag = False
                If index = 0 Then
                    m_list.Add(myreader.GetString(2) & "#" & myreader.GetString(3))
                    index = index + 1
                Else
                    For a = 0 To m_list.Count - 1
                        If m_list(a) = myreader.GetString(2) & "#" & myreader.GetString(3) Then
                            flag = True
                            Exit For
                        End If
                    Next
                    If flag = False Then
                        m_list.Add(myreader.GetString(2) & "#" & myreader.GetString(3))

                    End If
                End If
            Loop
            ' When no setting matches quality, design and color, the lookup is repeated on quality
            ' and design alone. The first reader must be closed before the new command runs,
            ' because con allows only one open reader.
            If flag1 = False Then
                myreader.Close()
                flag1 = False
                If RadioButton2.Checked Then
                    str = "select *, categery from materialsetting2 where quality=@quality and design=@design"

                Else
                    str = "select *, categery from materialsetting where quality=@quality and design=@design"
                End If
                cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@quality", ListView4.Items(i).Text)
                cmd.Parameters.AddWithValue("@design", ListView4.Items(i).SubItems(1).Text)
                myreader = cmd.ExecuteReader()

                Do While myreader.Read()
                    ListView3.Items.Add(myreader.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(myreader.GetValue(3))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(myreader.GetValue(4) * ListView4.Items(i).SubItems(4).Text, "0.000"))
                    If Not m_list.Contains(myreader.GetString(2) & "#" & myreader.GetString(3)) Then m_list1.Add(myreader.GetValue(11))

                    flag = False
                    If index = 0 Then
                        m_list.Add(myreader.GetString(2) & "#" & myreader.GetString(3))
                        index = index + 1
                    Else
                        For a = 0 To m_list.Count - 1
                            If m_list(a) = myreader.GetString(2) & "#" & myreader.GetString(3) Then
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag = False Then
                            m_list.Add(myreader.GetString(2) & "#" & myreader.GetString(3))

                        End If
                    End If
                Loop
            End If
            ' Closes the reader still open, which is the fallback reader when that branch ran and
            ' the first reader otherwise.
            myreader.Close()
            ' A dashed row ends the block of each ListView4 row.
            ListView3.Items.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
        Next
        Dim z As Integer = 0
        Dim index1 As Integer = 0
        Dim index2 As Integer = 0
        index = 0
        ' Second pass: for each distinct pair, its lines are summed across all the blocks built
        ' above.
        For index2 = 0 To m_list.Count - 1
            For index1 = 1 To m_list(index2).Length

                ' The key is split at its first "#", so "THREAD#COTTON" gives material "THREAD"
                ' and subMaterial "COTTON".
                If Mid(m_list(index2), index1, 1) = "#" Then
                    material = Mid(m_list(index2), 1, index1 - 1)
                    subMaterial = Mid(m_list(index2), index1 + 1)
                    Exit For
                End If
                category = m_list1(index2)
            Next
            ' Adds column 2 of every ListView3 row whose first two columns equal the pair; for
            ' example, lines of 2.500 and 1.250 total 3.750.
            For z = 0 To ListView3.Items.Count - 1
                If ListView3.Items(z).SubItems(0).Text = material And ListView3.Items(z).SubItems(1).Text = subMaterial Then

                    total_issue_qunty = total_issue_qunty + ListView3.Items(z).SubItems(2).Text
                End If
            Next
            ' total_load_qnty is reused here to hold the pair's total requirement.
            total_load_qnty = "0"
            total_load_qnty = total_issue_qunty
            ListView3.Items.Add("TOTAL  " & material & " " & subMaterial)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightGreen
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(total_load_qnty, "0.000"))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("")
            Dim placed_qnty As New Decimal
            Try
                ' In placematorder, categery is matched against the material and the material
                ' column against the submaterial, limited to the current order.
                Dim str5 As String = "select sum(qunatity) from placematorder where categery=@material and material=@submaterial and osno=@osno"
                Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(str5, con)
                cmd1.Parameters.AddWithValue("@material", material)
                cmd1.Parameters.AddWithValue("@submaterial", subMaterial)
                cmd1.Parameters.AddWithValue("@osno", cmbodno.Text)
                Dim myreader2 As MySql.Data.MySqlClient.MySqlDataReader
                myreader2 = cmd1.ExecuteReader()
                Do While myreader2.Read
                    ' SUM returns NULL when nothing has been placed, so placed_qnty keeps its
                    ' starting 0; on any query error it is also set to 0.
                    If Not myreader2.IsDBNull(0) Then
                        placed_qnty = CType(myreader2.GetValue(0), Decimal)
                    End If
                Loop
                myreader2.Close()
            Catch ex As Exception
                placed_qnty = CType(Nothing, Decimal)
            End Try

            ' ListView2 columns are remaining quantity, material, submaterial, placed quantity and
            ' category. For example, a total of 3.750 with 1.000 placed shows "2.750", and the
            ' value goes negative when more has been placed than required.
            ListView2.Items.Add(Format(total_load_qnty - placed_qnty, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(material)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(subMaterial)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(placed_qnty)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(category)
            ' The total is reset because it is accumulated inside this loop and would otherwise
            ' carry into the next pair.
            total_issue_qunty = CType(Nothing, Decimal)
        Next

    End Function


End Class
