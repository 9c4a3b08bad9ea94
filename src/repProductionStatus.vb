''' <summary>
''' Carries one row of production-status values: company header and report type, order identifiers
''' and dates, buyer, merchant and vendor details, item attributes, and quantity, area, yarn and
''' wastage figures for unfinished and finished stages. Each property stores and returns its own
''' backing field without checks or calculation. As a result, nothing here keeps the manufactured
''' and balance figures consistent with OrderQty, and the caller supplies every value. Fields never
''' set keep their type's default: Nothing for text, 0 for numbers and DateTime.MinValue for
''' CurrentDate.
''' </summary>
Public Class repProductionStatus
    Private _SerialNo As Integer
    Private _Department As String
    Private _Merchant As String
    Private _VendorName As String
    Private _IPONo As String
    Private _JobOrderNo As String
    Private _OrderDate As String
    Private _DeliveryDate As String
    Private _SkuDescription As String
    Private _GrossQuality As String
    Private _color As String
    Private _Size As String
    Private _OrderQty As Integer
    Private _Area As Decimal
    ''' <summary>
    ''' TotalYarn is a whole number. Under implicit conversion, a fractional value assigned to it
    ''' rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4, and a value outside the Integer
    ''' range raises an OverflowException.
    ''' </summary>
    Private _TotalYarn As Integer
    Private _QtyMfdUnFinish As Decimal
    Private _QtyBalUnFinish As Decimal
    Private _QtyMfdFinish As Decimal
    Private _QtyBalFinish As Decimal
    Private _CName As String
    Private _CAddress As String
    Private _ReportType As String
    Private _CurrentDate As DateTime
    Private _BuyerCode As String
    Private _Style As String
    ''' <summary>
    ''' NetQuality is numeric while GrossQuality is text, so a caller must convert GrossQuality
    ''' before comparing or subtracting the two.
    ''' </summary>
    Private _NetQuality As Decimal
    Private _Wastage As Decimal

    ''' <summary>
    ''' Wastage stands on its own; no percentage or difference is computed from it and NetQuality.
    ''' </summary>
    Public Property [Wastage]() As Decimal
        Get
            Return _Wastage
        End Get
        Set(ByVal value As Decimal)
            _Wastage = value
        End Set
    End Property
    Public Property [NetQuality]() As Decimal
        Get
            Return _NetQuality
        End Get
        Set(ByVal value As Decimal)
            ' Value and value name the same parameter, because Visual Basic identifiers are not
            ' case-sensitive.
            _NetQuality = Value
        End Set
    End Property
    Public Property [Style]() As String
        Get
            Return _Style
        End Get
        Set(ByVal value As String)
            _Style = Value
        End Set
    End Property
    Public Property [BuyerCode]() As String
        Get
            Return _BuyerCode
        End Get
        Set(ByVal value As String)
            _BuyerCode = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without an access modifier, CurrentDate and SerialNo are still Public, since class
    ''' properties default to Public in Visual Basic.
    ''' </summary>
    Property CurrentDate() As DateTime
        Get
            Return _CurrentDate
        End Get
        Set(ByVal value As DateTime)
            _CurrentDate = value
        End Set
    End Property
    Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            _SerialNo = value
        End Set
    End Property
    Public Property [Department]() As String
        Get
            Return _Department
        End Get
        Set(ByVal value As String)
            _Department = value
        End Set
    End Property
    Public Property [Merchant]() As String
        Get
            Return _Merchant
        End Get
        Set(ByVal value As String)
            _Merchant = value
        End Set
    End Property
    Public Property [VendorName]() As String
        Get
            Return _VendorName
        End Get
        Set(ByVal value As String)
            _VendorName = value
        End Set
    End Property
    Public Property [IPONo]() As String
        Get
            Return _IPONo
        End Get
        Set(ByVal value As String)
            _IPONo = value
        End Set
    End Property
    Public Property [JobOrderNo]() As String
        Get
            Return _JobOrderNo
        End Get
        Set(ByVal value As String)
            _JobOrderNo = value
        End Set
    End Property
    Public Property [OrderDate]() As String
        Get
            Return _OrderDate
        End Get
        Set(ByVal value As String)
            _OrderDate = value
        End Set
    End Property
    Public Property [DeliveryDate]() As String
        Get
            Return _DeliveryDate
        End Get
        Set(ByVal value As String)
            _DeliveryDate = value
        End Set
    End Property
    ''' <summary>
    ''' Sku reads and writes _SkuDescription, so a search for the property name will not find its
    ''' field.
    ''' </summary>
    Public Property [Sku]() As String
        Get
            Return _SkuDescription
        End Get
        Set(ByVal value As String)
            _SkuDescription = value
        End Set
    End Property
    Public Property [GrossQuality]() As String
        Get
            Return _GrossQuality
        End Get
        Set(ByVal value As String)
            _GrossQuality = value
        End Set
    End Property
    Public Property [Color]() As String
        Get
            Return _color
        End Get
        Set(ByVal value As String)
            _color = value
        End Set
    End Property
    Public Property [Size]() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value
        End Set
    End Property
    ''' <summary>
    ''' OrderQty is a whole number while the manufactured and balance quantities are Decimal, so
    ''' OrderQty minus QtyMfdFinish yields a Decimal.
    ''' </summary>
    Public Property [OrderQty]() As Integer
        Get
            Return _OrderQty
        End Get
        Set(ByVal value As Integer)
            _OrderQty = value
        End Set
    End Property
    Public Property [Area]() As Decimal
        Get
            Return _Area
        End Get
        Set(ByVal value As Decimal)
            _Area = value
        End Set
    End Property
    Public Property [TotalYarn]() As Integer
        Get
            Return _TotalYarn
        End Get
        Set(ByVal value As Integer)
            _TotalYarn = value
        End Set
    End Property
    Public Property [QtyMfdUnFinish]() As Decimal
        Get
            Return _QtyMfdUnFinish
        End Get
        Set(ByVal value As Decimal)
            _QtyMfdUnFinish = value
        End Set
    End Property
    ''' <summary>
    ''' The unfinished balance is stored as given, not derived. With OrderQty 100 and QtyMfdUnFinish
    ''' 60, it stays 0 until a caller sets 40.
    ''' </summary>
    Public Property [QtyBalUnFinish]() As Decimal
        Get
            Return _QtyBalUnFinish
        End Get
        Set(ByVal value As Decimal)
            _QtyBalUnFinish = value
        End Set
    End Property
    Public Property [QtyMfdFinish]() As Decimal
        Get
            Return _QtyMfdFinish
        End Get
        Set(ByVal value As Decimal)
            _QtyMfdFinish = value
        End Set
    End Property
    ''' <summary>
    ''' The finished balance likewise is not recomputed when QtyMfdFinish changes.
    ''' </summary>
    Public Property [QtyBalFinish]() As Decimal
        Get
            Return _QtyBalFinish
        End Get
        Set(ByVal value As Decimal)
            _QtyBalFinish = value
        End Set
    End Property
    ''' <summary>
    ''' CompanyName and CompanyAddress are backed by _CName and _CAddress, not by fields of the same
    ''' name.
    ''' </summary>
    Public Property [CompanyName]() As String
        Get
            Return _CName
        End Get
        Set(ByVal value As String)
            _CName = value
        End Set
    End Property
    Public Property [CompanyAddress]() As String
        Get
            Return _CAddress
        End Get
        Set(ByVal value As String)
            _CAddress = value
        End Set
    End Property
    ''' <summary>
    ''' ReportType is free text; setting it changes how no other property behaves.
    ''' </summary>
    Public Property [ReportType]() As String
        Get
            Return _ReportType
        End Get
        Set(ByVal value As String)
            _ReportType = value
        End Set
    End Property
End Class
