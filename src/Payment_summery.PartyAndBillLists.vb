' Fills two combo boxes, parties or suppliers and their bill, slip, challan or gate-pass numbers,
' together with their autocomplete lists. Each list comes from a MySQL table picked by whichever
' of four radio buttons is checked. On load, loadPID fills the party list, next_memono runs, and
' loadchno fills every bill number. loadchnobyid narrows the bill list to the party in cmbnam. All
' queries share the connection con, which must already be open, and errors are caught silently, so
' a failed query leaves the list empty or partly filled.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery
    Inherits System.Windows.Forms.Form

    Private Sub Payment_summery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadPID()
        next_memono()
        loadchno()
    End Sub
    Function loadPID() As Boolean
        Try
            Dim cmd As MySqlCommand
            Dim sql As String
            Dim rd As MySqlDataReader
            ' Clearing both the items and the autocomplete source first keeps repeated calls, such
            ' as after switching radio buttons, from stacking duplicate entries.
            cmbnam.AutoCompleteCustomSource.Clear()
            cmbnam.Items.Clear()
            ' The checked radio button decides both the table and the column read, so the list
            ' shows names for material purchases but ids for the other three categories.
            If RadioButton2.Checked = True Then
                sql = "select distinct(name) from purchasematerial order by name"
            ElseIf rdoweavr.Checked = True Then
                sql = "select distinct(id) from recieved order by id"
            ElseIf RadioButton3.Checked = True Then
                sql = "select distinct(sid) from Purchase Carpet order by sid"
            ElseIf rdofinishing.Checked = True Then
                sql = "select distinct(fid) from finisher order by fid"
            End If
            cmd = New MySqlCommand(sql, con)
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    ' Only the first column of each distinct row is used, and it goes to the
                    ' dropdown and autocomplete alike so typing and picking offer the same values.
                    cmbnam.Items.Add(rd.GetValue(0))
                    cmbnam.AutoCompleteCustomSource.Add(rd.GetValue(0))
                End While
                rd.Close()
            Catch ex As Exception
            Finally
                ' The Finally block closes the reader even when reading throws, so the shared
                ' connection is not left with an open reader.
                rd.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    Function loadchno()
        Try
            Dim cmd As MySqlCommand
            Dim sql As String
            Dim rd As MySqlDataReader
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            If RadioButton2.Checked = True Then
                sql = "select distinct(chno) from purchasematerial order by chno"
            ElseIf rdoweavr.Checked = True Then
                sql = "select distinct(slipno) from recieved order by slipno"
            ElseIf RadioButton3.Checked = True Then
                sql = "select distinct(challan) from Purchase Carpet order by challan"
            ElseIf rdofinishing.Checked = True Then
                ' For finishing, the numbers come from finrec while loadPID reads parties from
                ' finisher.
                sql = "select distinct(gpno) from finrec order by gpno"
            End If
            cmd = New MySqlCommand(sql, con)
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    cmbbilno.Items.Add(rd.GetValue(0))
                    cmbbilno.AutoCompleteCustomSource.Add(rd.GetValue(0))
                End While
                rd.Close()
            Catch ex As Exception
            Finally
                rd.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    Function loadchnobyid()
        Try
            Dim cmd As MySqlCommand
            Dim sql As String
            Dim rd As MySqlDataReader
            cmbbilno.AutoCompleteCustomSource.Clear()
            cmbbilno.Items.Clear()
            If RadioButton2.Checked = True Then
                sql = "select distinct(chno) from purchasematerial where name = @name"
            ElseIf rdoweavr.Checked = True Then
                sql = "select distinct(slipno) from recieved where id = @name"
            ElseIf RadioButton3.Checked = True Then
                sql = "select distinct(challan) from Purchase Carpet where sid = @name"
            ElseIf rdofinishing.Checked = True Then
                sql = "select distinct(gpno) from finrec where id = @name"
            End If
            cmd = New MySqlCommand(sql, con)
            ' The party text is bound as a parameter, so a typed value such as 12 is matched
            ' literally rather than spliced into the SQL.
            cmd.Parameters.AddWithValue("@name", cmbnam.Text)
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    ' When finishing is selected, rows are read but not added, so the bill list
                    ' stays as cleared above.
                    If rdofinishing.Checked = False Then
                        cmbbilno.Items.Add(rd.GetValue(0))
                        cmbbilno.AutoCompleteCustomSource.Add(rd.GetValue(0))
                    End If
                End While
                rd.Close()
            Catch ex As Exception
            Finally
                rd.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function

End Class
