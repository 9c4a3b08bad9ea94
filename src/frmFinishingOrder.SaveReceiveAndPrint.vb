' Handles the issue and receive sides of finishing orders and prints their challans. Issuing
' writes one row per lvIssue line into the selected process's issue table. Receiving writes slip
' rows into the process's receive table and can add each received quantity to finishedstock.
' Loading a receive challan fills lvOrderSheet from the issue table and sheetdetails, then
' FixRecieveQuantity turns column 4 into the balance still to receive. The osname field, set while
' loading challan details, is the order sheet that Recieve and FixRecieveQuantity use, so a
' challan must be loaded before receiving. Most queries share TORVAVIK.components.con, and
' lod_data opens con1 for its nested lookups.
Imports MySql.Data.MySqlClient

Partial Public Class frmFinishingOrder
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Asks for confirmation, then inserts one 14-value row per lvIssue line into the issue table
	''' of the selected process. Challan, order sheet, finisher id, dates, payment term and
	''' order-for come from the form and repeat on every row; the other values come from the line's
	''' subitems.
	''' </summary>
	Sub Save()

		Dim resu As DialogResult

		resu = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")

		' The Yes branch is empty on purpose: answering No returns before any status change or
		' transaction starts.
		If resu = Windows.Forms.DialogResult.Yes Then

		Else
			Exit Sub
		End If
		SetStatus("Saving data...")

		' The transaction is opened before the loop, so an exception on any line reaches the
		' Catch, which calls Rollback; Commit runs once, after the last insert.
		Dim trans As MySqlTransaction = TORVAVIK.components.con.BeginTransaction
		Dim cmd As MySqlCommand
		Dim str As String
		Dim qry As String

		Try

			For i = 0 To lvIssue.Items.Count - 1
				str = GetFinishingTableName(lbFinishingProcess.Text)

				' The table name is concatenated because parameters can carry only values. The
				' insert lists no columns, so the 14 parameters must follow the table's column
				' order.
				qry = "insert into " & str & " values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)"
				cmd = New MySqlCommand(qry, TORVAVIK.components.con)
				cmd.Parameters.AddWithValue("@p1", txtChallanNo.Text)
				cmd.Parameters.AddWithValue("@p2", cmbOrderSheet.Text)
				cmd.Parameters.AddWithValue("@p3", lvIssue.Items(i).SubItems(8).Text)
				cmd.Parameters.AddWithValue("@p4", cmbFinId.Text)
				cmd.Parameters.AddWithValue("@p5", lvIssue.Items(i).SubItems(7).Text)
				cmd.Parameters.AddWithValue("@p6", dtpIsuDate.Text)
				cmd.Parameters.AddWithValue("@p7", lvIssue.Items(i).SubItems(10).Text)
				cmd.Parameters.AddWithValue("@p8", lvIssue.Items(i).SubItems(3).Text)
				cmd.Parameters.AddWithValue("@p9", lvIssue.Items(i).SubItems(4).Text)
				cmd.Parameters.AddWithValue("@p10", lvIssue.Items(i).SubItems(9).Text)
				cmd.Parameters.AddWithValue("@p11", lvIssue.Items(i).SubItems(6).Text)
				' This date is stored as a day/month/year string, while @p6 takes dtpIsuDate's
				' displayed text, whose format follows that picker's settings.
				cmd.Parameters.AddWithValue("@p12", Format(dtpStartDelDate.Value, "dd/MM/yyyy"))
				cmd.Parameters.AddWithValue("@p13", txtPaymentTerm.Text)
				cmd.Parameters.AddWithValue("@p14", txtOrderFor.Text)
				cmd.ExecuteNonQuery()
			Next
			trans.Commit()

			MsgBox("Data saved!")
			' The form is cleared only after a commit; after a failure the entered lines stay, so
			' the user can retry.
			ClearIssueFields()
			ClearTextFields()
			ClearListView()

		Catch ex As Exception
			trans.Rollback()
			MsgBox(ex.Message)
		End Try
		' Runs on both the success and the failure path, so the status bar always returns to
		' ready.
		SetReady()
	End Sub

	Private Sub btnIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssue.Click

		' The checks run in this order: list not empty, challan number, finisher id, process
		' selected. The first failure shows a message, focuses its control and returns, so Save's
		' confirmation appears only when all pass.
		If Me.lvIssue.Items.Count = 0 Then
			MsgBox("Nothing to save!")
			Exit Sub
		End If

		If Trim(txtChallanNo.Text).Length() = 0 Then
			MsgBox("Please challan no.")
			txtChallanNo.Focus()
			Exit Sub
		End If

		If Trim(cmbFinId.Text).Length() = 0 Then
			MsgBox("Please select finisher id!")
			cmbFinId.Focus()
			Exit Sub
		End If

		If lbFinishingProcess.SelectedIndex <= -1 Then
			MsgBox("Please select finishing process!")
			lbFinishingProcess.Focus()
			Exit Sub
		End If


		Save()
	End Sub

	''' <summary>
	''' For each order-sheet line, sums isuqnty over all issue rows with the current order sheet and
	''' the line's tno (column 6). It then writes the remaining quantity into column 4, the original
	''' column 4 into column 7 and the issued total into column 8. Example: column 4 = 100 and issue
	''' rows of 30 and 25 give 45, 100 and 55. Because column 4 is overwritten, this must run once
	''' per fresh load, or the issued total is subtracted again.
	''' </summary>
	Public Sub SetBalanceQuantities()
		For i = 0 To lvOrderSheet.Items.Count - 1

			Dim qry As String
			Dim cmd As MySqlCommand
			Dim da As Integer = 0


			qry = "select isuqnty from " & GetFinishingTableName(lbFinishingProcess.Text) & " where osno=@osno and tno=@tno"
			cmd = New MySqlCommand(qry, TORVAVIK.components.con)
			cmd.Parameters.AddWithValue("@osno", cmbOrderSheet.Text)
			cmd.Parameters.AddWithValue("@tno", lvOrderSheet.Items(i).SubItems(6).Text)

			Dim rdr As MySqlDataReader
			rdr = cmd.ExecuteReader
			While rdr.Read
				' With no matching rows, da stays 0, so column 4 keeps its value and column 8
				' shows 0.
				da += rdr.GetValue(0)
			End While
			rdr.Close()

			Dim k As Integer = CInt(lvOrderSheet.Items(i).SubItems(4).Text)
			lvOrderSheet.Items(i).SubItems(4).Text = k - da
			lvOrderSheet.Items(i).SubItems(7).Text = k
			lvOrderSheet.Items(i).SubItems(8).Text = da

		Next

	End Sub

	''' <summary>
	''' Removes every line whose column 4 balance is 0 or below. After each removal the loop
	''' restarts from the top, because the removal shifts later indexes and the For bound was fixed
	''' on entry. Example: balances 5, 0, 0 remove index 1 twice and stop with one line.
	''' </summary>
	Public Sub RemoveZero()
