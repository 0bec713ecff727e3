' Holds every value an order-sheet report prints in one flat object: the company header, order and
' buyer identity, carpet construction details, quantities, pricing, shipping terms and an optional
' picture. Each member is a private field behind a public property. Its getter returns the field,
' and its setter stores the incoming value unchanged, with no validation, formatting or derived
' figures. No property reads another, so members can be set in any order. Any member left unset
' keeps its default: Nothing for strings and the bitmap, zero for numbers, False for ShowChart and
' the zero Date for CurrentDate.
Imports System.Drawing

Public Class repOrderSheet

#Region "View"

    ''' <summary>
    ''' Company name and address are plain strings, and nothing in the class checks their length or
    ''' whether they are empty.
    ''' </summary>
    Private _CompanyName As String
    Private _CompanyAddress As String
    ''' <summary>
    ''' CurrentDate is the only member typed as Date; every other date-like member below is a
    ''' String, so its format is whatever the caller stored.
    ''' </summary>
    Private _CurrentDate As Date
    Private _ReportType As String
    Private _OrderSheetNo As String
    Private _PO As String
    Private _Buyer As String
    Private _OrderDate As String
    Private _DeliveryDate As String
    ''' <summary>
    ''' OrderMonth is text while OrderYear is an Integer, so a month name and a numeric year sit
    ''' side by side without either being checked against the other.
    ''' </summary>
    Private _OrderMonth As String
    Private _OrderYear As Integer
    Private _Quality As String
    Private _Design As String
    Private _Color As String
    Private _Shape As String
    Private _Size As String
    ''' <summary>
    ''' Area, Quantity, Balance, Rate and Value are Decimal, so fractional amounts are kept exact;
    ''' ExtraPcs, IssueQuantity and SerialNo are Integer counts.
    ''' </summary>
    Private _Area As Decimal
    Private _Quantity As Decimal
    Private _ExtraPcs As Integer
    Private _Weight As String
    Private _Remarks As String
    Private _IssueQuantity As Integer
    Private _Unit As String
    Private _Balance As Decimal
    Private _BaleNo As String
    Private _Merchant As String
    Private _ProductionManager As String
    Private _NewRepeat As String
    Private _GrossQuality As String
    Private _NetQuality As String
    Private _PileHeight As String
    Private _SerialNo As Integer
    Private _Warp As String
    Private _Weft As String
    Private _GrossWeight As String
    Private _Knots As String
    Private _ShippingDate As String
    Private _CancelationDate As String
    Private _Season As String
    ''' <summary>
    ''' Rate and Value are independent fields: a Rate of 12.5 with a Quantity of 10 gives a Value of
    ''' 125 only if the caller assigns 125 to Value.
    ''' </summary>
    Private _Rate As Decimal
    Private _Value As Decimal
    Private _Department As String
    Private _RateIn As String
    Private _Vessel As String
    Private _PortOfLoading As String
    Private _PortOfDischarge As String
    Private _TermsOfDel As String
    ''' <summary>
    ''' WeightUnit and ValueUnit are free text with no link to the Weight or Value members, and
    ''' nothing in the class combines them.
    ''' </summary>
    Private _WeightUnit As String
    Private _ExFactoryDate As String
    ''' <summary>
    ''' ShowChart is the one field given an explicit initializer; False is already the Boolean
    ''' default, so a new instance reads False until the setter is called.
    ''' </summary>
    Private _ShowChart As Boolean = False
    Private _ValueUnit As String
    Private _UserId As String
    Private _NatureOfContact As String
    Private _ShipTo As String
    Private _OldReference As String
    ''' <summary>
    ''' The bitmap is held by reference, so the setter keeps the caller's own object and later
    ''' drawing on that Bitmap shows through ImageCarpet; nothing here disposes it.
    ''' </summary>
    Private _Image As System.Drawing.Bitmap

    ''' <summary>
    ''' ImageCarpet is the public name for _Image; assigning Nothing clears the picture, and no size
    ''' or format check is made.
    ''' </summary>
    Public Property ImageCarpet() As System.Drawing.Bitmap
        Get
            Return _Image
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            _Image = value
        End Set
    End Property


    Public Property OldReference() As String
        Get
            Return _OldReference
        End Get
        Set(ByVal value As String)
            _OldReference = value
        End Set
    End Property


    Public Property ShipTo() As String
        Get
            Return _ShipTo
        End Get
        Set(ByVal value As String)
            _ShipTo = value
        End Set
    End Property


    Public Property NatureOfContact() As String
        Get
            Return _NatureOfContact
        End Get
        Set(ByVal value As String)
            _NatureOfContact = value
        End Set
    End Property

    Public Property UserID() As String
        Get
            Return _UserId
        End Get
        Set(ByVal value As String)
            _UserId = value
        End Set
    End Property

    Public Property ValueUnit() As String
        Get
            Return _ValueUnit
        End Get
        Set(ByVal value As String)
            _ValueUnit = value
        End Set
    End Property

    ''' <summary>
    ''' ExFactoryDate, like ShippingDate, CancelationDate, OrderDate and DeliveryDate, accepts any
    ''' string, so an empty or non-date value passes through unchanged.
    ''' </summary>
    Public Property ExFactoryDate() As String
        Get
            Return _ExFactoryDate
        End Get
        Set(ByVal value As String)
            _ExFactoryDate = value
        End Set
    End Property

    Public Property WeightUnit() As String
        Get
            Return _WeightUnit
        End Get
        Set(ByVal value As String)
            _WeightUnit = value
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

    Public Property GrossWeight() As String
        Get
            Return _GrossWeight
        End Get
        Set(ByVal value As String)
            _GrossWeight = value
        End Set
    End Property

    Public Property Knots() As String
        Get
            Return _Knots
        End Get
        Set(ByVal value As String)
            _Knots = value
        End Set
    End Property

    Public Property ShippingDate() As String
        Get
            Return _ShippingDate
        End Get
        Set(ByVal value As String)
            _ShippingDate = value
        End Set
    End Property

    Public Property CancelationDate() As String
        Get
            Return _CancelationDate
        End Get
        Set(ByVal value As String)
            _CancelationDate = value
        End Set
    End Property

    Public Property Season() As String
        Get
            Return _Season
        End Get
        Set(ByVal value As String)
            _Season = value
        End Set
    End Property

    ''' <summary>
    ''' SerialNo is not incremented anywhere, so two instances carry the same number unless the
    ''' caller assigns distinct ones.
    ''' </summary>
    Public Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            _SerialNo = value
        End Set
    End Property


    ''' <summary>
    ''' ExtraPcs is an Integer kept apart from Quantity, and the class never adds it into any other
    ''' member.
    ''' </summary>
    Public Property ExtraPcs() As Integer
        Get
            Return _ExtraPcs
        End Get
        Set(ByVal value As Integer)
            _ExtraPcs = value
        End Set
    End Property

    Public Property Merchant() As String
        Get
            Return _Merchant
        End Get
        Set(ByVal value As String)
            _Merchant = value
        End Set
    End Property

    Public Property ProductionManager() As String
        Get
            Return _ProductionManager
        End Get
        Set(ByVal value As String)
            _ProductionManager = value
        End Set
    End Property


    Public Property NewRepeat() As String
        Get
            Return _NewRepeat
        End Get
        Set(ByVal value As String)
            _NewRepeat = value
        End Set
    End Property


    Public Property GrossQuality() As String
        Get
            Return _GrossQuality
        End Get
        Set(ByVal value As String)
            _GrossQuality = value
        End Set
    End Property

    Public Property NetQuality() As String
        Get
            Return _NetQuality
        End Get
        Set(ByVal value As String)
            _NetQuality = value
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

    ''' <summary>
    ''' Balance is stored, not derived. With Quantity 10, ExtraPcs 2 and IssueQuantity 4, this
    ''' getter still returns whatever was last assigned (0 if never set), not any sum or difference
    ''' of those values.
    ''' </summary>
    Public Property Balance() As Decimal
        Get
            Return _Balance
        End Get
        Set(ByVal value As Decimal)
            _Balance = value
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
    ''' CurrentDate holds whatever Date the caller passes, including any time part; it is not filled
    ''' from the system clock.
    ''' </summary>
    Public Property CurrentDate() As Date
        Get
            Return _CurrentDate
        End Get
        Set(ByVal value As Date)
            _CurrentDate = value
        End Set
    End Property

    Public Property ShowChart() As Boolean
        Get
            Return _ShowChart
        End Get
        Set(ByVal value As Boolean)
            _ShowChart = value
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

    Public Property Weight() As String
        Get
            Return _Weight
        End Get
        Set(ByVal value As String)
            _Weight = value
        End Set
    End Property


    ''' <summary>
    ''' Quantity is Decimal while IssueQuantity is Integer, so a fractional quantity can be stored
    ''' here but not in IssueQuantity.
    ''' </summary>
    Public Property Quantity() As Decimal
        Get
            Return _Quantity
        End Get
        Set(ByVal value As Decimal)
            _Quantity = value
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


    ''' <summary>
    ''' Inside this class an unqualified Size means this String property rather than the
    ''' System.Drawing.Size brought in by the Imports, so drawing code added here would need the
    ''' full type name.
    ''' </summary>
    Public Property Size() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value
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

    ''' <summary>
    ''' The same shadowing applies to Color: unqualified, it means this String property, and the
    ''' drawing colour type must be written as System.Drawing.Color.
    ''' </summary>
    Public Property Color() As String
        Get
            Return _Color
        End Get
        Set(ByVal value As String)
            _Color = value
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


    Public Property Quality() As String
        Get
            Return _Quality
        End Get
        Set(ByVal value As String)
            _Quality = value
        End Set
    End Property

    Public Property DeliveryDate() As String
        Get
            Return _DeliveryDate
        End Get
        Set(ByVal value As String)
            _DeliveryDate = value
        End Set
    End Property

    Public Property OrderDate() As String
        Get
            Return _OrderDate
        End Get
        Set(ByVal value As String)
            _OrderDate = value
        End Set
    End Property

    Public Property Buyer() As String
        Get
            Return _Buyer
        End Get
        Set(ByVal value As String)
            _Buyer = value
        End Set
    End Property

    Public Property PO() As String
        Get
            Return _PO
        End Get
        Set(ByVal value As String)
            _PO = value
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

    ''' <summary>
    ''' IssueQuantity accepts zero and negative values alike; no range check is applied.
    ''' </summary>
    Public Property IssueQuantity() As Integer
        Get
            Return _IssueQuantity
        End Get
        Set(ByVal value As Integer)
            _IssueQuantity = value
        End Set
    End Property

    Public Property ReportType() As String
        Get
            Return _ReportType
        End Get
        Set(ByVal value As String)
            _ReportType = value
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
    Public Property Rate() As Decimal
        Get
            Return _Rate
        End Get
        Set(ByVal value As Decimal)
            _Rate = value
        End Set
    End Property
    Public Property Value() As Decimal
        Get
            Return _Value
        End Get
        Set(ByVal value As Decimal)
            ' The parameter value and the property Value differ only in case, and Visual Basic
            ' ignores case. Inside the setter the name resolves to the parameter, so this line
            ' stores the incoming number rather than reading the property.
            _Value = value
        End Set
    End Property
    Public Property Department() As String
        Get
            Return _Department
        End Get
        Set(ByVal value As String)
            _Department = value
        End Set
    End Property
    Public Property RateIn() As String
        Get
            Return _RateIn
        End Get
        Set(ByVal value As String)
            _RateIn = value
        End Set
    End Property

    Public Property Vessel() As String
        Get
            Return _Vessel
        End Get
        Set(ByVal value As String)
            _Vessel = value
        End Set
    End Property

    Public Property PortOfLoading() As String
        Get
            Return _PortOfLoading
        End Get
        Set(ByVal value As String)
            _PortOfLoading = value
        End Set
    End Property

    Public Property PortOfDischarge() As String
        Get
            Return _PortOfDischarge
        End Get
        Set(ByVal value As String)
            _PortOfDischarge = value
        End Set
    End Property

    ''' <summary>
    ''' TermsOfDel, like Vessel and the two port fields above it, is stored as free text with no
    ''' list of allowed values.
    ''' </summary>
    Public Property TermsOfDel() As String
        Get
            Return _TermsOfDel
        End Get
        Set(ByVal value As String)
            _TermsOfDel = value
        End Set
    End Property
#End Region

End Class
