''' <summary>
''' A plain record of one line: company number, name, address and a date string, with quality,
''' design, two sizes, area, rate and money figures. Every property only reads and writes its own
''' field, with no checks or calculation, so GrossAmount, NetAmount and Profit hold whatever the
''' caller assigns rather than being worked out from Area and rate. Size is stored in _Psize and
''' SSize in _Ssize.
''' </summary>
Public Class Class1
	Private _Cno, _Companynm, _CompanyAd, _dat As String
	Private _Quality, _design, _Psize, _Ssize As String
	Private _Area, _Rate, _GrossAmount, _SArea As Decimal
	Private _SRate As String
	Private _NetAmount, _profit As Decimal

	Public Property Profit() As Decimal
		Get
			Return _profit
		End Get

		Set(ByVal value As Decimal)
			_profit = value
		End Set
	End Property

	Public Property NetAmount() As Decimal
		Get
			Return _NetAmount
		End Get
		Set(ByVal value As Decimal)
			_NetAmount = value
		End Set
	End Property

	Property Cno() As String
		Get
			Return _Cno
		End Get
		Set(ByVal value As String)
			_Cno = value

		End Set
	End Property
	Property Companynm() As String
		Get
			Return _Companynm
		End Get
		Set(ByVal value As String)
			_Companynm = value
		End Set
	End Property
	Property Companyad() As String
		Get
			Return _CompanyAd
		End Get
		Set(ByVal value As String)
			_CompanyAd = value
		End Set
	End Property
	Property dt() As String
		Get
			Return _dat
		End Get
		Set(ByVal value As String)
			_dat = value
		End Set
	End Property
	Public Property GrossAmount() As Decimal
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
			_Area = value
		End Set
	End Property
	Property SArea() As Decimal
		Get
			Return _SArea
		End Get
		Set(ByVal value As Decimal)
			_SArea = value
		End Set
	End Property
	''' <summary>
	''' _Rate is a Decimal, but this property is an Integer. A value set through rate is therefore
	''' already whole, and reading it converts back to Integer; Srate keeps a separate string form
	''' of the rate.
	''' </summary>
	Property rate() As Integer
		Get

			Return _Rate
		End Get
		Set(ByVal value As Integer)
			_Rate = value
		End Set
	End Property
	Property Srate() As String
		Get
			Return _SRate
		End Get
		Set(ByVal value As String)
			_SRate = value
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
	Property design() As String
		Get
			Return _design
		End Get
		Set(ByVal value As String)
			_design = value
		End Set
	End Property
	Property Size() As String
		Get
			Return _Psize
		End Get
		Set(ByVal value As String)
			_Psize = value
		End Set
	End Property
	Property SSize() As String
		Get
			Return _Ssize
		End Get
		Set(ByVal value As String)
			_Ssize = value
		End Set
	End Property
End Class
