' Fills the form's combo and list boxes from MySQL tables over the shared connection `con` when
' the form loads, and hides the rate and length controls. Choosing a finisher id reads that
' finisher's row into the name, city and contact labels and loads a picture file named after the
' finisher. sprat_len_bre parses the "width x length" text in TextBox3 and writes a derived length
' into column 7 of the last ListView1 row. Double-clicking a stock list entry sets the shared
' tableName, then calls stockTables and show_carpetno.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents chkqntws As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkcutsz As System.Windows.Forms.CheckBox
    Friend WithEvents chkqlt As System.Windows.Forms.CheckBox
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' The loaders run one after another on the same connection, and each closes its reader before
    ''' returning, because a MySQL connection allows only one open data reader at a time.
    ''' </summary>
    Private Sub finishingProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button14.Enabled = False
        Button13.Enabled = False
        btnSendToStock.Enabled = True

        loadFinishingType()
        loadfinisherID()
        loadfinisher()
        loadWork()
        Load_pckqlt_dsgn()
        lod_bleno()
        lod_fin_data()
        ' The receive-rate and length-option controls start hidden; sprat_len_bre still reads
        ' cmblenopt.Text while it is hidden.
        txtRate1Rec.Visible = False
        lbRateRec.Visible = False
        chkLen.Visible = False
        txtLen1.Visible = False
        cmblenopt.Visible = False
        Panel17.Visible = False

        Label50.Visible = False
        Label51.Visible = False
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        Button36.Visible = False
        Panel18.Visible = False
    End Sub
    ''' <summary>
    ''' Splits TextBox3 text such as "5.2x8.7" at the last "x" or "X": the part before it is the
    ''' width (widthc1) and the part after it is the length (lengthc1). Without an "x", szda1 stays
    ''' Nothing and the next loop throws.
    ''' </summary>
    Function sprat_len_bre()
        Dim widthc1 As Decimal, szda1, szda2 As String
        Dim lenthc11, px, lengthc1 As Decimal
        Dim s1 As String = TextBox3.Text
        Dim nc1 As Integer
        For i As Integer = 1 To s1.Length
            If Mid(s1, i, 1) = "x" Or Mid(s1, i, 1) = "X" Then
                szda1 = Mid(s1, 1, i - 1)
                szda2 = Mid(s1, i + 1, s1.Length)
            End If
        Next
        ' smc1 holds the digits after the "." read as a whole number, so "5.2" gives a whole part
        ' of 5 and smc1 = 2.
        Dim smc1 As Integer = 0
        For i As Integer = 1 To szda1.Length
            If Mid(szda1, i, 1) = "." Then
                widthc1 = Mid(szda1, 1, i - 1)
                smc1 = Mid(szda1, i + 1, szda1.Length)
                ' Cut size rounds the fraction up in steps: digits 0–3 add 0.25, 4–8 add 0.5 and
                ' 9–11 add 1. For example "5.2" becomes 5.25 and "5.10" becomes 6. Digits of 12 or
                ' more match no branch and leave only the whole part.
                If chkcutsz.Checked = True Then
                    If smc1 >= 0 And smc1 <= 3 Then
                        widthc1 = widthc1 + 0.25
                        lenthc11 = widthc1 + 0.25
                    ElseIf smc1 > 3 And smc1 <= 8 Then
                        widthc1 = widthc1 + 0.5
                        lenthc11 = widthc1 + 0.5
                    ElseIf smc1 > 8 And smc1 < 12 Then
                        widthc1 = widthc1 + 1
                        lenthc11 = widthc1 + 1
                    End If
                Else
                    ' Without cut size the width part is taken as typed, so "5.2" stays 5.2.
                    widthc1 = CType(szda1, Decimal)
                    lenthc11 = CType(szda1, Decimal)
                End If
            End If
        Next
        ' lengthc1 is always 0 here, so this runs only when widthc1 is still 0, which is when the
        ' width part had no ".". It then takes both parts as plain decimals.
        If lengthc1 = 0 And widthc1 = 0 Then
            lengthc1 = CType(szda2, Decimal)
            widthc1 = CType(szda1, Decimal)
            lenthc11 = CType(szda1, Decimal)
        End If
        ' Same rounding for the length. For example "8.7" with cut size gives 8.5, and lenthc11
        ' then follows the length.
        For i As Integer = 1 To szda2.Length
            If Mid(szda2, i, 1) = "." Then
                lengthc1 = Mid(szda2, 1, i - 1)
                smc1 = Mid(szda2, i + 1, szda2.Length)
                If chkcutsz.Checked = True Then
                    If smc1 >= 0 And smc1 <= 3 Then
                        lengthc1 = lengthc1 + 0.25
                        lenthc11 = lengthc1
                    ElseIf smc1 > 3 And smc1 <= 8 Then
                        lengthc1 = lengthc1 + 0.5
                        lenthc11 = lengthc1
                    ElseIf smc1 > 8 And smc1 < 12 Then
                        lengthc1 = lengthc1 + 1
                        lenthc11 = lengthc1
                    End If
                Else
                    lengthc1 = CType(szda2, Decimal)
                    lenthc11 = CType(szda2, Decimal)
                End If
            End If
        Next
        ' A length part without a "." after a width part with one is taken as a plain decimal.
        If lengthc1 = 0 Then
            lengthc1 = CType(szda2, Decimal)
            lenthc11 = lengthc1
        End If
        ' Any non-empty option text enters this block. The result goes to the last row of
        ' ListView1, so at least one row must already be present.
        If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
            nc1 = ListView1.Items.Count()
            ' Worked example: "5.2x8.7" with cut size gives width 5.25 and length 8.5. "Length 2"
            ' writes 17, and any text not listed here writes the perimeter 2*5.25 + 2*8.5 = 27.5.
            ' "Length 3" uses lenthc11, which holds the length whenever the length part was read.
            If cmblenopt.Text = "Length 1" Then
                px = lengthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            ElseIf cmblenopt.Text = "Length 2" Then
                px = 2 * lengthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            ElseIf cmblenopt.Text = "Length 3" Then
                px = 3 * lenthc11
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            ElseIf cmblenopt.Text = "Width 1" Then
                px = widthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            ElseIf cmblenopt.Text = "Width 2" Then
                px = 2 * widthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            ElseIf cmblenopt.Text = "Width 3" Then
                px = 3 * widthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px
            Else
                px = 2 * widthc1 + 2 * lengthc1
                ListView1.Items().Item(nc1 - 1).SubItems(7).Text = px

            End If

        End If

    End Function
    Private Sub cmbFinId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFinId.KeyDown
        ' Pressing Enter moves the user on to ComboBox1.
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clears ComboBox2, then looks up the chosen id with a parameterised query. The label fields
    ''' are read by column position (1, 4, 9), so they depend on the finisher table's column order.
    ''' </summary>
    Private Sub cmbFinId_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFinId.SelectedIndexChanged
        ComboBox2.Text = ""
        Dim readerFin As MySqlDataReader
        Dim selQry As String = "select * from finisher where fid=@fid"
        Try
            Dim cmd As New MySqlCommand(selQry, con)
            cmd.Parameters.AddWithValue("@fid", Me.cmbFinId.Text)
            readerFin = cmd.ExecuteReader()
            readerFin.Read()
            nm = readerFin.GetString(1)
            lbName.Text = "Name : " & (readerFin.GetString(1))
            lbBranch.Text = "City : " & (readerFin.GetString(4))
            lbContact.Text = "Contact : " & (readerFin.GetString(9))
            readerFin.Close()

        Catch ex As Exception

        Finally
            ' Closes again in case an exception skipped the close above. The inner Try absorbs the
            ' error raised when readerFin was never assigned.
            Try
                readerFin.Close()
            Catch ex As Exception

            End Try
        End Try
        gbLength.Visible = True
        Try
            ' "/" cannot appear in a file name, so it becomes "@". A name "A/B" looks for "A@B
            ' F.img" in the image directory.
            nm = nm.Replace("/", "@")
            Dim str As String = ""
            str = nm & " F"
            Try
                ' The old image is disposed only after the new one is assigned. If loading fails,
                ' the previous picture stays on screen.
                Dim oldImg As Image = Me.PictureBox2.Image
                Me.PictureBox2.Image = Image.FromFile(GetImageDirnm() & str & ".img")
                If oldImg IsNot Nothing Then oldImg.Dispose()
            Catch ex As Exception
                WriteLog(ex.Message, "list->MouseDoubleClick", "Issue Finishing Id Image")
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends every fid to cbFinisherId and its autocomplete list without clearing them first. No
    ''' Return is given, so the Boolean result is False.
    ''' </summary>
    Public Function loadfinisherID() As Boolean
        Dim cmd As MySqlCommand
        Dim selQry As String
        selQry = "select fid from finisher"
        cmd = New MySqlCommand(selQry, con)
        ' The reader is opened outside the Try, so a query failure propagates to
        ' finishingProcess_Load.
        Dim rd As MySqlDataReader = cmd.ExecuteReader()

        Try
            While rd.Read()
                cbFinisherId.Items.Add(rd.GetString(0))
                cbFinisherId.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()

        Catch ex As Exception
        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears the three finisher combos and refills each one from the same fid query, so repeated
    ''' calls do not duplicate items.
    ''' </summary>
    Public Function loadfinisher() As Boolean
        cmbFinId.Items.Clear()
        cmbFinRec.Items.Clear()
        cmbFinEdit.Items().Clear()

        Dim selQry As String = "select fid from finisher"
        Dim readerFin As MySqlDataReader
        Try
            Dim cmd As New MySqlCommand(selQry, con)
            readerFin = cmd.ExecuteReader()
            While readerFin.Read()
                Me.cmbFinId.Items.Add(readerFin.GetValue(0))
                Me.cmbFinRec.Items.Add(readerFin.GetValue(0))
                Me.cmbFinRec.AutoCompleteCustomSource.Add(readerFin.GetString(0))
                Me.cmbFinEdit.Items().Add(readerFin.GetValue(0))


            End While
            readerFin.Close()

        Catch ex As Exception

        Finally
            ' The reader stays Nothing if ExecuteReader threw, which is why it is checked before
            ' closing.
            If readerFin IsNot Nothing Then readerFin.Close()
        End Try
    End Function
    Private Sub rbRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRunning.CheckedChanged


    End Sub

    ''' <summary>
    ''' Cm.to Feet (Checkbox1), like the other size options, takes effect when lookupSizeAndRate
    ''' sizes the next carpet added; nothing changes on the spot.
    ''' </summary>
    Private Sub rbSqr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSqr.CheckedChanged, Checkbox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' The khap option shows a single rate field and hides the height, second-length and
    ''' second-rate inputs.
    ''' </summary>
    Private Sub rbkhap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbkhap.CheckedChanged
        lbRate.Visible = True
        ChkHeight.Visible = False
        txtLen2.Visible = False
        txtRate1.Visible = True
        txtRate2.Visible = False


    End Sub

    Private Sub chkLen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLen.CheckedChanged

    End Sub

    Private Sub ChkHeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHeight.CheckedChanged

    End Sub

    'function to load work types
    Public Function loadWork() As Boolean
        listIssue.Items.Clear()
        listFinRec.Items.Clear()
        listIssuRec.Items.Clear()
        Dim selQry As String = "select * from finishingtype"
        Dim readerFin As MySqlDataReader
        Try
            Dim cmd As New MySqlCommand(selQry, con)
            readerFin = cmd.ExecuteReader()
            While readerFin.Read()
                Me.listIssue.Items.Add(readerFin.GetString(0))
                Me.listFinRec.Items.Add(readerFin.GetValue(0))
                Me.listIssuRec.Items.Add(readerFin.GetValue(0))
            End While
            readerFin.Close()
        Catch ex As Exception
            MsgBox("Error in Loading Work.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        Finally
            If readerFin IsNot Nothing Then readerFin.Close()

        End Try

    End Function

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Reads the shared field ind set by listFin_DoubleClick. The three named stocks all call
    ''' stockTables, and any other text, including "Finishing Stock", does nothing.
    ''' </summary>
    Public Function showDataBy() As Boolean

        If listFin.Items(ind).Text = "Raw Stock" Then
            stockTables()
        ElseIf listFin.Items(ind).Text = "Finished Stock" Then
            stockTables()
        ElseIf listFin.Items(ind).Text = "Temp Stock" Then
            stockTables()

        End If

    End Function

    Private Sub listFin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listFin.DoubleClick
        ' For Each reuses the class field ind, so after the loop ind holds the last selected
        ' index. When several rows are selected, tableName takes the last one, and unknown text
        ' leaves it unchanged.
        index = listFin.SelectedIndices
        ComboBox2.Text = ""
        For Each ind In index

            If listFin.Items(ind).Text = "Raw Stock" Then
                tableName = "rawstock"
                Me.Label5.Text = "Currently Showing " & tableName
            ElseIf listFin.Items(ind).Text = "Temp Stock" Then
                tableName = "tempstock"
                Me.Label5.Text = "Currently Showing " & tableName
            ElseIf listFin.Items(ind).Text = "Finished Stock" Then
                tableName = "finishedstock"
                Me.Label5.Text = "Currently Showing " & tableName
            ElseIf listFin.Items(ind).Text = "Finishing Stock" Then
                tableName = "finishingstock"
                Me.Label5.Text = "Currently Showing " & tableName

            End If

        Next

        ' tableName is set before these calls, and btnSendToStock is re-enabled afterwards.
        stockTables()
        show_carpetno()

        btnSendToStock.Enabled = True
    End Sub
End Class
