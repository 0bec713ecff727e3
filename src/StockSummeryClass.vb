''' <summary>
''' Holds one stock-summary row as plain settable values: company details, item descriptors,
''' quantities, a stock value, a report type and a remark. Every property only reads or writes its
''' own backing field, with no checks or calculations. Whatever fills an instance must supply each
''' figure itself.
''' </summary>
Public Class StockSummeryClass
    ''' <summary>
    ''' String fields start as Nothing, so reading an unset Companynm, Qlty, Design, ReportType or
    ''' Remark gives Nothing rather than an empty string.
    ''' </summary>
    Private _companyNm As String
    Private _CompanyAd As String
    Private _Qlty As String
    Private _Design As String
    ''' <summary>
    ''' Decimal fields start at 0, so an unset quantity reads the same as a real zero.
    ''' </summary>
    Private _OpStock As Decimal
    Private _PurQnty As Decimal
    Private _Saleqnty As Decimal
    Private _CloseStock As Decimal
    Private _StockValue As Decimal
    Private _ProdQnty As Decimal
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

    Public Property ProdQnty() As Decimal
        Get
            Return _ProdQnty
        End Get
        Set(ByVal value As Decimal)
            _ProdQnty = value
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
            _PurQnty = value
        End Set
    End Property

    Public Property SaleQnty() As Decimal
        Get
            Return _Saleqnty
        End Get
        Set(ByVal value As Decimal)
            _Saleqnty = value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given. Nothing here ties it to Opstock, Purqnty, ProdQnty or SaleQnty, so
    ''' it can disagree with them.
    ''' </summary>
    Public Property CloseStock() As Decimal
        Get
            Return _CloseStock
        End Get
        Set(ByVal value As Decimal)
            _CloseStock = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes _StockValue under a shorter name and is stored as given. No quantity or price in
    ''' this class produces it.
    ''' </summary>
    Public Property StockVal() As Decimal
        Get
            Return _StockValue
        End Get
        Set(ByVal value As Decimal)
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
