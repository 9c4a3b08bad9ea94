''' <summary>
''' Map (design graph) movements: order to and receipt from the designer, issue to and return from
''' the weaver. Each Save adds one line to maporder / maprec / mapissu / mapretweav, the tables
''' Edit_Map_Details2 edits (rbutn 5 to 8); a receipt from the designer also adds the master map row
''' that Issuematerial2 lists.
''' </summary>
Public Class Map_Details
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RadioButton1 starts checked, so MapTable returns maporder until another movement is chosen.
    ''' All four buttons sit in one panel, so only one can be checked at a time.
    ''' </summary>
    Friend WithEvents RadioButton1 As New RadioButton With {.Text = "Map Order Designer", .AutoSize = True, .Checked = True}
    Friend WithEvents RadioButton2 As New RadioButton With {.Text = "Map Receive Designer", .AutoSize = True}
    Friend WithEvents RadioButton3 As New RadioButton With {.Text = "Map Issue Weaver", .AutoSize = True}
    Friend WithEvents RadioButton4 As New RadioButton With {.Text = "Map Return Weaver", .AutoSize = True}
    Friend WithEvents txtchallan As New TextBox
    ''' <summary>
    ''' Saves store cmbdate.Text as typed here, in dd/MM/yyyy form, in the dat column.
    ''' </summary>
    Friend WithEvents cmbdate As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents txtid As New ComboBox
    Friend WithEvents cmbodno As New ComboBox
    Friend WithEvents cmbqlty As New ComboBox
    Friend WithEvents cmbdsgn As New ComboBox
    Friend WithEvents cmbcolor As New ComboBox
    Friend WithEvents cmbsize As New ComboBox
    Friend WithEvents txtqnty As New TextBox With {.Text = "1"}
    ''' <summary>
    ''' The map number is saved in the tno column, which lodchno also sorts by.
    ''' </summary>
    Friend WithEvents txtmapno As New TextBox
    Friend WithEvents cmbtype As New ComboBox
    Friend WithEvents txtremrk As New TextBox
    Friend WithEvents txtordno As New TextBox
    Friend WithEvents listview1 As New ListView
    Friend WithEvents Button3 As New Button With {.Text = "&Save"}
    Friend WithEvents btnremove As New Button With {.Text = "&Edit"}
    Friend WithEvents Button6 As New Button With {.Text = "&Close"}

    Public Sub New()
        cmbtype.Items.AddRange(New Object() {"MAP FULL", "MAP HALF", "MAP QUERTER", "TRACE FULL", "TRACE HALF", "TRACE QUERTER", "PLATE"})
        Dim mode As New FlowLayoutPanel With {.AutoSize = True}
        mode.Controls.AddRange(New Control() {RadioButton1, RadioButton2, RadioButton3, RadioButton4})
        ' The caption list and the control list line up one to one; the blank first caption goes
        ' with the movement panel. The last array holds the fourteen list columns.
        Lay(Me, "Map Details", New String() {"", "Challan No", "Date", "Name", "Order No", "Quality", "Design", "Colour", "Size", "Pcs", "Map No", "Type", "Remarks", "Ord No"},
            New Control() {mode, txtchallan, cmbdate, txtid, cmbodno, cmbqlty, cmbdsgn, cmbcolor, cmbsize, txtqnty, txtmapno, cmbtype, txtremrk, txtordno},
            New Button() {Button3, btnremove, Button6}, listview1,
            New String() {"Date", "Challan", "Name", "Order No", "Map No", "Quality", "Design", "Colour", "Size", "Pcs", "Type", "Remarks", "Unit", "Ord No"})
        ClientSize = New Size(900, 820)
    End Sub

    Private Sub Map_Details_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The pick lists come from the master tables; Name lists contractor ids.
        FillCombo(txtid, "select distinct(cid) from contractor order by cid")
        FillCombo(cmbodno, "select osno from ordersheet order by osno")
        FillCombo(cmbqlty, "select quality from quality order by quality")
        FillCombo(cmbdsgn, "select design from design order by design")
        FillCombo(cmbcolor, "select color from color order by color")
        FillCombo(cmbsize, "select siz from siz order by siz")
    End Sub

    ''' <summary>The table of the checked movement.</summary>
    Function MapTable() As String
        ' The checks run in order, and any state other than receive, issue or return falls back to
        ' maporder.
        If RadioButton2.Checked Then Return "maprec"
        If RadioButton3.Checked Then Return "mapissu"
        If RadioButton4.Checked Then Return "mapretweav"
        Return "maporder"
    End Function

    ''' <summary>Lists the lines of the challan in the checked movement's table.</summary>
    Sub lodchno()
        ' Only one of four fixed table names is joined into the SQL; the challan number goes in as
        ' parameter @p0.
        FillView(listview1, "select * from " & MapTable() & " where gpno=@p0 order by tno", txtchallan.Text)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        ' CheckedChanged fires on both the cleared button and the newly checked one. Testing
        ' sender.Checked reloads the list once, for the new movement only.
        If sender.Checked Then lodchno()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If txtchallan.Text = "" Or txtid.Text = "" Then
            MsgBox("Please Enter Challan No and Name", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Sub
        End If
        ' Only a receipt from the designer needs a map number, because that save also writes the
        ' master map row.
        If RadioButton2.Checked And txtmapno.Text = "" Then
            MsgBox("Please Enter Map No", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Sub
        End If
        Try
            ' @p0 to @p12 follow the column list in order: the map number fills tno and the Pcs
            ' text fills pcs.
            Exec("insert into " & MapTable() & " (dat,gpno,id,osno,tno,qulty,design,color,siz,pcs,maptype,remarks,ordno) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)",
                 cmbdate.Text, txtchallan.Text, txtid.Text, cmbodno.Text, txtmapno.Text, cmbqlty.Text, cmbdsgn.Text, cmbcolor.Text, cmbsize.Text, txtqnty.Text, cmbtype.Text, txtremrk.Text, txtordno.Text)
            ' The master map row is added only for a receipt from the designer; orders, issues and
            ' returns write just their movement line.
            If RadioButton2.Checked Then
                Exec("insert into map (dat,quality,design,colour,siz,mapno) values(@p0,@p1,@p2,@p3,@p4,@p5)",
                     cmbdate.Text, cmbqlty.Text, cmbdsgn.Text, cmbcolor.Text, cmbsize.Text, txtmapno.Text)
            End If
            ' Only the map number and remarks are cleared. The other fields are kept so the next
            ' line of the same challan can be entered quickly.
            txtmapno.Text = ""
            txtremrk.Text = ""
            lodchno()
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Information, "Save")
        End Try
    End Sub

    ''' <summary>Opens the editor on the checked movement's table.</summary>
    Private Sub btnremove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnremove.Click
        ' rbutn tells the editor which table to open: 5 for an order, 6 for a receipt, 7 for an
        ' issue and 8 for a return. For example, with Map Issue Weaver checked it gets 7.
        rbutn = If(RadioButton2.Checked, 6, If(RadioButton3.Checked, 7, If(RadioButton4.Checked, 8, 5)))
        Dim f As New Edit_Map_Details2
        ' ShowDialog blocks until the editor closes, so the lodchno call afterwards shows the
        ' edited lines.
        f.ShowDialog()
        f.Focus()
        lodchno()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
End Class
