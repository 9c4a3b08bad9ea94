' The form's load sequence fills the order-sheet screen. It resets the list and total, labels the
' sheet, runs loaders that read through the MySQL connection `con`, and finally proposes a PO
' number. loadCollection fills two combo boxes and an autocomplete source from distinct collection
' numbers. loadTemp rebuilds a saved sheet from two text files read with VB file numbers 1 and 2.
' The routines share form-level fields such as x, totqnty and the strYEAR/strMONTH/strDATE date
' parts.
Imports MySql.Data.MySqlClient
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    Private Sub ordersheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtordersheet.Visible = False : Btnpdelt2.Visible = False
        ' Clearing the list first matters because loadTemp indexes rows from x = 0 and assumes the
        ' list starts empty.
        totqnty = 0 : list.Items.Clear() : fst = True
        checkOSName()
        loadAll() : createBaleNo() : loadCollection()
        Try

        Catch ex As Exception
        End Try
 
        cmplt_ordsht() : mtr_fet_lodsz()
        txtordersheet.Focus()
        Button2.Text = "Save"
        txtordersheet.Visible = True

        Try

        Catch ex As Exception

        End Try
        Panel3.Width = 20 : Button19.Text = "<"
        ' lodipo_no runs last, so its value replaces whatever txtpono held before.
        lodipo_no()
    End Sub

    Function checkOSName() As Boolean
        ' The label shows OSName when isOSName is true and POName otherwise.
        lblOsNo.Text = If(isOSName, OSName, POName)
    End Function

    Function loadCollection() As Boolean
        Dim sqlstr As String = "select distinct(collectionno) from collection order by collectionno "
        Dim CmdMrk As New MySqlCommand(sqlstr, con)
        Dim ReadMrk As MySqlDataReader
        ReadMrk = CmdMrk.ExecuteReader
        Try
            While (ReadMrk.Read)
                txthsn.Items.Add(ReadMrk.GetValue(0))
                cmbPcollection.Items.Add(ReadMrk.GetValue(0))
                txthsn.AutoCompleteCustomSource.Add(ReadMrk.GetString(0))
            End While : ReadMrk.Close()
        Catch ex As Exception
        Finally
            ' Read errors are swallowed, so the combo boxes may be left partly filled, but the
            ' reader is still closed.
            ReadMrk.Close()
        End Try
    End Function

    Function loadTemp() As Boolean
        Dim filePath As String = Application.StartupPath + "\data\tempstatus.exe"
        Dim filePath2 As String = Application.StartupPath + "\data\ostemp.exe"
        x = 0
        ' File number 1 is closed before reopening so a handle left open earlier does not make
        ' FileOpen fail.
        FileClose(1) : FileOpen(1, filePath, OpenMode.Input) 'Opened 1
        Dim status As String
        Input(1, status)
        ' Only a status of "1" restores a saved sheet; any other value just closes the files.
        If status = "1" Then
            FileClose(2) : FileOpen(2, filePath2, OpenMode.Input) 'Opened 2
            Dim ordsht, ponumber, buyer, unit, st, od As String
            Input(2, ordsht) : Input(2, ponumber) : Input(2, buyer) : Input(2, unit) : Input(2, st) : Input(2, od)
            Do While Not EOF(2)
                Dim ordno, descrp, size, qty, rate, length, mark, dd, cp As String
                ' Fields are read in file order, but rate is added last, so the columns become
                ' ordno, descrp, size, qty, length, mark, cp, dd, rate.
                Input(2, ordno) : Input(2, descrp) : Input(2, size) : Input(2, qty) : Input(2, length) : Input(2, mark) : Input(2, rate) : Input(2, dd) : Input(2, cp)
                list.Items.Add(ordno)
                list.Items.Item(x).SubItems.Add(descrp)
                list.Items.Item(x).SubItems.Add(size)
                list.Items.Item(x).SubItems.Add(qty)
                list.Items.Item(x).SubItems.Add(length)
                list.Items.Item(x).SubItems.Add(mark)
                list.Items.Item(x).SubItems.Add(cp)
                list.Items.Item(x).SubItems.Add(dd)
                list.Items.Item(x).SubItems.Add(rate)
                x += 1
            Loop : txtordersheet.Text = ordsht : txtpono.Text = ponumber : txtbuyercode.Text = buyer
            If unit = "M" Then
                rdMeter.Checked = True
            ElseIf unit = "F" Then
                rdFeet.Checked = True
            ElseIf unit = "Y" Then
                RadioButton1.Checked = True
            ElseIf unit = "I" Then
                RadioButton2.Checked = True
            ElseIf unit = "P" Then
                RadioButton3.Checked = True
            End If
            sendDateToDTP(st)
            ' txtdate is built from the date parts only after sendDateToDTP(st) has been called,
            ' so that order must stay.
            txtdate.Value = New Date(strYEAR, strMONTH, strDATE)
            sendDateToDTP(od)
            txtdd.Value = New Date(strYEAR, strMONTH, strDATE)
        End If : FileClose(2) : FileClose(1)
    End Function

    Function lodipo_no()
        Dim max As Integer
        Dim cmdstr As String = "select distinct(pono) from ordersheet"
        Dim cmd As New MySqlCommand(cmdstr, con)
        Dim red As MySqlDataReader
        red = cmd.ExecuteReader
        Try
            Do While red.Read
                ' max keeps the largest numeric pono the reader returns; with no rows it stays 0.
                Dim v As Integer
                If Integer.TryParse(Convert.ToString(red.GetValue(0)), v) AndAlso v > max Then max = v
            Loop
            red.Close()
            max = max

        Catch ex As Exception
            ' Any read error proposes 0.
            max = 0
        Finally
            red.Close()
        End Try
        ' If the ponos are "12", "7" and "A3", "A3" fails TryParse and the box shows 12.
        txtpono.Text = max

    End Function
End Class
