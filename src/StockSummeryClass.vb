''' <summary>
''' Holds one row of a stock summary report as plain values: company name and address, quality,
''' design, opening, purchased, sold, closing and produced quantities, stock value, report type and
''' remark. Callers set properties and read them back, and the class has no logic of its own. Its
''' only behaviour beyond storage is that several Decimal properties convert their value to Integer
''' when set.
''' </summary>
Public Class StockSummeryClass
    Private _companyNm As String
    Private _CompanyAd As String
    Private _Qlty As String
    Private _Design As String
    Private _OpStock As Decimal
    Private _PurQnty As Integer
    Private _Saleqnty As Integer
    Private _CloseStock As Integer
    Private _StockValue As Integer
    Private _ProdQnty As String
    Private _ProdQntybt As Integer
    Private _reportType As String
    Private _Rmrk As String


    Public Property ReportType() As String
        Get
            Return _reportType
        End Get
        Set(ByVal value As String)
            _reportType = value
        End Set
    End Property
    ''' <summary>
    ''' ProdQnty is text and is not linked to the numeric ProdQntybt, so setting one leaves the
    ''' other unchanged.
    ''' </summary>
    Public Property ProdQnty() As String
        Get
            Return _ProdQnty
        End Get
        Set(ByVal value As String)
            _ProdQnty = value
        End Set
    End Property
    Public Property ProdQntybt() As Decimal
        Get
            Return _ProdQntybt
        End Get
        Set(ByVal value As Decimal)
            ' CInt rounds to the nearest whole number, with ties going to the even number, so 2.5
            ' stores 2 and 3.5 stores 4. A value outside the Integer range throws
            ' OverflowException.
            _ProdQntybt = CInt(value)
        End Set
    End Property
    Public Property Companynm() As String
        Get
            Return _companyNm
        End Get
        Set(ByVal value As String)
            _companyNm = value
        End Set
    End Property
    Public Property Companyad() As String
        Get
            Return _CompanyAd
        End Get
        Set(ByVal value As String)
            _CompanyAd = value
        End Set
    End Property
    Public Property Qlty() As String
        Get
            Return _Qlty
        End Get
        Set(ByVal value As String)
            _Qlty = value
        End Set
    End Property
    Public Property Design() As String
        Get
            Return _Design
        End Get
        Set(ByVal value As String)
            _Design = value
        End Set
    End Property
    Public Property Opstock() As Decimal
        Get
            ' Opening stock keeps its fraction: 12.75 reads back as 12.75, while the same value
            ' set on CloseStock reads back as 13.
            Return _OpStock
        End Get
        Set(ByVal value As Decimal)
            _OpStock = value
        End Set
    End Property
    Public Property Purqnty() As Decimal
        Get
            Return _PurQnty
        End Get
        Set(ByVal value As Decimal)
            ' The fraction is lost here by the same CInt rounding.
            _PurQnty = CInt(value)
        End Set
    End Property
    Public Property SaleQnty() As Decimal
        Get
            Return _Saleqnty
        End Get
        Set(ByVal value As Decimal)
            _Saleqnty = CInt(value)
        End Set
    End Property
    Public Property CloseStock() As Decimal
        Get
            Return _CloseStock
        End Get
        Set(ByVal value As Decimal)
            ' Closing stock is rounded the same way.
            _CloseStock = CInt(value)
        End Set
    End Property
    ''' <summary>
    ''' Stock value is Integer on both get and set, so a caller must round a fractional value before
    ''' assigning it.
    ''' </summary>
    Public Property StockVal() As Integer
        Get
            Return _StockValue
        End Get
        Set(ByVal value As Integer)
            _StockValue = value
        End Set
    End Property
    Public Property Remark() As String
        Get
            Return _Rmrk
        End Get
        Set(ByVal value As String)
            _Rmrk = value
        End Set
    End Property
End Class