Start:
		For i = 0 To lvOrderSheet.Items.Count - 1
			If lvOrderSheet.Items(i).SubItems(4).Text <= 0 Then
				lvOrderSheet.Items.RemoveAt(i)
				GoTo Start
			End If
		Next
	End Sub

	''' <summary>
	''' Checked means receive mode and unchecked means issue mode. Columns 7 and 8 of lvOrderSheet
	''' are relabelled to match what that mode's balance method writes there: FixRecieveQuantity
	''' writes issued and received totals, SetBalanceQuantities writes ordered and issued totals.
	''' Both lists and the text fields are cleared in either mode.
	''' </summary>
	Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
		If RadioButton2.Checked Then
			pnlIssue.Visible = False
			pnlRecieve.Visible = True
			lbRate.Visible = False
			txtRate.Visible = False
			Panel2.Height = pnlRecieve.Height
			HideRateUnit()
			ClearRecieveFields()
			lvOrderSheet.Columns(7).Text = "Tot Isu Qnty"
			lvOrderSheet.Columns(8).Text = "Tot Rec Qnty"
			lvIssue.Columns(10).Text = " Rec.Date"
		Else
			pnlIssue.Visible = True
			pnlRecieve.Visible = False
			lbRate.Visible = True
			txtRate.Visible = True
			Panel2.Height = pnlIssue.Height
			ShowRateUnit()
			ClearIssueFields()
			lvOrderSheet.Columns(7).Text = "Tot Ord Qnty"
			lvOrderSheet.Columns(8).Text = "Tot Isu Qnty"
			lvIssue.Columns(10).Text = "Delivery Date"
		End If
		ClearListView()
		ClearTextFields()
	End Sub

	Public Sub ClearListView()
		lvIssue.Items.Clear()
		lvOrderSheet.Items.Clear()
	End Sub

	Public Sub ClearTextFields()
		txtQuantity.Text = ""
		txtRate.Text = ""
		txtRemarks.Text = ""
		txtSize.Text = ""
	End Sub

	Public Sub ClearIssueFields()
		cmbOrderSheet.Text = ""
		txtChallanNo.Text = ""
		cmbFinId.Text = ""
	End Sub

	Public Sub ClearRecieveFields()
		cmbRPerson.Text = ""
		cmbChallan.Text = ""
		txtSlipNo.Text = ""
	End Sub

	''' <summary>
	''' Lists each challan of the chosen finisher once (DISTINCT) from the issue table of the
	''' receive-side process; it runs when cmbRPerson changes.
	''' </summary>
	Public Sub LoadChallan()
		SetStatus("Loadin challans...")
		Dim qry As String
		Dim cmd As MySqlCommand
		Dim rdr As MySqlDataReader
		qry = "select Distinct(challan) from " & GetFinishingTableName(lbRFinishingProcess.Text) & " where id=@id"
		cmd = New MySqlCommand(qry, TORVAVIK.components.con)
		cmd.Parameters.AddWithValue("@id", cmbRPerson.Text)
		rdr = cmd.ExecuteReader

		cmbChallan.Items.Clear()

		While rdr.Read
			cmbChallan.Items.Add(rdr.GetValue(0))
		End While

		rdr.Close()
		SetReady()
	End Sub

	''' <summary>
	''' Lists each finisher id once that has rows in the receive-side process's issue table.
	''' </summary>
	Public Sub LoadPerson()
		SetStatus("Loadin names...")
		Dim qry As String
		Dim cmd As MySqlCommand
		Dim rdr As MySqlDataReader
		qry = "select Distinct(id) from " & GetFinishingTableName(lbRFinishingProcess.Text)
		cmd = New MySqlCommand(qry, TORVAVIK.components.con)
		rdr = cmd.ExecuteReader

		cmbRPerson.Items.Clear()

		While rdr.Read
			cmbRPerson.Items.Add(rdr.GetValue(0))
		End While

		rdr.Close()
		SetReady()
	End Sub

	Private Sub lbRFinishingProcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRFinishingProcess.SelectedIndexChanged
		' Choosing a receive process reloads its finishers and proposes the next slip number.
		LoadPerson()
		max_chno(ChallanOf.Recieve)
	End Sub

	''' <summary>
	''' Loads every issue row of the chosen challan. Order sheet, tno, the quantities and the other
	''' needed columns are buffered in parallel lists, so the reader can be closed before the
	''' sheetdetails queries run on the same connection. Each line holds quality, design, color, row
	''' columns 7, 8 and 10, tno, two blanks for the totals, then row column 6. FixRecieveQuantity
	''' then treats column 4 (row column 8) as the issued quantity.
	''' </summary>
	Public Sub LoadChallanDetails()
		SetStatus("Loading challan details...")
		Dim qry As String
		Dim cmd As MySqlCommand
		qry = "select * from " & GetFinishingTableName(lbRFinishingProcess.Text) & " where challan=@challan"
		cmd = New MySqlCommand(qry, TORVAVIK.components.con)
		cmd.Parameters.AddWithValue("@challan", cmbChallan.Text)
		Dim PID As String
		Dim rdr As MySqlDataReader = cmd.ExecuteReader
		lvOrderSheet.Items.Clear()
		Dim OS As New List(Of String)
		Dim TNS As New List(Of String)
		Dim ISSQ As New List(Of String)
		Dim RECQ As New List(Of String)
		Dim DD As New List(Of String)


		Dim TUN As New List(Of String)
		While rdr.Read
			' PID, lblrOrderSheet and osname keep only the last row's values. If the challan has
			' no rows, PID is never assigned before LoadPersonInfo runs.
			PID = rdr.GetValue(3)

			lblrOrderSheet.Text = "IPO.NO     " & rdr.GetValue(1)

			OS.Add(rdr.GetValue(1))
			TNS.Add(rdr.GetValue(2))
			ISSQ.Add(rdr.GetValue(7))
			RECQ.Add(rdr.GetValue(8))
			DD.Add(rdr.GetValue(10))
			osname = rdr.GetValue(1)
			TUN.Add(rdr.GetValue(6))
		End While
		rdr.Close()

		LoadPersonInfo(PID)

		For i = 0 To TNS.Count - 1
			qry = "select quality,design,color from sheetdetails where osno=@osno and tno=@tno"

			cmd = New MySqlCommand(qry, TORVAVIK.components.con)
			cmd.Parameters.AddWithValue("@osno", OS(i))
			cmd.Parameters.AddWithValue("@tno", TNS(i))
			rdr = cmd.ExecuteReader
			' Each matching sheetdetails row adds one line; a tno with no sheetdetails row adds no
			' line at all.
			While rdr.Read
				lvOrderSheet.Items.Add(rdr.GetValue(0))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(rdr.GetValue(1))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(rdr.GetValue(2))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(ISSQ(i))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(RECQ(i))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(DD(i))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(TNS(i))
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add("")
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add("")
				lvOrderSheet.Items(lvOrderSheet.Items.Count() - 1).SubItems.Add(TUN(i))
			End While
			rdr.Close()
		Next

		FixRecieveQuantity()
	End Sub

	''' <summary>
	''' Fills the name, address and contact labels for one finisher. If several rows match, the last
	''' one wins; if none match, the labels keep their old text.
	''' </summary>
	Sub LoadPersonInfo(ByVal PID As String)
		Dim qry As String
		qry = "select nam,street,mobile from finisher where fid=@fid"
		Dim cmd As MySqlCommand
		cmd = New MySqlCommand(qry, TORVAVIK.components.con)
		cmd.Parameters.AddWithValue("@fid", PID)
		Dim rdr As MySqlDataReader = cmd.ExecuteReader
		While rdr.Read
			lblrName.Text = "Name: " & rdr.GetValue(0)
			lblrAddress.Text = "Address: " & rdr.GetValue(1)
			lblrContact.Text = "Contact: " & rdr.GetValue(2)
		End While
		rdr.Close()

	End Sub
	Private Sub cmbChallan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChallan.SelectedIndexChanged
		' Details load first; the slip list then reads the same cmbChallan value.
		LoadChallanDetails()
		loadslip()
	End Sub
	''' <summary>
	''' Fills the slip box with each slip number already recorded for this challan in the receive
	''' table, both as drop-down items and as autocomplete entries. Any error is shown, after the
	''' reader is closed so the connection is free for later commands.
	''' </summary>
	Public Function loadslip()
		Dim rdr As MySqlDataReader = Nothing
		Try


			Dim cmd As MySqlCommand
			Dim qry As String = "select distinct(slipno) from " & GetFinishingRecieveTableName(lbRFinishingProcess.Text) & " where challanno=@challanno"
			cmd = New MySqlCommand(qry, TORVAVIK.components.con)
			cmd.Parameters.AddWithValue("@challanno", cmbChallan.Text)
			rdr = cmd.ExecuteReader
			txtSlipNo.Items.Clear()
			While (rdr.Read())
				txtSlipNo.Items.Add(rdr.GetString(0))
				txtSlipNo.AutoCompleteCustomSource.Add(rdr.GetString(0))
			End While
			rdr.Close()
		Catch ex As Exception
			If rdr IsNot Nothing Then rdr.Close()
			MsgBox(ex.Message)
		End Try
	End Function


	''' <summary>
	''' For each lvIssue line, inserts a 12-value slip row into the receive table. When CheckBox1 is
	''' checked, it also adds the line's quantity to finishedstock, updating the matching row or
	''' inserting a new one. An exception anywhere ends in the outer Catch, which rolls back.
	''' </summary>
	Public Sub Recieve()
		Dim rdr As MySqlDataReader = Nothing
		SetStatus("Saving data...")
		Dim cmd As MySqlCommand
		Dim trans As MySqlTransaction = TORVAVIK.components.con.BeginTransaction
		Dim flag As Boolean = False
		Dim unit As String
		Dim stock As Decimal = 0.0
		Dim qnty As String = 0

		cmd = New MySqlCommand
		Try
			For i = 0 To lvIssue.Items.Count - 1
				stock = 0.0
				qnty = 0
				'----------------------------set unit string----------------------------------------------
				unit = lvIssue.Items(i).SubItems(7).Text
				' Maps a unit name to its letter, e.g. "Feet" to "F". Any other text passes
				' through unchanged. The letter is used only when a new finishedstock row is
				' inserted.
				If unit = "Meter" Then
					unit = "M"
				ElseIf unit = "Feet" Then
					unit = "F"
				ElseIf unit = "Yard" Then
					unit = "Y"
				ElseIf unit = "Inch" Then
					unit = "I"
				ElseIf unit = "Piece" Then
					unit = "P"
				End If

				' qnty is a String, so the later stock + qnty converts it by VB rules. Example:
				' stock 12.5 and "4" give 16.5.
				qnty = lvIssue.Items(i).SubItems(4).Text


				Dim qry As String
				Dim cmd1 As MySqlCommand

				qry = "insert into " & GetFinishingRecieveTableName(lbRFinishingProcess.Text) & " values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)"
				cmd1 = New MySqlCommand(qry, TORVAVIK.components.con)
				cmd1.Parameters.AddWithValue("@p1", txtSlipNo.Text)
				cmd1.Parameters.AddWithValue("@p2", cmbChallan.Text)
				cmd1.Parameters.AddWithValue("@p3", dtpReturnDate.Text)
				cmd1.Parameters.AddWithValue("@p4", osname)
				cmd1.Parameters.AddWithValue("@p5", lvIssue.Items(i).SubItems(8).Text)
				cmd1.Parameters.AddWithValue("@p6", lvIssue.Items(i).SubItems(4).Text)
				cmd1.Parameters.AddWithValue("@p7", lvIssue.Items(i).SubItems(3).Text)
				cmd1.Parameters.AddWithValue("@p8", lvIssue.Items(i).SubItems(6).Text)
				cmd1.Parameters.AddWithValue("@p9", cmbRPerson.Text)
				cmd1.Parameters.AddWithValue("@p10", lvIssue.Items(i).SubItems(11).Text)
				cmd1.Parameters.AddWithValue("@p11", cmbReceivedBy.Text)
				cmd1.Parameters.AddWithValue("@p12", cmbRejectedRepair.Text)

				cmd1.ExecuteNonQuery()

				If CheckBox1.Checked Then
					Try

						'----------------set instock value ------------------------------------------------
						qry = "select instock from finishedstock where osno=@osno and tno=@tno"
						' Sums every instock value for this order sheet and tno, skipping empty
						' strings. flag records whether any row exists at all, even one with an
						' empty value.
						cmd = New MySqlCommand(qry, TORVAVIK.components.con)
						cmd.Parameters.AddWithValue("@osno", osname)
						cmd.Parameters.AddWithValue("@tno", lvIssue.Items(i).SubItems(8).Text)
						rdr = cmd.ExecuteReader
						While rdr.Read
							flag = True
							If rdr.GetString(0) <> "" Then
								stock += CDbl(rdr.GetString(0))
							End If
						End While
						rdr.Close()

						' Example: an existing instock of 20 plus a received 5 writes "25". The
						' value is stored as text via CStr.
						If flag = True Then
							stock = stock + qnty

							qry = "update finishedstock set instock=@instock where osno=@osno and tno=@tno"
							cmd = New MySqlCommand(qry, TORVAVIK.components.con)
							cmd.Parameters.AddWithValue("@instock", CStr(stock))
							cmd.Parameters.AddWithValue("@osno", osname)
							cmd.Parameters.AddWithValue("@tno", lvIssue.Items(i).SubItems(8).Text)
							cmd.ExecuteNonQuery()
						Else
							' No stock row exists yet, so one is created; the two literal zeros
							' fill positions that have no value from the form.
							qry = "insert into finishedstock values(@p1,@p2,@p3,@p4,@p5,@p6,0, @p7,@p8,0,@p9,@p10,@p11)"
							cmd = New MySqlCommand(qry, TORVAVIK.components.con)
							cmd.Parameters.AddWithValue("@p1", osname)
							cmd.Parameters.AddWithValue("@p2", cmbRPerson.Text)
							cmd.Parameters.AddWithValue("@p3", lvIssue.Items(i).SubItems(0).Text)
							cmd.Parameters.AddWithValue("@p4", lvIssue.Items(i).SubItems(1).Text)
							cmd.Parameters.AddWithValue("@p5", lvIssue.Items(i).SubItems(3).Text)
							cmd.Parameters.AddWithValue("@p6", lvIssue.Items(i).SubItems(2).Text)
							cmd.Parameters.AddWithValue("@p7", lvIssue.Items(i).SubItems(4).Text)
							cmd.Parameters.AddWithValue("@p8", unit)
							cmd.Parameters.AddWithValue("@p9", lvIssue.Items(i).SubItems(6).Text)
							cmd.Parameters.AddWithValue("@p10", dtpReturnDate.Text)
							cmd.Parameters.AddWithValue("@p11", lvIssue.Items(i).SubItems(8).Text)
							cmd.ExecuteNonQuery()
						End If


					Catch ex As Exception
						If rdr IsNot Nothing Then rdr.Close()
						' Closes the reader so the connection is free, then rethrows so the outer
						' Catch rolls back the whole slip.
						Throw
					End Try

					' Reset per line, so one line's existing stock row does not send the next line
					' down the update path.
					flag = False
				End If
			Next
			trans.Commit()

			MsgBox("Data saved!")
			ClearRecieveFields()
			ClearTextFields()
			ClearListView()

		Catch ex As Exception
			SetStatus("Error in save. Rolling back...")
			trans.Rollback()
			MsgBox(ex.Message)
		End Try
		SetReady()
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' The checks are slip number, then non-empty list, then confirmation; only then does
		' Recieve run.
		If Trim(txtSlipNo.Text).Length = 0 Then
			MsgBox("Please enter the slip no.")
			txtSlipNo.Focus()
			Exit Sub
		End If
		If Me.lvIssue.Items.Count = 0 Then
			MsgBox("Nothing to save!")
			Exit Sub
		End If
		Dim re As DialogResult
		re = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
		If re = Windows.Forms.DialogResult.Yes Then

		Else
			Exit Sub
		End If
		Recieve()

	End Sub

	''' <summary>
	''' For each order-sheet line, sums the received quantity in the receive table for osname, the
	''' line's tno and the current challan. Column 4 becomes issued minus received, column 7 the
	''' issued amount and column 8 the received total. Example: issued 40 with slips of 15 and 10
	''' gives 15, 40 and 25. It depends on osname having been set by LoadChallanDetails.
	''' </summary>
	Public Sub FixRecieveQuantity()
		SetStatus("Checking recieved qunatities...")
		For i = 0 To lvOrderSheet.Items.Count - 1
			Dim qry As String
			Dim cmd As MySqlCommand
			qry = "select qunatity from " & GetFinishingRecieveTableName(lbRFinishingProcess.Text) & "  where osno=@osno and tno=@tno and challanno=@challanno"
			cmd = New MySqlCommand(qry, TORVAVIK.components.con)
			cmd.Parameters.AddWithValue("@osno", osname)
			cmd.Parameters.AddWithValue("@tno", lvOrderSheet.Items(i).SubItems(6).Text)
			cmd.Parameters.AddWithValue("@challanno", cmbChallan.Text)
			Dim Rdr As MySqlDataReader
			Rdr = cmd.ExecuteReader
			Dim k As Integer = 0
			While Rdr.Read
				k += Rdr.GetValue(0)
			End While

			Dim j As Integer = CInt(lvOrderSheet.Items(i).SubItems(4).Text)
			lvOrderSheet.Items(i).SubItems(4).Text = j - k
			lvOrderSheet.Items(i).SubItems(7).Text = j
			lvOrderSheet.Items(i).SubItems(8).Text = k
			Rdr.Close()
		Next
		SetReady()
	End Sub

	Private Sub lvIssue_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvIssue.Enter
		' Remove becomes available once the issue list gets focus.
		btnRemove.Enabled = True
	End Sub

	Private Sub cmbRPerson_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRPerson.SelectedIndexChanged
		LoadChallan()
	End Sub

	''' <summary>
	''' Saves the widths of columns 9 and 7, then hides those columns by setting their widths to 0.
	''' Calling it twice in a row saves zeros, after which ShowRateUnit would restore zero widths.
	''' </summary>
	Public Sub HideRateUnit()
		rWidth = lvIssue.Columns(9).Width
		uWidth = lvIssue.Columns(7).Width

		lvIssue.Columns(9).Width = 0
		lvIssue.Columns(7).Width = 0
	End Sub

	Public Sub ShowRateUnit()
		lvIssue.Columns(9).Width = rWidth
		lvIssue.Columns(7).Width = uWidth
	End Sub

	Private Sub txtChallanNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChallanNo.KeyDown
		' Pressing Enter in the challan box loads that challan, as the Search button does.
		If e.KeyCode = Keys.Enter Then
			lod_data()
		End If
	End Sub
	''' <summary>
	''' Loads the issue challan typed in txtChallanNo into lvOrderSheet. For each issue row, it
	''' looks up sheetdetails on the second connection con1, because the outer reader still holds
	''' con. It takes only the first match (Exit While) and appends that issue row's values to the
	''' same line. rs is the index of the line being built.
	''' </summary>
	Public Function lod_data()
		' An empty table name is taken to mean no process is selected.
		If (GetFinishingTableName(lbFinishingProcess.Text) = "") Then
			MsgBox("Please Select Process Type ")
			Exit Function
		End If

		Dim temp As String = ""
		Dim rdr As MySqlDataReader
		Dim rdr1 As MySqlDataReader = Nothing
		Dim cmd As MySqlCommand
		Dim qry As String = "select * from " & GetFinishingTableName(lbFinishingProcess.Text) & "  where challan=@challan"
		cmd = New MySqlCommand(qry, TORVAVIK.components.con)
		cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
		rdr = cmd.ExecuteReader
		Dim rs As Integer = 0
		Try
		lvOrderSheet.Items.Clear()
		While rdr.Read

			cmbOrderSheet.Text = rdr.GetString(1)

			' con1 is opened and closed once per issue row; Finally closes it again if a lookup
			' fails.
			TORVAVIK.components.con1.Open()
			qry = "select * from sheetdetails where osno=@osno and tno=@tno"
			cmd = New MySqlCommand(qry, TORVAVIK.components.con1)
			cmd.Parameters.AddWithValue("@osno", rdr.GetString(1))
			cmd.Parameters.AddWithValue("@tno", rdr.GetString(2))
			rdr1 = cmd.ExecuteReader

			While rdr1.Read
				lvOrderSheet.Items.Add(rdr1.GetString(14))
				lvOrderSheet.Items(rs).SubItems.Add(rdr1.GetString(2))
				lvOrderSheet.Items(rs).SubItems.Add(rdr1.GetString(4))
				Exit While
			End While
			rdr1.Close()
			TORVAVIK.components.con1.Close()
			' The count still equals rs only when no sheetdetails row was added, so "-"
			' placeholders keep the later subitems at their usual positions.
			If lvOrderSheet.Items.Count = rs Then
				lvOrderSheet.Items.Add("-")
				lvOrderSheet.Items(rs).SubItems.Add("-")
				lvOrderSheet.Items(rs).SubItems.Add("-")
			End If
			lvOrderSheet.Items(rs).SubItems.Add(rdr.GetString(7))
			lvOrderSheet.Items(rs).SubItems.Add("-")
			lvOrderSheet.Items(rs).SubItems.Add(rdr.GetString(10))
			lvOrderSheet.Items(rs).SubItems.Add("-")
			lvOrderSheet.Items(rs).SubItems.Add("-")
			lvOrderSheet.Items(rs).SubItems.Add(rdr.GetString(8))
			lvOrderSheet.Items(rs).SubItems.Add(rdr.GetString(6))
			rs += 1
		End While
		Finally
			If rdr1 IsNot Nothing Then rdr1.Close()
			TORVAVIK.components.con1.Close()
			rdr.Close()
		End Try
	End Function
	Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChallanNo.TextChanged

	End Sub

	''' <summary>
	''' Puts the next number in the box: the issue challan (txtChallanNo, Finishi table of the issue
	''' process) or the receive slip (txtSlipNo, fRecieve table of the receive process).
	''' </summary>
	Public Sub max_chno(ByVal kind As ChallanOf)
		' Adding 0 makes MySQL compare the numbers numerically, so "10" beats "9". An empty table
		' yields NULL, which becomes 0, so the first number proposed is 1; a maximum of 41
		' proposes 42.
		Dim qry As String
		If kind = ChallanOf.Issue Then
			qry = "select max(challan+0) from " & GetFinishingTableName(lbFinishingProcess.Text)
		Else
			qry = "select max(slipno+0) from " & GetFinishingRecieveTableName(lbRFinishingProcess.Text)
		End If
		Dim cmd As New MySqlCommand(qry, TORVAVIK.components.con)
		Dim n As Object = cmd.ExecuteScalar()
		If IsDBNull(n) Then n = 0
		If kind = ChallanOf.Issue Then
			txtChallanNo.Text = n + 1
		Else
			txtSlipNo.Text = n + 1
		End If
	End Sub

	Private Sub lbFinishingProcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbFinishingProcess.SelectedIndexChanged
		' Choosing an issue process proposes its next challan number and reloads the order-sheet
		' detail if an order sheet is already entered.
		max_chno(ChallanOf.Issue)
		If cmbOrderSheet.Text <> "" Then LoadOrderSheetDetail()
	End Sub

	''' <summary>
	''' Shows the lines of the issue challan in txtChallanNo, or of the receive slip in txtSlipNo,
	''' as repOutwardChallan rows in the report viewer. Ordered quantity is the order line's;
	''' the balance is what is still to issue (or to receive) on it in this process.
	''' </summary>
	Public Sub print_challan(ByVal kind As ChallanOf)
		Dim process, tbl, qtycol, unit As String
		' Positions in the table row of: number, date, osno, tno, id, size, quantity, remarks,
		' party challan (Finishi: challan ... payment term; fRecieve: slipno ... challanno).
		Dim c() As Integer
		If kind = ChallanOf.Issue Then
			process = lbFinishingProcess.Text
			tbl = GetFinishingTableName(process)
			qtycol = "isuqnty"
			c = New Integer() {0, 5, 1, 2, 3, 7, 8, 10, 12}
		Else
			process = lbRFinishingProcess.Text
			tbl = GetFinishingRecieveTableName(process)
			qtycol = "qunatity"
			c = New Integer() {0, 2, 3, 4, 8, 6, 5, 7, 1}
		End If
		Try
			Dim t As New DataTable
			' The row is found by challan number on the issue side and by slip number on the
			' receive side.
			Dim cmd As New MySqlCommand("select * from " & tbl & " where " & If(kind = ChallanOf.Issue, "challan", "slipno") & "=@no", TORVAVIK.components.con)
			cmd.Parameters.AddWithValue("@no", If(kind = ChallanOf.Issue, txtChallanNo.Text, txtSlipNo.Text))
			t.Load(cmd.ExecuteReader)
			If t.Rows.Count = 0 Then
				MsgBox("Challan not found!")
				Exit Sub
			End If
			Dim rows As New List(Of repOutwardChallan)
			For Each r As DataRow In t.Rows
				Dim rep As New repOutwardChallan
				rep.CompanyName = CompanyNam
				rep.Address = CompanyAddress1
				rep.OutwardChallanNo = r(c(0))
				rep.ChallanDate = r(c(1))
				rep.OutwardDate = r(c(1))
				rep.IpoJobOrderNo = r(c(2))
				rep.TNO = r(c(3))
				rep.Size = r(c(5))
				rep.DispatchQty = r(c(6))
				rep.Remarks = r(c(7))
				rep.PartyChallanNo = r(c(8))
				rep.Process = process
				cmd = New MySqlCommand("select nam from finisher where fid=@fid", TORVAVIK.components.con)
				cmd.Parameters.AddWithValue("@fid", r(c(4)))
				' DispatchTo is the finisher id followed by the finisher's name from the finisher
				' table.
				rep.DispatchTo = r(c(4)) & " " & cmd.ExecuteScalar()
				Dim d As New DataTable
				' The subquery sums the quantity column over all rows of this process's table for
				' the same osno and tno, across every challan or slip. Example: order 100 with 60
				' issued in total gives a balance of 40.
				cmd = New MySqlCommand("select quality,design,color,quantity,(select sum(" & qtycol & ") from " & tbl & " where osno=@osno and tno=@tno) from sheetdetails where osno=@osno and tno=@tno", TORVAVIK.components.con)
				cmd.Parameters.AddWithValue("@osno", r(c(2)))
				cmd.Parameters.AddWithValue("@tno", r(c(3)))
				d.Load(cmd.ExecuteReader)
				' Without a sheetdetails row, item, colour, ordered quantity and balance keep
				' their defaults.
				If d.Rows.Count > 0 Then
					rep.ItemNo = d.Rows(0)(0) & " " & d.Rows(0)(1)
					rep.Color = d.Rows(0)(2)
					rep.OrderQty = d.Rows(0)(3)
					rep.BalanceQty = d.Rows(0)(3) - d.Rows(0)(4)
				End If
				' The issue row keeps its unit; a receive slip takes the unit shown on screen.
				unit = If(kind = ChallanOf.Issue, r(4), cmbratein.Text)
				rep.Len = unit
				' Area is filled only when calculateArea returns True; cAREA is then multiplied by
				' the dispatched quantity.
				If calculateArea(rep.Size, unit) Then rep.Area = cAREA * rep.DispatchQty
				rows.Add(rep)
			Next
			' rows always has at least one entry here, because an empty result has already
			' returned.
			Dim f As New Form With {.Text = "Challan " & rows(0).OutwardChallanNo, .Size = New Size(1000, 500)}
			Dim rv As New Microsoft.Reporting.WinForms.ReportViewer With {.Dock = DockStyle.Fill}
			f.Controls.Add(rv)
			' The data source name must match the dataset name the report expects, or the report
			' shows no rows.
			rv.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource With {.Name = "repOutwardChallan", .Value = rows})
			rv.RefreshReport()
			f.ShowDialog()
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		print_challan(ChallanOf.Issue)
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		print_challan(ChallanOf.Recieve)
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		' Opens the process editor on finishingtype2 as a modal dialog.
		Dim f As New Finishingtype0
		f.TypeTable = "finishingtype2"
		f.ShowDialog()
	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		Dim f As New Finisher
		f.ShowDialog()
	End Sub

	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
		Dim f As New Finishing_Rate
		f.ShowDialog()
	End Sub

	''' <summary>
	''' Reloads the processes, order sheets and finishers (after Create Process / Create Id) and
	''' empties both lists.
	''' </summary>
	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
		ClearListView()
		ClearTextFields()
		' Calls the Load handler directly with no sender or arguments to repopulate the lists.
		frmFinishingOrder_Load(Nothing, Nothing)
	End Sub

	Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
		lod_data()
	End Sub

	''' <summary>
	''' A picked job order (issue challan) is loaded as Search does.
	''' </summary>
	Private Sub cmbJobOrderNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJobOrderNo.SelectedIndexChanged
		' The picked job order number becomes the challan number, which lod_data then reads.
		txtChallanNo.Text = cmbJobOrderNo.Text
		lod_data()
	End Sub

	''' <summary>
	''' Receive side: the job (challan) numbers of the chosen IPO in the receive process.
	''' </summary>
	Private Sub cmbIPONo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIPONo.SelectedIndexChanged
		' Without a receive process there is no table name to query, so the handler stops here.
		If lbRFinishingProcess.SelectedIndex <= -1 Then
			MsgBox("Please select a finishing process!")
			Exit Sub
		End If
		' Lists each challan once that the chosen IPO has in the receive-side process's issue
		' table.
		Dim cmd As New MySqlCommand("select distinct(challan) from " & GetFinishingTableName(lbRFinishingProcess.Text) & " where osno=@osno", TORVAVIK.components.con)
		cmd.Parameters.AddWithValue("@osno", cmbIPONo.Text)
		Dim rdr As MySqlDataReader = cmd.ExecuteReader
		cmbChallan.Items.Clear()
		While rdr.Read
			cmbChallan.Items.Add(rdr.GetValue(0))
		End While
		rdr.Close()
	End Sub

End Class
