''' <summary>
''' Holds one row of a material statement as plain values: an integer serial, date, invoice and
''' reference text, receipt and issue quantities, rates and amounts, a balance, a weighted average,
''' a net amount, and a company name and address. Each property only reads or writes its own private
''' field, so nothing is computed, validated or kept in step between fields. Callers must fill in
''' amounts, balance and average themselves. Any field never set reads back as zero for numbers or
''' Nothing for text.
''' </summary>
Public Class statemntOfMat_class
    Private _sno As Integer
    ''' <summary>
    ''' Stored as text rather than a Date, so no parsing or format check happens, and sorting rows
    ''' by this value orders them as strings.
    ''' </summary>
    Private _dat As String
    Private _invno As String
    Private _refno As String
    Private _qnty_recpt As Decimal
    Private _rate_reciept As Decimal
    ''' <summary>
    ''' Not derived from quantity times rate; setting either of those leaves this amount unchanged.
    ''' </summary>
    Private _amount_receipt As Decimal
    Private _qnty_iss As Decimal
    Private _rate_iss As Decimal
    ''' <summary>
    ''' Independent of the issue quantity and rate in the same way as the receipt amount.
    ''' </summary>
    Private _amount_iss As Decimal
    ''' <summary>
    ''' Not recalculated when receipt or issue values change; a caller must assign it after each
    ''' update.
    ''' </summary>
    Private _bal As Decimal
    Private _wgt_avg As Decimal
    Private _netAmount As Decimal
    ''' <summary>
    ''' Company details are kept on every row, so each instance carries its own copy rather than
    ''' sharing one.
    ''' </summary>
    Private _companyNm As String
    Private _CompanyAd As String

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

    ''' <summary>
    ''' Defaults to 0 until assigned; nothing enforces uniqueness or order across rows.
    ''' </summary>
    Public Property Sno() As Integer
        Get
            Return _sno
        End Get
        Set(ByVal value As Integer)
            _sno = value
        End Set
    End Property

    Public Property dat() As String
        Get
            Return _dat
        End Get
        Set(ByVal value As String)
            _dat = value
        End Set
    End Property


    Public Property invno() As String
        Get
            Return _invno
        End Get
        Set(ByVal value As String)
            _invno = value
        End Set
    End Property

    Public Property refno() As String
        Get
            Return _refno
        End Get
        Set(ByVal value As String)
            _refno = value
        End Set
    End Property

    Public Property qnty_recpt() As Decimal
        Get
            Return _qnty_recpt
        End Get
        Set(ByVal value As Decimal)
            _qnty_recpt = value
        End Set
    End Property

    Public Property rate_reciept() As Decimal
        Get
            Return _rate_reciept
        End Get
        Set(ByVal value As Decimal)
            _rate_reciept = value
        End Set
    End Property

    Public Property amount_receipt() As Decimal
        Get
            Return _amount_receipt
        End Get
        Set(ByVal value As Decimal)
            _amount_receipt = value
        End Set
    End Property

    Public Property qnty_iss() As Decimal
        Get
            Return _qnty_iss
        End Get
        Set(ByVal value As Decimal)
            _qnty_iss = value
        End Set
    End Property

    Public Property rate_iss() As Decimal
        Get
            Return _rate_iss
        End Get
        Set(ByVal value As Decimal)
            _rate_iss = value
        End Set
    End Property

    Public Property amount_iss() As Decimal
        Get
            Return _amount_iss
        End Get
        Set(ByVal value As Decimal)
            _amount_iss = value
        End Set
    End Property

    Public Property bal() As Decimal
        Get
            Return _bal
        End Get
        Set(ByVal value As Decimal)
            _bal = value
        End Set
    End Property

    Public Property wgt_avg() As Decimal
        Get
            Return _wgt_avg
        End Get
        Set(ByVal value As Decimal)
            _wgt_avg = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other Decimal properties, returns exactly the value last set, with no rounding or
    ''' scaling applied.
    ''' </summary>
    Public Property netAmount() As Decimal
        Get
            Return _netAmount
        End Get
        Set(ByVal value As Decimal)
            _netAmount = value
        End Set
    End Property
End Class
