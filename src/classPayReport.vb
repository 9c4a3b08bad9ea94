''' <summary>
''' Holds one summary line of a pay report: quality, piece count, area, gross amount, penalty, net
''' amount and average rate, plus the date range and company name and address to print with it.
''' Values are only stored; nothing here derives NetAmount from GrossAmount and Penalty.
''' </summary>
Public Class classPayReport

	Private _Quality As String
	Private _Pcs As Integer
	Private _Area As Decimal
	Private _GrossAmount As Decimal
	Private _Penalty As Decimal
	Private _NetAmount As Decimal
	Private _AvgRate As Decimal
	Private _dtfrom As String
	Private _dtto As String
	Private _company As String
	Private _companyad As String

	Property AvgRate() As Decimal
		Get
			Return _AvgRate
		End Get
		Set(ByVal value As Decimal)
			_AvgRate = value
		End Set
	End Property


	Property NetAmount() As Decimal
		Get
			Return _NetAmount
		End Get
		Set(ByVal value As Decimal)
			' Format returns a string, which is converted back to Decimal, so the stored value is
			' rounded to two places; e.g. 12.3456 is kept as 12.35.
			_NetAmount = Format(value, "0.00")
		End Set
	End Property
	Property Penalty() As Decimal
		Get
			Return _Penalty
		End Get
		Set(ByVal value As Decimal)
			_Penalty = value
		End Set
	End Property
	Property GrossAmount() As Decimal
		Get
			Return _GrossAmount
		End Get
		Set(ByVal value As Decimal)
			_GrossAmount = value
		End Set
	End Property
	Property Area() As Decimal
		Get
			Return _Area
		End Get
		Set(ByVal value As Decimal)
			' Rounded to two places the same way as NetAmount; GrossAmount, Penalty and AvgRate
			' are stored exactly as given.
			_Area = Format(value, "0.00")
		End Set
	End Property
	Property Pcs() As Integer
		Get
			Return _Pcs
		End Get
		Set(ByVal value As Integer)
			_Pcs = value
		End Set
	End Property

	Property Quality() As String
		Get
			Return _Quality
		End Get
		Set(ByVal value As String)
			_Quality = value
		End Set
	End Property

	Property dtfrom() As String
		Get
			Return _dtfrom
		End Get
		Set(ByVal value As String)
			_dtfrom = value
		End Set
	End Property

	Property dtto() As String
		Get
			Return _dtto
		End Get
		Set(ByVal value As String)
			_dtto = value
		End Set
	End Property

	Property company() As String
		Get
			Return _company
		End Get
		Set(ByVal value As String)
			_company = value
		End Set
	End Property

	Property companyad() As String
		Get
			Return _companyad
		End Get
		Set(ByVal value As String)
			_companyad = value
		End Set
	End Property


End Class
