''' <summary>
''' Carries one outward-challan record: company and dispatch details, challan and job-order numbers
''' with their dates, item attributes, and weight and quantity figures. Each property stores and
''' returns its own backing field. There are no checks, no calculations and no links between
''' properties, so callers may fill an instance in any order. Area, TotalWt, OrderQty and BalanceQty
''' are numeric properties kept in String fields, and DispatchQty is an Integer property kept in a
''' Decimal field. Those five values therefore pass through implicit conversion each time they are
''' set and read.
''' </summary>
Public Class repOutwardChallan
    Private _companyName As String
    Private _Address As String
    Private _dispatchTo As String
    Private _partyChallanNo As String
    Private _outwardDate As String
    Private _remarks As String
    Private _outwardChallanNo As String
    Private _challanDate As String
    Private _ipoJobOrderNo As String
    Private _itemNo As String
    Private _process As String
    Private _size As String
    Private _color As String
    ''' <summary>
    ''' Area and TotalWt are Decimal to callers but stored here as text, so each value becomes a
    ''' string when set and is parsed back when read; a never-set field is Nothing and reads back as
    ''' 0.
    ''' </summary>
    Private _area As String
    Private _totalWt As String
    ''' <summary>
    ''' Receives the Integer set through DispatchQty. Only whole numbers arrive through that setter,
    ''' so reading back to Integer is exact: 40 is stored as 40D and returned as 40.
    ''' </summary>
    Private _dispatchQty As Decimal
    ''' <summary>
    ''' OrderQty and BalanceQty are Integer properties kept as text: setting 150 stores "150" and
    ''' reading parses it back to 150, while an unset field reads back as 0.
    ''' </summary>
    Private _orderQty As String
    Private _balQty As String

    Private _tno As String
    Public Property [TNO]() As String
        Get
            Return _tno
        End Get
        Set(ByVal value As String)
            _tno = value
        End Set
    End Property
    Private _len As String
    Public Property [Len]() As String
        Get
            Return _len
        End Get
        Set(ByVal value As String)
            _len = value
        End Set
    End Property

    ''' <summary>
    ''' Properties written without an access modifier, like this one, are Public in a Visual Basic
    ''' class, just like the bracketed Public ones above.
    ''' </summary>
    Property CompanyName() As String
        Get
            Return _companyName
        End Get
        Set(ByVal value As String)
            _companyName = value
        End Set
    End Property
    Property Address() As String
        Get
            Return _Address
        End Get
        Set(ByVal value As String)
            _Address = value
        End Set
    End Property
    Property DispatchTo() As String
        Get
            Return _dispatchTo
        End Get
        Set(ByVal value As String)
            _dispatchTo = value
        End Set
    End Property
    Property PartyChallanNo() As String
        Get
            Return _partyChallanNo
        End Get
        Set(ByVal value As String)
            _partyChallanNo = value
        End Set
    End Property
    Property OutwardDate() As String
        Get
            Return _outwardDate
        End Get
        Set(ByVal value As String)
            _outwardDate = value
        End Set
    End Property
    Property Remarks() As String
        Get
            Return _remarks
        End Get
        Set(ByVal value As String)
            _remarks = value
        End Set
    End Property
    Property OutwardChallanNo() As String
        Get
            Return _outwardChallanNo
        End Get
        Set(ByVal value As String)
            _outwardChallanNo = value
        End Set
    End Property
    ''' <summary>
    ''' ChallanDate is independent of OutwardDate, so setting one leaves the other unchanged.
    ''' </summary>
    Property ChallanDate() As String
        Get
            Return _challanDate
        End Get
        Set(ByVal value As String)
            _challanDate = value
        End Set
    End Property

    Property IpoJobOrderNo() As String
        Get
            Return _ipoJobOrderNo
        End Get
        Set(ByVal value As String)
            _ipoJobOrderNo = value
        End Set
    End Property
    Property ItemNo() As String
        Get
            Return _itemNo
        End Get
        Set(ByVal value As String)
            _itemNo = value
        End Set
    End Property
    Property Process() As String
        Get
            Return _process
        End Get
        Set(ByVal value As String)
            _process = value
        End Set
    End Property
    Property Size() As String
        Get
            Return _size
        End Get
        Set(ByVal value As String)
            _size = value
        End Set
    End Property
    Property Color() As String
        Get
            Return _color
        End Get
        Set(ByVal value As String)
            _color = value
        End Set
    End Property
    Property Area() As Decimal
        Get
            ' Parses the stored text back to Decimal. For example, 12.50 set in a culture that
            ' uses a period as the decimal separator is kept as "12.50" and returned as 12.50.
            Return _area
        End Get
        Set(ByVal value As Decimal)
            _area = value
        End Set
    End Property
    Property TotalWt() As Decimal
        Get
            Return _totalWt
        End Get
        Set(ByVal value As Decimal)
            _totalWt = value
        End Set
    End Property
    Property DispatchQty() As Integer
        Get
            Return _dispatchQty
        End Get
        Set(ByVal value As Integer)
            _dispatchQty = value
        End Set
    End Property
    Property OrderQty() As Integer
        Get
            Return _orderQty
        End Get
        Set(ByVal value As Integer)
            _orderQty = value
        End Set
    End Property
    Property BalanceQty() As Integer
        Get
            ' The balance is returned exactly as it was set; it is not worked out from OrderQty
            ' and DispatchQty, so changing either leaves it unchanged.
            Return _balQty
        End Get
        Set(ByVal value As Integer)
            _balQty = value
        End Set
    End Property

End Class
