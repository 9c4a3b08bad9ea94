' Builds a finishing payment report in ListView1 for the finishing type chosen in cmbIfintyp,
' optionally narrowed to one worker id (cmbnam) and one challan (cmbbilno). fin_data first turns
' the type into a table name. It then narrows step by step: receipt dates inside the Datfrom to
' Datto range, the challans on each date, and the len1 values on each date and challan, kept as
' index-aligned lists of triples. For each worker id it counts the matching records per triple,
' prices them either from columns 11 and 12 or by area, and appends a detail row and then a Total
' row for that worker. Worker totals are stored in parallel lists and replayed after a Summery
' row, ending in a Grand Total, and the running index p must always equal the number of items
' already in ListView1, because every row is addressed as ListView1.Items(p).
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits Form

  Function fin_data()
    ' Items are appended from index 0 onward, which is what lets p track the current row.
    ListView1.Items.Clear()

    ' These lists are parallel: index i of itmar, qntar, camt1, itnum, camt, vamt1 and amz all
    ' describe the i-th worker that got a Total row.
    Dim itmar As New List(Of Integer)
    Dim qntar As New List(Of Integer)
    Dim camt1 As New List(Of Decimal)
    Dim itnum As New List(Of String)
    Dim fnam As New List(Of String)
    Dim camt As New List(Of Decimal)

    Dim str As String
    Dim cmd As MySqlCommand
    Dim dr As MySqlDataReader
    Dim catyp, ar As String
    Dim amt As Decimal
    Dim n As Integer
    Dim pen As Double
    Dim q1, ii As Integer
    Dim Tpcs As Decimal

    Dim vamt1 As New List(Of Decimal)
    Dim amz As New List(Of Decimal)
    Dim datar As New List(Of String)
    Dim dtar As New List(Of String)
    Dim challan As New List(Of String)
    Dim area As New List(Of String)
    Dim chalar As New List(Of String)
    Dim rscap As Decimal = 0
    Dim p As Integer = 0
    Dim totpcs As Integer = 0
    Dim totqty As Decimal = 0
    Dim totamt As Decimal = 0
    Dim totcst As Decimal = 0
    Dim totpay As Decimal = 0
    Dim totctn As Integer = 0
    Dim ifinfo As Boolean = False
    Dim fintub As String = ""
    ' If several rows match, the last one read decides the table, and its name is spliced into
    ' every later query as finishing plus tablename, since a table name cannot be passed as a
    ' parameter.
    str = "select tablename from finishingtype where finishingname=@fintyp"
    cmd = New MySqlCommand(str, con)
    cmd.Parameters.AddWithValue("@fintyp", cmbIfintyp.Text)
    dr = cmd.ExecuteReader
    Do While dr.Read
      fintub = "finishing" & dr.GetString(0)
    Loop
    dr.Close()
    Dim cmd1 As New MySqlCommand

    ' The branch picks the filter from the two combo boxes, and both parameters are added whatever
    ' the chosen text uses; a bill number without a name falls back to no filter.
    If cmbnam.Text = "" And cmbbilno.Text = "" Then
      str = "select distinct(rdat) from " & fintub & ""
    ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
      str = "select distinct(rdat) from " & fintub & " where id= @id"
    ElseIf cmbnam.Text <> "" And cmbbilno.Text <> "" Then
      str = "select distinct(rdat) from " & fintub & " where id= @id and challan= @challan"
    Else
      str = "select distinct(rdat) from " & fintub & ""
    End If
    cmd1 = New MySqlCommand(str, con)
    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
    cmd1.Parameters.AddWithValue("@challan", cmbbilno.Text)
    dr = cmd1.ExecuteReader
    Do While dr.Read
      ' A date is kept only when CheckGreaterMonth returns True both for (Datfrom, date) and for
      ' (date, Datto); any other date skips to the next row.
      If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
      Else
        Continue Do
      End If

      datar.Add(dr.GetString(0))
    Loop
    dr.Close()
    ' Bubble sort: pairs that CheckGreaterMonth(earlier, later) accepts are left alone, others are
    ' swapped, and each pass p compares one pair fewer; with three dates there are two passes, of
    ' two pairs and then one.
    For p = 1 To datar.Count - 1
      For q1 = 1 To datar.Count - p
        If CheckGreaterMonth(datar(q1 - 1), datar(q1)) = True Then
          Continue For
        End If
        Dim tempo As String = datar(q1)
        datar(q1) = datar(q1 - 1)
        datar(q1 - 1) = tempo
      Next
    Next
    p = 0
    q1 = 0
    ' For each kept date, one entry per distinct challan is added to challan and dtar, so both
    ' lists stay the same length and index-aligned.
    For q1 = 0 To datar.Count - 1
      If cmbnam.Text = "" And cmbbilno.Text = "" Then
        str = "select distinct(challan) from " & fintub & " where  rdat=@rdat order by challan"
      ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
        str = "select distinct(challan) from " & fintub & " where  rdat=@rdat and id= @id order by challan"
      ElseIf cmbnam.Text <> "" And cmbbilno.Text <> "" Then
        str = "select distinct(challan) from " & fintub & " where  rdat=@rdat and id= @id and challan= @challan"
      Else
        str = "select distinct(challan) from " & fintub & " where  rdat=@rdat order by challan"
      End If

      cmd1 = New MySqlCommand(str, con)
      cmd1.Parameters.AddWithValue("@rdat", datar(q1))
      cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
      cmd1.Parameters.AddWithValue("@challan", cmbbilno.Text)
      dr = cmd1.ExecuteReader
      Do While dr.Read
        challan.Add(dr.GetString(0))
        dtar.Add(datar(q1))
      Loop
      dr.Close()
    Next

    ' datar is cleared and refilled below in step with area and chalar, so index q1 in those three
    ' lists names one (date, challan, len1) triple.
    datar.Clear()
    For q1 = 0 To dtar.Count - 1
      ' len1 is looked up without the worker filter, so triples come from every worker on that
      ' date and challan.
      str = "select distinct(len1) from " & fintub & " where  rdat=@rdat and challan=@challan"
      cmd1 = New MySqlCommand(str, con)
      cmd1.Parameters.AddWithValue("@rdat", dtar(q1))
      cmd1.Parameters.AddWithValue("@challan", challan(q1))
      dr = cmd1.ExecuteReader
      Do While dr.Read
        area.Add(dr.GetString(0))
        chalar.Add(challan(q1))
        datar.Add(dtar(q1))
      Loop
      dr.Close()
    Next

    If cmbnam.Text = "" And cmbbilno.Text = "" Then
      str = "select distinct(id) from " & fintub & " order by id"
    ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
      str = "select distinct(id) from " & fintub & " where id= @id"
    ElseIf cmbnam.Text <> "" And cmbbilno.Text <> "" Then
      str = "select distinct(id) from " & fintub & " where id= @id and challan= @challan"
    Else
      str = "select distinct(id) from " & fintub & " order by id"
    End If

    cmd = New MySqlCommand(str, con)
    cmd.Parameters.AddWithValue("@id", cmbnam.Text)
    cmd.Parameters.AddWithValue("@challan", cmbbilno.Text)
    dr = cmd.ExecuteReader
    Do While dr.Read
      fnam.Add(dr.GetString(0))
    Loop

    dr.Close()
    ' Of challan, itnum and dtar, only itnum is filled again, with one id per worker Total row.
    challan.Clear()
    itnum.Clear()
    dtar.Clear()


    ' Every worker is tested against every triple; a triple with no records for that worker adds
    ' no row.
    For ii = 0 To fnam.Count - 1

      For q1 = 0 To datar.Count - 1


        ifinfo = False ' No finshing info is avilable


        n = 0
        pen = 0
        str = "select * from " & fintub & " where id=@id  and challan=@challan and len1=@len1 and rdat=@rdat"

        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", fnam(ii))
        cmd.Parameters.AddWithValue("@challan", chalar(q1))
        cmd.Parameters.AddWithValue("@len1", area(q1))
        cmd.Parameters.AddWithValue("@rdat", datar(q1))
        dr = cmd.ExecuteReader
        ' n counts the matching records, which is the piece count for this worker and triple.
        ' pen adds up their penalties.
        Do While dr.Read
          ifinfo = True
          n = n + 1
          pen = pen + CDbl(dr.GetString(15))
        Loop
        catyp = ""

        ' A detail row is added only when at least one record matched, and the fields used below
        ' are read from the reader after the counting loop, once for the whole group of n records.
        If ifinfo = True Then
          ListView1.Items.Add(dr.GetString(14))
          ' For worker id 12, len1 6x4 and three records, the label reads "12 6x4 3 Pcs".
          ListView1.Items(p).SubItems.Add(fnam(ii) & " " & area(q1) & " " & n & " Pcs")
          ListView1.Items(p).SubItems.Add(dr.GetString(7))

          catyp = dr.GetString(2)
          Try
            If dr.GetString(4) = "M" Then
              calculateArea(area(q1), "Meter")
              ar = "Sq.Mtr"
            ElseIf dr.GetString(4) = "F" Then
              calculateArea(area(q1), "Feet")
              ar = "Sq.Ft"

            ElseIf dr.GetString(4) = "Y" Then
              calculateArea(area(q1), "Yard")
              ar = "Sq.Yrd"

            ElseIf dr.GetString(4) = "I" Then
              calculateArea(area(q1), "Inch")
              ar = "Sq.Inch"

            ElseIf dr.GetString(4) = "P" Then
              calculateArea(area(q1), "Piece")
              ar = "Piece"

            Else
              calculateArea(area(q1), "Yard")
              ar = "Sq.Yrd"

            End If

            ' With ChkalMtr checked the area is rounded to two decimals and converted to square
            ' meters at 0.836 per square yard, with 9 square feet or 1296 square inches to the
            ' yard; 18 Sq.Ft gives 18 / 9 * 0.836 = 1.672 Sq.Mtr.
            If ChkalMtr.Checked = True Then
              If ar = "Sq.Mtr" Then

                cAREA = Format(cAREA, "0.00")
                ar = "Sq.Mtr"
              ElseIf ar = "Sq.Ft" Then
                cAREA = Format(cAREA, "0.00") / 9 * 0.836
                ar = "Sq.Mtr"
              ElseIf ar = "Sq.Inch" Then
                cAREA = Format(cAREA, "0.00") / 1296 * 0.836
                ar = "Sq.Mtr"
              ElseIf ar = "Sq.Yrd" Then
                cAREA = Format(cAREA, "0.00") * 0.836
                ar = "Sq.Mtr"
              ElseIf ar = "Piece" Then
                cAREA = Format(cAREA, "0.00")
                ar = "Piece"
              Else
                cAREA = Format(cAREA, "0.00")
                ar = "Sq.Mtr"
              End If
            End If


            ' This runs after the meter step, so with both boxes checked a value already in Sq.Mtr
            ' is multiplied by 1.196 and ends in square yards; 2 Sq.Mtr gives 2.392 Sq.Yrd.
            If chkalYd.Checked = True Then
              If ar = "Sq.Mtr" Then

                cAREA = Format(cAREA, "0.00") * 1.196
                ar = "Sq.Yrd"
              ElseIf ar = "Sq.Ft" Then
                cAREA = Format(cAREA, "0.00") / 9
                ar = "Sq.Yrd"
              ElseIf ar = "Sq.Inch" Then
                cAREA = Format(cAREA, "0.00") / 1296
                ar = "Sq.Yrd"
              ElseIf ar = "Sq.Yrd" Then
                cAREA = Format(cAREA, "0.00")
                ar = "Sq.Yrd"
              ElseIf ar = "Pcs" Then
                cAREA = Format(cAREA, "0.00")
                ar = "Pcs"
              Else
                cAREA = Format(cAREA, "0.00")
                ar = "Sq.Yrd"
              End If
            End If
            ' Format returns text that is converted back to a number on assignment, so cAREA keeps
            ' two decimals; 2.392 becomes 2.39.
            cAREA = Format(cAREA, "0.00")

          Catch ex As Exception
            ' The inserted 0 makes this row one column longer than a normal detail row.
            ListView1.Items(p).SubItems.Add(0)
          End Try

          ' The four named types are priced as column 11 times column 12 times n, every other type
          ' as cAREA times column 12 times n; 2 and 50 with n = 3 give 300.
          If cmbIfintyp.Text = "BINDING" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n)
          ElseIf cmbIfintyp.Text = "KHATTI" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n)
          ElseIf cmbIfintyp.Text = "THOKAI" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n)
          ElseIf cmbIfintyp.Text = "REPAIR" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n)
          Else

            ListView1.Items(p).SubItems.Add(cAREA * n * dr.GetString(12))

          End If
          ' Two fixed zero columns sit between the gross and the net amount.
          ListView1.Items(p).SubItems.Add("0")
          ListView1.Items(p).SubItems.Add("0")

          ' The net amount is the gross above less pen; a gross of 300 with penalties of 20 shows
          ' 280.
          If cmbIfintyp.Text = "BINDING" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n - pen)
          ElseIf cmbIfintyp.Text = "KHATTI" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n - pen)
          ElseIf cmbIfintyp.Text = "THOKAI" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n - pen)
          ElseIf cmbIfintyp.Text = "REPAIR" Then
            ListView1.Items(p).SubItems.Add(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n - pen)
          Else

            ListView1.Items(p).SubItems.Add(cAREA * CDbl(dr.GetString(12)) * n - pen)

          End If

          ' amt is the same gross rounded to two decimals, then cut to one percent, so 300 becomes
          ' 3.00.
          amt = "0"
          If cmbIfintyp.Text = "BINDING" Then
            amt = Format(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "KHATTI" Then
            amt = Format(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "THOKAI" Then
            amt = Format(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "REPAIR" Then
            amt = Format(CDbl(dr.GetString(11)) * CDbl(dr.GetString(12)) * n, "0.00")
          Else

            amt = Format(cAREA * n * dr.GetString(12), "0.00")

          End If

          amt = Format(amt * 1 / 100, "0.00")

          ' Quantity totals add column 11 times n for the four named types, or the rounded area
          ' times n otherwise.
          If cmbIfintyp.Text = "BINDING" Then
            totqty = totqty + Format(CDbl(dr.GetString(11)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "KHATTI" Then
            totqty = totqty + Format(CDbl(dr.GetString(11)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "THOKAI" Then
            totqty = totqty + Format(CDbl(dr.GetString(11)) * n, "0.00")
          ElseIf cmbIfintyp.Text = "REPAIR" Then
            totqty = totqty + Format(CDbl(dr.GetString(11)) * n, "0.00")
          Else

            totqty = totqty + Format(cAREA * n, "0.00")

          End If

          ' SubItems(6) is the amount less the penalty when the Try block raised no exception.
          ' When it did, a 0 was inserted at SubItems(3) instead and the later columns shift by one.
          totamt = totamt + ListView1.Items(p).SubItems(6).Text

          ' rscap and totamt gain the same net figure and are reset together, so the worker's
          ' Total row and the recap below carry equal amounts.
          rscap = rscap + ListView1.Items(p).SubItems(6).Text

          p = p + 1

          ' totpcs counts detail rows for this worker, not pieces; pieces are counted in n.
          totpcs = totpcs + 1
        End If

        dr.Close()
      Next


      ' A worker with no detail rows gets no Total row and no entry in the stored lists.
      If totpcs > 0 Then
        ListView1.Items.Add("Total.")
        ListView1.Items(p).BackColor = Color.LightSkyBlue

        ListView1.Items(p).SubItems.Add(totpcs & "  Items")

        ListView1.Items(p).SubItems.Add(totqty)
        ListView1.Items(p).SubItems.Add("-")
        ListView1.Items(p).SubItems.Add("-")
        ListView1.Items(p).SubItems.Add(totcst)
        ListView1.Items(p).SubItems.Add(rscap)

        itmar.Add(totpcs)
        qntar.Add(totctn)
        camt1.Add(totqty)


        itnum.Add(fnam(ii))


        camt.Add(totcst)

        vamt1.Add(totamt)
        amz.Add(rscap)

        ' Resetting only inside this branch is enough, because a worker without rows leaves every
        ' total at zero.
        totpcs = 0
        totqty = 0
        totamt = 0
        rscap = 0
        totcst = 0

        totpay = 0
        totctn = 0
        totcst = 0

        p = p + 1
      End If
    Next

      ' The Summery row has six blank columns and separates the per-worker rows from the recap
      ' below it.
      ListView1.Items.Add("Summery")

      ListView1.Items(p).SubItems.Add("")
      ListView1.Items(p).SubItems.Add("")
      ListView1.Items(p).SubItems.Add("")
      ListView1.Items(p).SubItems.Add("")
      ListView1.Items(p).SubItems.Add("")
      ListView1.Items(p).SubItems.Add("")

      p = p + 1
      totpcs = 0
      totqty = 0
      totamt = 0
      rscap = 0
      totcst = 0

      totpay = 0
      totctn = 0
      totcst = 0
      Tpcs = 0
      ' Each stored worker is replayed as a Total row with its id, row count, quantity and amount,
      ' while the Grand Total sums build up.
      For q1 = 0 To amz.Count - 1

        ListView1.Items.Add("Total.")
        ListView1.Items(p).BackColor = Color.LightGreen
        ListView1.Items(p).SubItems.Add(itnum(q1))
        ListView1.Items(p).SubItems.Add(itmar(q1) & "  Items")
        ListView1.Items(p).SubItems.Add(camt1(q1)) 'total qty 
        ListView1.Items(p).SubItems.Add("-")
        ListView1.Items(p).SubItems.Add("-")
        ListView1.Items(p).SubItems.Add(vamt1(q1)) ' amount

        p = p + 1
        ' totpcs and totamt are summed here, but the Grand Total row shows only Tpcs, totqty and
        ' rscap.
        totpcs = totpcs + qntar(q1)
        Tpcs = Tpcs + itmar(q1)
        totqty = totqty + camt1(q1)
        totamt = totamt + camt(q1)
        rscap = rscap + vamt1(q1)

      Next


      ' The Grand Total puts the quantity in the same column as the recap rows above, but its item
      ' count one column to the left of theirs.
      ListView1.Items.Add("Grand Total")
      ListView1.Items(p).BackColor = Color.LightSkyBlue

      ListView1.Items(p).SubItems.Add(Tpcs & "  Items")
      ListView1.Items(p).SubItems.Add("-")
      ListView1.Items(p).SubItems.Add(totqty)

      ListView1.Items(p).SubItems.Add("-")
      ListView1.Items(p).SubItems.Add("-")
      ListView1.Items(p).SubItems.Add(rscap)
    
  End Function


End Class
