''' <summary>
''' Carries one order-sheet record for a person: company header and report type, the person's
''' details, and slip, order-sheet, PO and bale numbers with order and return dates. For the item it
''' holds quality, design, color, shape, size and area both as issued and as ordered, plus unit,
''' rate, quantities, commission, weights and construction details. Each property stores and returns
''' its own field with no checks or calculation, so issue and non-issue pairs such as IssueSize and
''' Size are never synchronized. PersonAddress is backed by an untyped Object field, and
''' ExtraQuantity is a Decimal property backed by an Integer field, so both pass through implicit
''' conversion.
''' </summary>
Public Class repVendorOrderSheet

    Private _CompanyName As String
    Private _CompanyAddress As String
    Private _ReportType As String
    Private _PersonID As Integer
    Private _PersonName As String
    ''' <summary>
    ''' Declared without As, this field is Object. The PersonAddress setter only ever puts a String
    ''' into it, and an unset field reads back as Nothing.
    ''' </summary>
    Private _PersonAddress
    Private _SlipNo As String
    Private _OrderDate As String
    Private _ReturnDate As String
    Private _OrderSheetNo As String
    Private _Quality As String
    Private _Design As String
    Private _Color As String
    Private _Shape As String
    Private _IssueSize As String
    Private _Size As String
    ''' <summary>
    ''' IssueArea and Area are separate values, and neither is worked out from IssueSize or Size, so
    ''' changing a size leaves its area as it was.
    ''' </summary>
    Private _IssueArea As Decimal
    Private _Area As Decimal
    Private _Unit As String
    Private _SizeUnit As String
    ''' <summary>
    ''' Rate is not multiplied by any area or quantity here; RateBy and Unit are only text kept
    ''' beside it.
    ''' </summary>
    Private _Rate As Decimal
    Private _IssueQuantity As Integer
    ''' <summary>
    ''' ExtraQuantity is Decimal to callers but kept as Integer here, so any fraction is lost when
    ''' it is set.
    ''' </summary>
    Private _ExtraQuantity As Integer
    Private _Remarks As String
    Private _RateBy As String
    Private _IssueQuality As String
    Private _IssueDesign As String
    Private _Comission As Decimal
    Private _CarpetNo As String
    ''' <summary>
    ''' CurrentDate holds DateTime.MinValue until a caller sets it, since nothing in this class
    ''' assigns it.
    ''' </summary>
    Private _CurrentDate As DateTime
    Private _BaleNo As String
    Private _PoNo As String
    Private _FinishedUnFinished As String
    Private _Process As String
    ''' <summary>
    ''' Weights, wastage and construction values are text, so they are kept exactly as the caller
    ''' writes them and no arithmetic is done on them.
    ''' </summary>
    Private _GrossWeight As String
    Private _NetWeight As String
    Private _Wastage As String
    Private _Warp As String
    Private _Weft As String
    Private _PileHeight As String
    ''' <summary>
    ''' SerialNo starts at 0 and is never incremented here; numbering rows falls to the caller.
    ''' </summary>
    Private _SerialNo As Integer

    ''' <summary>
    ''' Declared without an access modifier, like most properties in this class, SerialNo is still
    ''' Public.
    ''' </summary>
    Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            _SerialNo = value
        End Set
    End Property

    Property PONO() As String
        Get
            Return _PoNo
        End Get
        Set(ByVal value As String)
            _PoNo = value
        End Set
    End Property
    Property FinishedUnFinished() As String
        Get
            Return _FinishedUnFinished
        End Get
        Set(ByVal value As String)
            _FinishedUnFinished = value
        End Set
    End Property
    Property Process() As String
        Get
            Return _Process
        End Get
        Set(ByVal value As String)
            _Process = value
        End Set
    End Property
    Property GrossWeight() As String
        Get
            Return _GrossWeight
        End Get
        Set(ByVal value As String)
            _GrossWeight = value
        End Set
    End Property
    Property NetWeight() As String
        Get
            Return _NetWeight
        End Get
        Set(ByVal value As String)
            _NetWeight = value
        End Set
    End Property
    Property Wastage() As String
        Get
            Return _Wastage
        End Get
        Set(ByVal value As String)
            _Wastage = value
        End Set
    End Property
    Property Warp() As String
        Get
            Return _Warp
        End Get
        Set(ByVal value As String)
            _Warp = value
        End Set
    End Property
    Property Weft() As String
        Get
            Return _Weft
        End Get
        Set(ByVal value As String)
            _Weft = value
        End Set
    End Property
    Property PileHeight() As String
        Get
            Return _PileHeight
        End Get
        Set(ByVal value As String)
            _PileHeight = value
        End Set
    End Property
    Property CompanyName() As String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As String)
            _CompanyName = value
        End Set
    End Property
    Property CompanyAddress() As String
        Get
            Return _CompanyAddress
        End Get
        Set(ByVal value As String)
            _CompanyAddress = value
        End Set
    End Property
    Property CurrentDate() As DateTime
        Get
            Return _CurrentDate
        End Get
        Set(ByVal value As DateTime)
            _CurrentDate = value
        End Set
    End Property
    Property BaleNo() As String
        Get
            Return _BaleNo
        End Get
        Set(ByVal value As String)
            _BaleNo = value
        End Set
    End Property
    Property PersonAddress() As String
        Get
            ' Converts the Object field to String on read. Because the setter stores only strings,
            ' the result is the same text that was set.
            Return _PersonAddress
        End Get
        Set(ByVal value As String)
            _PersonAddress = value
        End Set
    End Property

    ''' <summary>
    ''' PersonID is 0 until set, so a stored 0 cannot be told apart from an unassigned person.
    ''' </summary>
    Property PersonID() As Integer
        Get
            Return _PersonID
        End Get
        Set(ByVal value As Integer)
            _PersonID = value
        End Set
    End Property
    Property PersonName() As String
        Get
            Return _PersonName
        End Get
        Set(ByVal value As String)
            _PersonName = value
        End Set
    End Property
    Property SlipNo() As String
        Get
            Return _SlipNo
        End Get
        Set(ByVal value As String)
            _SlipNo = value
        End Set
    End Property
    Property OrderDate() As String
        Get
            Return _OrderDate
        End Get
        Set(ByVal value As String)
            _OrderDate = value
        End Set
    End Property
    Property ReturnDate() As String
        Get
            Return _ReturnDate
        End Get
        Set(ByVal value As String)
            _ReturnDate = value
        End Set
    End Property
    Property OrderSheetNo() As String
        Get
            Return _OrderSheetNo
        End Get
        Set(ByVal value As String)
            _OrderSheetNo = value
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
    Property Design() As String
        Get
            Return _Design
        End Get
        Set(ByVal value As String)
            _Design = value
        End Set
    End Property
    Property Color() As String
        Get
            Return _Color
        End Get
        Set(ByVal value As String)
            _Color = value
        End Set
    End Property
    Property Shape() As String
        Get
            Return _Shape
        End Get
        Set(ByVal value As String)
            _Shape = value
        End Set
    End Property

    Property Size() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value
        End Set
    End Property
    Property IssueSize() As String
        Get
            Return _IssueSize
        End Get
        Set(ByVal value As String)
            _IssueSize = value
        End Set
    End Property
    Property IssueArea() As Decimal
        Get
            Return _IssueArea
        End Get
        Set(ByVal value As Decimal)
            _IssueArea = value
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
    Property Unit() As String
        Get
            Return _Unit
        End Get
        Set(ByVal value As String)
            _Unit = value
        End Set
    End Property
    ''' <summary>
    ''' SizeUnit and Unit are separate texts; this class converts no size or area between units.
    ''' </summary>
    Property SizeUnit() As String
        Get
            Return _SizeUnit
        End Get
        Set(ByVal value As String)
            _SizeUnit = value
        End Set
    End Property
    Property Rate() As Decimal
        Get
            Return _Rate
        End Get
        Set(ByVal value As Decimal)
            _Rate = value
        End Set
    End Property
    ''' <summary>
    ''' IssueQuantity and ExtraQuantity are never added here. With IssueQuantity 10 and
    ''' ExtraQuantity 2, any total of 12 must be computed by the caller.
    ''' </summary>
    Property IssueQuantity() As Integer
        Get
            Return _IssueQuantity
        End Get
        Set(ByVal value As Integer)
            _IssueQuantity = value
        End Set
    End Property
    Property ExtraQuantity() As Decimal
        Get
            Return _ExtraQuantity
        End Get
        Set(ByVal value As Decimal)
            ' Narrows the Decimal to Integer with round-half-to-even: 2.4 stores 2, 2.5 stores 2
            ' and 3.5 stores 4, and the getter then returns 4. A value beyond the Integer range
            ' throws an OverflowException here.
            _ExtraQuantity = value
        End Set
    End Property
    Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    Property RateBy() As String
        Get
            Return _RateBy
        End Get
        Set(ByVal value As String)
            _RateBy = value
        End Set
    End Property
    Property IssueQuality() As String
        Get
            Return _IssueQuality
        End Get
        Set(ByVal value As String)
            _IssueQuality = value
        End Set
    End Property
    Property IssueDesign() As String
        Get
            Return _IssueDesign
        End Get
        Set(ByVal value As String)
            _IssueDesign = value
        End Set
    End Property
    ''' <summary>
    ''' Comission has no link to Rate: setting Rate to 50 leaves Comission at 0 unless it is set as
    ''' well.
    ''' </summary>
    Property Comission() As Decimal
        Get
            Return _Comission
        End Get
        Set(ByVal value As Decimal)
            _Comission = value
        End Set
    End Property
    Property CarpetNo() As String
        Get
            Return _CarpetNo
        End Get
        Set(ByVal value As String)
            _CarpetNo = value
        End Set
    End Property
    ''' <summary>
    ''' ReportType is the only property in this class written with the Public keyword and a
    ''' bracketed name. The brackets change nothing about how callers use it.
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
