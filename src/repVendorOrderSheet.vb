''' <summary>
''' Holds a flat set of values, each kept in a private field and exposed through a read-write
''' property. The values cover company, person, order dates and numbers, quality, design, size,
''' area, rate, quantities, weights and construction details. Every getter returns its field as
''' stored, and every setter writes it without checks, except ExtraQuantity, which turns a Decimal
''' into its Integer field. No property reads another, so values can be set in any order. Strings
''' stay Nothing and numbers stay zero until they are assigned.
''' </summary>
Public Class repVendorOrderSheet
    Dim _CompanyName As String
    Dim _CompanyAddress As String
    Dim _ReportType As String
    Dim _PersonID As Integer
    Dim _PersonName As String
    ''' <summary>
    ''' This field has no As clause, so it is typed Object. The PersonAddress setter stores a String
    ''' in it, and the getter converts it back to String on return. While the field is unset, the
    ''' getter yields Nothing.
    ''' </summary>
    Dim _PersonAddress
    Dim _SlipNo As String
    Dim _OrderDate As String
    Dim _ReturnDate As String
    Dim _OrderSheetNo As String
    Dim _Quality As String
    Dim _Design As String
    Dim _Color As String
    Dim _Shape As String
    ''' <summary>
    ''' The issue values sit beside the plain ones. IssueSize and Size, and IssueArea and Area, are
    ''' separate fields, so setting one never changes its partner.
    ''' </summary>
    Dim _IssueSize As String
    Dim _Size As String
    Dim _IssueArea As Decimal
    Dim _Area As Decimal
    Dim _Unit As String
    Dim _SizeUnit As String
    Dim _Rate As Decimal
    Dim _IssueQuantity As Integer
    ''' <summary>
    ''' This field is stored as Integer even though the ExtraQuantity property is Decimal. The
    ''' setter decides how fractions are dropped.
    ''' </summary>
    Dim _ExtraQuantity As Integer
    Dim _Remarks As String
    Dim _RateBy As String
    Dim _IssueQuality As String
    Dim _IssueDesign As String
    Dim _Comission As Decimal
    Dim _CarpetNo As String
    ''' <summary>
    ''' Date and the DateTime used by CurrentDate are the same type, so nothing is converted. An
    ''' unset value is the minimum date, midnight of 1/1/0001.
    ''' </summary>
    Dim _CurrentDate As Date
    Dim _BaleNo As String
    Dim _PoNo As String
    Dim _FinishedUnFinished As String
    Dim _Process As String
    Dim _GrossWeight As Decimal
    Dim _NetWeight As Decimal
    Dim _Wastage As Decimal
    Dim _Warp As String
    Dim _Weft As String
    Dim _PileHeight As String
    Dim _SerialNo As Integer

    Public Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            _SerialNo = value
        End Set
    End Property

    Public Property PONO() As String
        Get
            Return _PoNo
        End Get
        Set(ByVal value As String)
            _PoNo = value
        End Set
    End Property

    Public Property FinishedUnFinished() As String
        Get
            Return _FinishedUnFinished
        End Get
        Set(ByVal value As String)
            _FinishedUnFinished = value
        End Set
    End Property
    Public Property Process() As String
        Get
            Return _Process
        End Get
        Set(ByVal value As String)
            _Process = value
        End Set
    End Property
    ''' <summary>
    ''' GrossWeight, NetWeight and Wastage are independent. Nothing here computes Wastage from the
    ''' two weights, so a caller that wants them to agree must set all three.
    ''' </summary>
    Public Property GrossWeight() As Decimal
        Get
            Return _GrossWeight
        End Get
        Set(ByVal value As Decimal)
            _GrossWeight = value
        End Set
    End Property
    Public Property NetWeight() As Decimal
        Get
            Return _NetWeight
        End Get
        Set(ByVal value As Decimal)
            _NetWeight = value
        End Set
    End Property
    Public Property Wastage() As Decimal
        Get
            Return _Wastage
        End Get
        Set(ByVal value As Decimal)
            _Wastage = value
        End Set
    End Property
    Public Property Warp() As String
        Get
            Return _Warp
        End Get
        Set(ByVal value As String)
            _Warp = value
        End Set
    End Property
    Public Property Weft() As String
        Get
            Return _Weft
        End Get
        Set(ByVal value As String)
            _Weft = value
        End Set
    End Property
    Public Property PileHeight() As String
        Get
            Return _PileHeight
        End Get
        Set(ByVal value As String)
            _PileHeight = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As String)
            _CompanyName = value
        End Set
    End Property
    Public Property CompanyAddress() As String
        Get
            Return _CompanyAddress
        End Get
        Set(ByVal value As String)
            _CompanyAddress = value
        End Set
    End Property
    Public Property CurrentDate() As DateTime
        Get
            Return _CurrentDate
        End Get
        Set(ByVal value As DateTime)
            _CurrentDate = value
        End Set
    End Property
    Public Property BaleNo() As String
        Get
            Return _BaleNo
        End Get
        Set(ByVal value As String)
            _BaleNo = value
        End Set
    End Property
   
    ''' <summary>
    ''' The property is declared As String although its backing field is Object. Whatever the setter
    ''' stored comes back through an implicit conversion to String.
    ''' </summary>
    Public Property PersonAddress() As String
        Get
            Return _PersonAddress
        End Get
        Set(ByVal value As String)
            _PersonAddress = value
        End Set
    End Property
    Public Property PersonID() As Integer
        Get
            Return _PersonID
        End Get
        Set(ByVal value As Integer)
            _PersonID = value
        End Set
    End Property
    Public Property PersonName() As String
        Get
            Return _PersonName
        End Get
        Set(ByVal value As String)
            _PersonName = value
        End Set
    End Property
    Public Property SlipNo() As String
        Get
            Return _SlipNo
        End Get
        Set(ByVal value As String)
            _SlipNo = value
        End Set
    End Property
    ''' <summary>
    ''' OrderDate and ReturnDate are kept as text, unlike CurrentDate. They are never parsed, so any
    ''' format the caller supplies is returned unchanged.
    ''' </summary>
    Public Property OrderDate() As String
        Get
            Return _OrderDate
        End Get
        Set(ByVal value As String)
            _OrderDate = value
        End Set
    End Property
    Public Property ReturnDate() As String
        Get
            Return _ReturnDate
        End Get
        Set(ByVal value As String)
            _ReturnDate = value
        End Set
    End Property
    Public Property OrderSheetNo() As String
        Get
            Return _OrderSheetNo
        End Get
        Set(ByVal value As String)
            _OrderSheetNo = value
        End Set
    End Property
    Public Property Quality() As String
        Get
            Return _Quality
        End Get
        Set(ByVal value As String)
            _Quality = value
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
    Public Property Color() As String
        Get
            Return _Color
        End Get
        Set(ByVal value As String)
            _Color = value
        End Set
    End Property
    Public Property Shape() As String
        Get
            Return _Shape
        End Get
        Set(ByVal value As String)
            _Shape = value
        End Set
    End Property
    Public Property Size() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value
        End Set
    End Property
    Public Property IssueSize() As String
        Get
            Return _IssueSize
        End Get
        Set(ByVal value As String)
            _IssueSize = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here derives the area from IssueSize or Size text. The value is whatever the caller
    ''' sets, and zero if it is never set.
    ''' </summary>
    Public Property IssueArea() As Decimal
        Get
            Return _IssueArea
        End Get
        Set(ByVal value As Decimal)
            _IssueArea = value
        End Set
    End Property
    Public Property Area() As Decimal
        Get
            Return _Area
        End Get
        Set(ByVal value As Decimal)
            _Area = value
        End Set
    End Property
    Public Property Unit() As String
        Get
            Return _Unit
        End Get
        Set(ByVal value As String)
            _Unit = value
        End Set
    End Property
    Public Property SizeUnit() As String
        Get
            Return _SizeUnit
        End Get
        Set(ByVal value As String)
            _SizeUnit = value
        End Set
    End Property
    ''' <summary>
    ''' Rate is stored as given. It is not multiplied by Area or any quantity in this class.
    ''' </summary>
    Public Property Rate() As Decimal
        Get
            Return _Rate
        End Get
        Set(ByVal value As Decimal)
            _Rate = value
        End Set
    End Property
    ''' <summary>
    ''' IssueQuantity is a true Integer property, so it takes whole numbers only. ExtraQuantity
    ''' accepts a Decimal and rounds it.
    ''' </summary>
    Public Property IssueQuantity() As Integer
        Get
            Return _IssueQuantity
        End Get
        Set(ByVal value As Integer)
            _IssueQuantity = value
        End Set
    End Property
    ''' <summary>
    ''' Callers may pass a Decimal, but only a whole number is kept. The getter widens the stored
    ''' Integer back to Decimal, so reading right after writing can differ from what was written.
    ''' </summary>
    Public Property ExtraQuantity() As Decimal
        Get
            Return _ExtraQuantity
        End Get
        Set(ByVal value As Decimal)
            ' Convert.ToInt32 rounds to the nearest integer and sends halves to the even
            ' neighbour. For example, 2.5 is stored as 2, 3.5 as 4, 2.6 as 3 and -1.5 as -2. A
            ' value outside the Int32 range throws OverflowException, and the previous quantity
            ' stays in place.
            _ExtraQuantity = Convert.ToInt32(value)
        End Set
    End Property
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    Public Property RateBy() As String
        Get
            Return _RateBy
        End Get
        Set(ByVal value As String)
            _RateBy = value
        End Set
    End Property
    ''' <summary>
    ''' IssueQuality and IssueDesign are kept apart from Quality and Design. Setting either pair
    ''' leaves the other untouched.
    ''' </summary>
    Public Property IssueQuality() As String
        Get
            Return _IssueQuality
        End Get
        Set(ByVal value As String)
            _IssueQuality = value
        End Set
    End Property
    Public Property IssueDesign() As String
        Get
            Return _IssueDesign
        End Get
        Set(ByVal value As String)
            _IssueDesign = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored with no range check, so zero or negative amounts pass through unchanged.
    ''' </summary>
    Public Property Comission() As Decimal
        Get
            Return _Comission
        End Get
        Set(ByVal value As Decimal)
            _Comission = value
        End Set
    End Property
    Public Property CarpetNo() As String
        Get
            Return _CarpetNo
        End Get
        Set(ByVal value As String)
            _CarpetNo = value
        End Set
    End Property
    ''' <summary>
    ''' ReportType is plain text. No member in this class branches on it.
    ''' </summary>
    Public Property ReportType() As String
        Get
            Return _ReportType
        End Get
        Set(ByVal value As String)
            _ReportType = value
        End Set
    End Property
End Class
