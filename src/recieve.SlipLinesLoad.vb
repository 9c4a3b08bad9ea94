' Fills ListView1 with one row per issue-order entry for the id and slip number typed into txtId
' and txtSlipNo, then enriches each row from further tables and finally calls updateQnty. The
' first query collects tno, startbale and osno into three parallel lists. Every later pass walks
' those lists by index i and writes into ListView1 row i. Later passes read columns filled by
' earlier ones, so the four loops must stay in this order. The shared strsz list is rebuilt from
' sheetdetails on every call.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows column 9 of the last issueorder row read.
    ''' </summary>
    Friend WithEvents dtpDD As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows column 2 of the last issueorder row read; the same value also goes into sub-item 16.
    ''' </summary>
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    ''' <summary>
    ''' Chooses where the quality, design and color columns come from in the second loop: isudetails
    ''' when unchecked, sheetdetails when checked.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    Function load_info()
        Dim i As Integer = 0
        ListView1.Items.Clear()
        Dim tnoList As New List(Of Integer)
        Dim osnoList As New List(Of String)
        Dim startbl As New List(Of Integer)
        ' checkStrt makes startbal come only from the first row each key returns, so the range
        ' shown keeps that first start value even when several rows match.
        Dim checkStrt As Boolean = False
        Dim cntr As Integer = 0
        Dim startbal As String
        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False

        ' strsz is only appended to in the second loop, so it is cleared here to stop sizes from
        ' an earlier load carrying over.
        strsz.Clear()
        osnoList.Clear()

        Dim info As Object = "select tno,startbale,osno from issueorder where id=@id and slipno=@slipno "
        Dim command As New MySqlCommand(info, con)
        command.Parameters.AddWithValue("@id", txtId.Text)
        command.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim dr As MySqlDataReader
        dr = command.ExecuteReader
        While (dr.Read)
            ' The columns arrive as tno, startbale, osno. Every later query binds @osno from osnoList
            ' and @tno from tnoList.
            tnoList.Add(dr.GetValue(0))
            startbl.Add(dr.GetValue(1))
            osnoList.Add(dr.GetString(2))
        End While
        dr.Close()
        ' Fetches the full row for each key triple. Sub-items are appended in a fixed order, and
        ' their indexes are used below: 2–4 quality, design and color, 6 shape, 13 collection
        ' number, 18 and 19 rate values. With start 3 and end 9, sub-items 1 and 12 both read
        ' "3-9".
        For i = 0 To tnoList.Count - 1
            cntr = 0
            checkStrt = False
            info = "select * from issueorder where osno=@osno and id=@id and slipno=@slipno and tno=@tno and startbale=@startbale"
            command = New MySqlCommand(info, con)
            command.Parameters.AddWithValue("@osno", osnoList(i))
            command.Parameters.AddWithValue("@id", txtId.Text)
            command.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            command.Parameters.AddWithValue("@tno", CStr(tnoList(i)))
            command.Parameters.AddWithValue("@startbale", CStr(startbl(i)))
            dr = command.ExecuteReader
            Try
            While (dr.Read)
                cntr = cntr + 1
                If checkStrt = False Then
                    startbal = dr.GetValue(7)
                    checkStrt = True
                End If
                Dim endbale As String
                endbale = dr.GetValue(8)
                ' The item text is sub-item 0, so the first SubItems.Add lands at index 1.
                ListView1.Items.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(startbal & "-" & endbale)
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ") 'sheetcabbled
                ListView1.Items(i).SubItems.Add(dr.GetString(10)) 'pcs
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(dr.GetValue(6)) 'shortage
                ListView1.Items(i).SubItems.Add("0.00") 'slab
                ListView1.Items(i).SubItems.Add("0.00") 'slabrate
                ListView1.Items(i).SubItems.Add("---") 'reject
                ListView1.Items(i).SubItems.Add(tnoList(i))
                ListView1.Items(i).SubItems.Add(startbal & "-" & endbale)
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(osnoList(i))
                ListView1.Items(i).SubItems.Add(dr.GetValue(2))
                ListView1.Items(i).SubItems.Add(dr.GetValue(9))
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(dr.GetValue(5))
                ListView1.Items(i).SubItems.Add(dr.GetValue(6))
            End While
            dtpDD.Text = dr.GetValue(9)
            lblIssueDate.Text = dr.GetValue(2)
            Finally
                ' Closing in Finally frees the connection even if a GetValue throws, because a
                ' MySqlConnection allows only one open reader at a time.
                dr.Close()
            End Try
        Next
        For i = 0 To tnoList.Count - 1
            If CheckBox4.Checked = False Then
                info = "select quality, ph, wp from isudetails where osno=@osno and wf=@tno and slipno=@slipno and id =@id"
            Else
                info = "select quality, design, color from sheetdetails where osno=@osno and tno=@tno"
            End If

            Dim command4 As New MySqlCommand(info, con)
            command4.Parameters.AddWithValue("@osno", osnoList(i))
            command4.Parameters.AddWithValue("@tno", CStr(tnoList(i)))
            ' Only the isudetails query declares @slipno and @id; the sheetdetails query is
            ' matched on osno and tno alone.
            If CheckBox4.Checked = False Then
                command4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                command4.Parameters.AddWithValue("@id", txtId.Text)
            End If
            Dim dr4 As MySqlDataReader
            dr4 = command4.ExecuteReader
            ' If several rows match, the last one wins; if none match, the single-space
            ' placeholders stay.
            While (dr4.Read)
                ListView1.Items(i).SubItems(2).Text = dr4.GetValue(0)
                ListView1.Items(i).SubItems(3).Text = dr4.GetValue(1)
                ListView1.Items(i).SubItems(4).Text = dr4.GetString(2)
            End While
            dr4.Close()
            info = "select shape,siz from sheetdetails where osno=@osno and tno=@tno"
            Dim command3 As New MySqlCommand(info, con)
            command3.Parameters.AddWithValue("@osno", osnoList(i))
            command3.Parameters.AddWithValue("@tno", CStr(tnoList(i)))
            Dim dr3 As MySqlDataReader
            dr3 = command3.ExecuteReader
            While (dr3.Read)
                ' One size is added for each sheetdetails row, so strsz can hold more or fewer
                ' entries than there are list rows.
                strsz.Add(dr3.GetString(1))
                ListView1.Items(i).SubItems(6).Text = dr3.GetString(0)
            End While
            dr3.Close()
        Next
        For i = 0 To tnoList.Count - 1
            ' Looks up the collection number using the quality, design and color written into
            ' sub-items 2–4 by the previous loop, so this loop must run after it.
            info = "select collectionno from collection where quality=@quality and design=@design and color=@color"

            Dim command4 As New MySqlCommand(info, con)
            command4.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            command4.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            command4.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            Dim dr4 As MySqlDataReader
            dr4 = command4.ExecuteReader
            ' The result of Read is not checked. When no row matches, GetValue throws and the
            ' Catch leaves sub-item 13 blank.
            dr4.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = dr4.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            dr4.Close()
        Next
        For i = 0 To tnoList.Count - 1
            Dim infoQC As String = "select * from isumasterrate where osno=@osno and slipno=@slipno and id=@id and qlty=@qlty and design=@design"
            Dim cmm2QC As New MySqlCommand(infoQC, con)
            cmm2QC.Parameters.AddWithValue("@osno", osnoList(i))
            cmm2QC.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmm2QC.Parameters.AddWithValue("@id", txtId.Text)
            cmm2QC.Parameters.AddWithValue("@qlty", ListView1.Items(i).SubItems(2).Text)
            cmm2QC.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            Dim dr2QC As MySqlDataReader
            dr2QC = cmm2QC.ExecuteReader
            dr2QC.Read()
            Try
                ' Takes columns 3 and 5 of the isumasterrate row matched on slip, id, osno,
                ' quality and design. Any failure, including no match, blanks both columns.
                ListView1.Items(i).SubItems(18).Text = dr2QC.GetValue(3)
                ListView1.Items(i).SubItems(19).Text = dr2QC.GetValue(5)
            Catch ex As Exception
                ListView1.Items(i).SubItems(18).Text = ""
                ListView1.Items(i).SubItems(19).Text = ""
            End Try
            dr2QC.Close()
        Next
        ' Runs only after every column of every row has been filled.
        updateQnty()
    End Function

End Class
