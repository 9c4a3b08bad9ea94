Imports MySql.Data.MySqlClient

''' <summary>
''' Report data is kept as parallel lists, so index n in every list of one group describes the same
''' row. Order rows are filled by SelectIssueOrderDetails and counted by Count. Material rows are
''' filled by SelectMaterialRequirement and counted by CountMaterial. No list is ever cleared, so
''' calling a Select method twice on one instance appends to what is already there.
''' </summary>
Public Class CISProductionStatusReport
	''' <summary>
	''' Distinct non-null values of one column, appended by SelectField.
	''' </summary>
	Private _FieldValueList As New List(Of String)

	''' <summary>
	''' Order-row lists, each given one entry per joined row in SelectIssueOrderDetails. The
	''' exceptions are _SerialNo and _IssueQuantity, which no method here fills, so their properties
	''' throw ArgumentOutOfRangeException for any index.
	''' </summary>
	Private _SerialNo As New List(Of Integer)
	Private _Department As New List(Of String)
	Private _Merchant As New List(Of String)
	Private _VendorName As New List(Of String)
	Private _Ipo As New List(Of String)
	Private _JobOrderNo As New List(Of String)
	Private _OrderDate As New List(Of String)
	Private _DeliveryDate As New List(Of String)
	Private _SkuDescription As New List(Of String)
	Private _GrossQuality As New List(Of String)
	Private _Color As New List(Of String)
	Private _Size As New List(Of String)
	Private _OrderQuantity As New List(Of Integer)
	Private _IssueQuantity As New List(Of Integer)
	Private _ReceiveQuantity As New List(Of Decimal)
	Private _NetQuality As New List(Of String)
	''' <summary>
	''' Both SelectIssueOrderDetails and SelectMaterialRequirement add to this list, so its indices
	''' line up with only one row group when just one of those methods is called on an instance.
	''' </summary>
	Private _Wastage As New List(Of Decimal)
	Private _BuyerCode As New List(Of String)
	Private _len As New List(Of String)
	''' <summary>
	''' Bounds for the receive-date filter, read only when SelectIssueOrderDetails runs with isDate
	''' True, so they must be set before that call.
	''' </summary>
	Private _FromDate As String
	Private _ToDate As String

	''' <summary>
	''' Material-row lists filled by SelectMaterialRequirement. The issued and credited quantities
	''' get exactly one entry per material row.
	''' </summary>
	Private _Material As New List(Of String)
	Private _Submaterial As New List(Of String)
	Private _RequiredQuantity As New List(Of Decimal)
	Private _IssueMaterialQuantity As New List(Of Decimal)
	Private _CreditMaterialQuantity As New List(Of Decimal)
	Private _ColorNo As New List(Of String)

	''' <summary>
	''' Order-row lists that also serve as lookup keys in the last stage of SelectIssueOrderDetails.
	''' </summary>
	Private _Quality As New List(Of String)
	Private _Design As New List(Of String)
	Private _OrderSheetNo As New List(Of String)
	Private _TNo As New List(Of Integer)
	Private _FinishedUnFinished As New List(Of String)


	''' <summary>
	''' Default property, so report(i) returns this entry: contractor street, country and alias name
	''' joined with " GSTN - ".
	''' </summary>
	Default Public ReadOnly Property FinishedUnFinished(ByVal index As Integer) As String
		Get
			Return _FinishedUnFinished.Item(index)
		End Get
	End Property

	Public ReadOnly Property Quality(ByVal index As Integer) As String
		Get
			Return _Quality.Item(index)
		End Get
	End Property

	Public ReadOnly Property Design(ByVal index As Integer) As String
		Get
			Return _Design.Item(index)
		End Get
	End Property

	Public ReadOnly Property Material(ByVal index As Integer) As String
		Get
			Return _Material.Item(index)
		End Get
	End Property

	Public ReadOnly Property SubMaterial(ByVal index As Integer) As String
		Get
			Return _Submaterial.Item(index)
		End Get
	End Property

	Public ReadOnly Property RequiredQuantity(ByVal index As Integer) As Decimal
		Get
			Return _RequiredQuantity.Item(index)
		End Get
	End Property

	Public ReadOnly Property IssueMaterialQuantity(ByVal index As Integer) As Decimal
		Get
			Return _IssueMaterialQuantity.Item(index)
		End Get
	End Property

	Public ReadOnly Property CreditMaterialQuantity(ByVal index As Integer) As Decimal
		Get
			Return _CreditMaterialQuantity.Item(index)
		End Get
	End Property

	Public ReadOnly Property ColorNo(ByVal index As Integer) As String
		Get
			Return _ColorNo.Item(index)
		End Get
	End Property

	Public ReadOnly Property CountMaterial() As Integer
		Get
			Return _Material.Count
		End Get
	End Property

	Public ReadOnly Property NetQuality(ByVal index As Integer) As String
		Get
			Return _NetQuality.Item(index)
		End Get
	End Property

	Public ReadOnly Property Wastage(ByVal index As Integer) As Decimal
		Get
			Return _Wastage.Item(index)
		End Get
	End Property

	Public ReadOnly Property BuyerCode(ByVal Index As Integer) As String
		Get
			Return _BuyerCode.Item(Index)
		End Get
	End Property

	Public ReadOnly Property Len(ByVal index As Integer) As String
		Get
			Return _len.Item(index)
		End Get
	End Property

	Public ReadOnly Property ReceiveQuantity(ByVal index As Integer) As Decimal
		Get
			Return _ReceiveQuantity.Item(index)
		End Get
	End Property

	Public ReadOnly Property SerialNo(ByVal index As Integer) As Integer
		Get
			Return _SerialNo.Item(index)
		End Get
	End Property

	Public ReadOnly Property Department(ByVal index As Integer) As String
		Get
			Return _Department.Item(index)
		End Get
	End Property

	Public ReadOnly Property Merchant(ByVal index As Integer) As String
		Get
			Return _Merchant.Item(index)
		End Get
	End Property

	Public ReadOnly Property VendorName(ByVal index As Integer) As String
		Get
			Return _VendorName.Item(index)
		End Get
	End Property

	Public ReadOnly Property IPONo(ByVal index As Integer) As String
		Get
			Return _Ipo.Item(index)
		End Get
	End Property

	Public ReadOnly Property JobOrderNo(ByVal index As Integer) As String
		Get
			Return _JobOrderNo.Item(index)
		End Get
	End Property

	Public ReadOnly Property OrderDate(ByVal index As Integer) As String
		Get
			Return _OrderDate.Item(index)
		End Get
	End Property

	Public ReadOnly Property DeliveryDate(ByVal index As Integer) As String
		Get
			Return _DeliveryDate.Item(index)
		End Get
	End Property

	Public ReadOnly Property Sku(ByVal index As Integer) As String
		Get
			Return _SkuDescription.Item(index)
		End Get
	End Property

	Public ReadOnly Property GrossQuality(ByVal index As Integer) As String
		Get
			Return _GrossQuality.Item(index)
		End Get
	End Property

	Public ReadOnly Property Color(ByVal index As Integer) As String
		Get
			Return _Color.Item(index)
		End Get
	End Property

	Public ReadOnly Property Size(ByVal index As Integer) As String
		Get
			Return _Size.Item(index)
		End Get
	End Property

	Public ReadOnly Property OrderQuantity(ByVal index As Integer) As Integer
		Get
			Return _OrderQuantity.Item(index)
		End Get
	End Property

	Public ReadOnly Property IssueQuantity(ByVal index As Integer) As Integer
		Get
			Return _IssueQuantity.Item(index)
		End Get
	End Property

	Public Property FromDate() As String
		Get
			Return _FromDate
		End Get

		Set(ByVal value As String)
			_FromDate = value
		End Set

	End Property

	Public Property ToDate() As String
		Get
			Return _ToDate
		End Get

		Set(ByVal value As String)
			_ToDate = value
		End Set
	End Property


	Public ReadOnly Property FieldValueList() As List(Of String)
		Get
			Return _FieldValueList
		End Get
	End Property


	''' <summary>
	''' Counts order rows by _Merchant, which gets an entry for every joined row just as the other
	''' order lists do.
	''' </summary>
	Public ReadOnly Property Count() As Integer
		Get
			Return _Merchant.Count
		End Get
	End Property

	''' <summary>
	''' Runs in three stages: collect (osno, tno) pairs from receipts, fetch the joined issue rows
	''' for each pair, then look up wastage and receive totals per row. Exceptions are swallowed in
	''' every stage. The result is True only when the third stage completes, even if an earlier
	''' stage stopped part way. whereClause is placed after the fixed conditions, so it must begin
	''' with AND.
	''' </summary>
	Function SelectIssueOrderDetails(Optional ByVal whereClause As String = "", Optional ByVal isDate As Boolean = False) As Boolean

		Dim cmd As New MySqlCommand
		Dim dr As MySqlDataReader
		Dim sql As String
		Dim osno As New List(Of String)
		Dim mlen As New List(Of String)
		Dim mtno As New List(Of Integer)
		Dim n As Integer
		' One entry per order line (osno, tno): the join below already gives a row per receipt.
		Dim pairs As New List(Of String)

		'GET IPO & TNO 
		sql = "select distinct(tno),osno,recdate from recieved"
		Try
			cmd = New MySqlCommand(sql, con)
			dr = cmd.ExecuteReader()
			Do While dr.Read()
				' The key joins osno and tno with "|", e.g. "A1" and 3 give "A1|3". A pair is kept
				' from the first of its rows that passes the date test, so a later in-range row
				' still adds a pair whose earlier rows were out of range.
				If pairs.Contains(dr.GetValue(1) & "|" & dr.GetValue(0)) Then Continue Do
				If isDate = True Then
					' Both checks must be True: FromDate against the receive date, then the
					' receive date against ToDate.
					If CheckGreaterMonth(_FromDate, dr.GetValue(2)) = True And CheckGreaterMonth(dr.GetValue(2), _ToDate) = True Then
						osno.Add(dr.GetValue(1))
						mtno.Add(dr.GetValue(0))
						pairs.Add(dr.GetValue(1) & "|" & dr.GetValue(0))
					End If
				Else
					osno.Add(dr.GetValue(1))
					mtno.Add(dr.GetValue(0))
					pairs.Add(dr.GetValue(1) & "|" & dr.GetValue(0))
				End If
			Loop
		Catch ex As Exception

		Finally
			' If ExecuteReader threw, dr is Nothing, and the inner Try absorbs the resulting
			' exception.
			Try
				dr.Close()
			Catch ex As Exception
			End Try
		End Try

		Try
			For n = 0 To osno.Count - 1
				' Each list takes a fixed column position, so reordering this select list shifts
				' values. For example, _Merchant reads column 7 (rc.baleno), _Size reads column 19
				' (io.paymode), and _SkuDescription and _Design both read column 16 (sd.design).
				sql = "select rc.weight,os.len,cr.nam,os.osno,io.slipno,io.dat,rc.recdate,rc.baleno,rc.recdate,sd.color,io.mapsiz,io.quantity,0,io.len,sd.avgwt,os.buyercode,sd.design,io.osno,io.tno,io.paymode,cr.street,cr.country,cr.aliasname,sd.quality from IssueOrder as io left join sheetdetails as sd on io.osno=sd.osno and io.tno=sd.tno left join contractor as cr on io.id=cr.cid left join ordersheet as os on sd.osno=os.osno left join recieved as rc on sd.osno=rc.osno and sd.tno=rc.tno where os.osno=@osno and sd.tno=@tno and rc.slipno=io.slipno " & whereClause & ""

				cmd = New MySqlCommand(sql, con)
				cmd.Parameters.AddWithValue("@osno", osno(n))
				cmd.Parameters.AddWithValue("@tno", mtno(n))
				dr = cmd.ExecuteReader()
				Do While dr.Read()
					_Department.Add(dr.GetValue(10))
					_Merchant.Add(dr.GetValue(7))
					' Only the vendor name and column 12 are checked for NULL here.
					If IsDBNull(dr.GetValue(2)) Then
						_VendorName.Add("")
					Else
						_VendorName.Add(dr.GetValue(2))
					End If
					_Ipo.Add(dr.GetValue(3))
					_JobOrderNo.Add(dr.GetValue(4))
					_OrderDate.Add(dr.GetValue(5))
					_DeliveryDate.Add(dr.GetValue(6))
					_SkuDescription.Add(dr.GetValue(16))
					_GrossQuality.Add(dr.GetValue(0))
					_Color.Add(dr.GetValue(9))
					_Size.Add(dr.GetValue(19))
					_OrderQuantity.Add(dr.GetValue(11))

					' Column 12 is the literal 0, so every row starts with 0 and the last stage
					' replaces it with the receipt total.
					If IsDBNull(dr.GetValue(12)) Then
						_ReceiveQuantity.Add(0.0)
					Else
						_ReceiveQuantity.Add(dr.GetValue(12))
					End If

					_len.Add(dr.GetValue(13))

					_NetQuality.Add(dr.GetValue(14))

					_BuyerCode.Add(dr.GetValue(15))

					_Quality.Add(dr.GetValue(23))
					_Design.Add(dr.GetValue(16))
					_OrderSheetNo.Add(dr.GetValue(17))
					_TNo.Add(dr.GetValue(18))

					_FinishedUnFinished.Add(dr.GetValue(20) & " " & dr.GetValue(21) & " GSTN - " & dr.GetValue(22))
				Loop
				' Closed before the next ExecuteReader, because a MySqlConnection allows only one
				' open reader at a time.
				dr.Close()
			Next
		Catch ex As Exception

		Finally
			Try
				dr.Close()
			Catch ex As Exception

			End Try
		End Try

		Try

			' Walks order rows by the length of _Quality, relying on every order list having been
			' filled to the same length in stage two.
			For n = 0 To _Quality.Count - 1
				sql = "select wastage from materialsetting where Quality=@quality and Design=@design and Color=@color"

				cmd = New MySqlCommand(sql, con)
				cmd.Parameters.AddWithValue("@quality", _Quality(n))
				cmd.Parameters.AddWithValue("@design", _Design(n))
				cmd.Parameters.AddWithValue("@color", _Color(n))
				dr = cmd.ExecuteReader()

				If dr.HasRows() Then
					' One entry per report row, as Wastage(n) is read with the other lists: of several
					' material rows, the last one read is kept.
					_Wastage.Add(0)
					Do While dr.Read()
						If IsDBNull(dr.GetValue(0)) Then
							_Wastage(n) = 0
						Else
							_Wastage(n) = dr.GetValue(0)
						End If
					Loop
				Else
					' With no matching material setting, wastage is 0.
					_Wastage.Add(0)
				End If
				dr.Close()

				' Sums all receipts of this slip and order line, so every row of that slip gets
				' the same total: two receipts of 5 and 7 give 12 on both rows.
				sql = "select sum(Quantity) from recieved where slipno=@slipno and tno=@tno  and osno=@osno"

				cmd = New MySqlCommand(sql, con)
				cmd.Parameters.AddWithValue("@slipno", _JobOrderNo(n))
				cmd.Parameters.AddWithValue("@tno", _TNo(n))
				cmd.Parameters.AddWithValue("@osno", _OrderSheetNo(n))
				dr = cmd.ExecuteReader()

				' A SUM without GROUP BY always returns one row, and its value is NULL when
				' nothing matches, which is stored as 0.
				If dr.HasRows() Then
					Do While dr.Read()
						If IsDBNull(dr.GetValue(0)) Then
							_ReceiveQuantity(n) = 0
						Else
							_ReceiveQuantity(n) = dr.GetValue(0)
						End If
					Loop
				Else
					_ReceiveQuantity(n) = 0
				End If
				dr.Close()
			Next
			SelectIssueOrderDetails = True
		Catch ex As Exception

		Finally
			Try
				dr.Close()
			Catch ex As Exception

			End Try
		End Try


	End Function



	''' <summary>
	''' Fills _FieldValueList with the distinct values of a caller-supplied column expression over
	''' the issue joins plus orderoptions. Both field and whereClause become part of the SQL text.
	''' whereClause follows the last join with no space, so it must start with a space and WHERE.
	''' Returns True once every row has been read.
	''' </summary>
	Function SelectField(ByVal field As String, Optional ByVal whereClause As String = "") As Boolean
		Dim cmd As New MySqlCommand
		Dim dr As MySqlDataReader
		Dim sql As String

		sql = "select distinct(" & field & ") from IssueOrder as io left join sheetdetails as sd on io.osno=sd.osno and io.tno=sd.tno left join recieved as rc on sd.osno=rc.osno and sd.tno=rc.tno left join contractor as cr on io.id=cr.cid left join ordersheet as os on sd.osno=os.osno left join orderoptions as oo on sd.osno=oo.osno and sd.tno=oo.tno" & whereClause & ""

		Try
			cmd = New MySqlCommand(sql, con)
			dr = cmd.ExecuteReader()
			Do While dr.Read()
				If IsDBNull(dr.GetValue(0)) Then

				Else
					_FieldValueList.Add(dr.GetValue(0))
				End If
			Loop
			SelectField = True
		Catch ex As Exception

		Finally
			Try
				dr.Close()
			Catch ex As Exception

			End Try
		End Try
	End Function

	''' <summary>
	''' Reads material settings chosen by whereClause, then sums the issued and credited quantities
	''' of each material for jobOrderNo. whereClause follows "materialsetting " and can start
	''' directly with WHERE. It returns False if the first stage fails, and True only when the
	''' second stage completes.
	''' </summary>
	Function SelectMaterialRequirement(Optional ByVal whereClause As String = "", Optional ByVal jobOrderNo As String = "") As Boolean
		Dim cmd As New MySqlCommand
		Dim dr As MySqlDataReader
		Dim sql As String
		Dim n As Integer


		Try

			sql = "select material,submaterial,quantity,item_color,wastage from materialsetting " & whereClause & ""

			cmd = New MySqlCommand(sql, con)
			dr = cmd.ExecuteReader()

			Do While dr.Read()
				' Material and item_color are added without a NULL check, unlike quantity and
				' wastage.
				_Material.Add(dr.GetValue(0))
				_Submaterial.Add(dr.GetValue(1))
				If IsDBNull(dr.GetValue(2)) Then
					_RequiredQuantity.Add(0.0)
				Else
					_RequiredQuantity.Add(dr.GetValue(2))
				End If

				_ColorNo.Add(dr.GetValue(3))

				If IsDBNull(dr.GetValue(4)) Then
					_Wastage.Add(0.0)
				Else
					' Added to the same _Wastage list that SelectIssueOrderDetails fills.
					_Wastage.Add(dr.GetValue(4))
				End If

			Loop

			dr.Close()

		Catch ex As Exception
			' Return False still runs the Finally block below before leaving.
			Return False
		Finally
			' The reader may already be closed, or be Nothing if ExecuteReader failed, and either
			' case is absorbed here.
			Try
				dr.Close()
			Catch ex As Exception

			End Try
		End Try

		Try
			For n = 0 To _Material.Count - 1
				sql = "select sum(Quantity) from issuedmaterial where material=@material and submaterial=@submaterial and slipno=@slipno"

				cmd = New MySqlCommand(sql, con)
				cmd.Parameters.AddWithValue("@material", _Material(n))
				cmd.Parameters.AddWithValue("@submaterial", _Submaterial(n))
				' The same jobOrderNo matches slipno here and challan in the credit query below.
				cmd.Parameters.AddWithValue("@slipno", jobOrderNo)
				dr = cmd.ExecuteReader()
				' The SUM query always yields a single row, so each material row gets exactly one
				' issued entry: 0 when nothing was issued.
				Do While dr.Read()
					If IsDBNull(dr.GetValue(0)) Then
						_IssueMaterialQuantity.Add(0.0)
					Else
						_IssueMaterialQuantity.Add(dr.GetValue(0))
					End If
				Loop
				dr.Close()

				sql = "select sum(Quantity) from creditmaterial where material=@material and submaterial=@submaterial and challan=@challan"

				cmd = New MySqlCommand(sql, con)
				cmd.Parameters.AddWithValue("@material", _Material(n))
				cmd.Parameters.AddWithValue("@submaterial", _Submaterial(n))
				cmd.Parameters.AddWithValue("@challan", jobOrderNo)
				dr = cmd.ExecuteReader()
				' The same single-row rule keeps _CreditMaterialQuantity aligned with _Material.
				Do While dr.Read()
					If IsDBNull(dr.GetValue(0)) Then
						_CreditMaterialQuantity.Add(0.0)
					Else
						_CreditMaterialQuantity.Add(dr.GetValue(0))
					End If
				Loop
				dr.Close()
			Next
			SelectMaterialRequirement = True
		Catch ex As Exception

		Finally
			Try
				dr.Close()
			Catch ex As Exception

			End Try
		End Try

	End Function

End Class
