' Holds the values of one record as a plain set of read/write properties. These cover a number, a
' company name and address, a date kept as text, quality, design, two sizes with their areas and
' rates, gross and net amounts, and profit. No property computes or validates anything, so each
' value reaches callers as it was set. Amounts such as NetAmount or Profit must be filled in by
' the code that uses the class.
Imports MySql.Data.MySqlClient

Public Class Class1
    Private _Cno As String
    Private _Companynm As String
    Private _CompanyAd As String
    ''' <summary>
    ''' The date is kept as text, so its format is whatever the caller assigns; nothing here parses
    ''' or checks it.
    ''' </summary>
    Private _dat As String
    Private _Quality As String
    Private _design As String
    Private _Psize As String
    Private _Area As Decimal
    Private _Rate As Decimal
    Private _GrossAmount As Decimal
    Private _Ssize As String
    Private _SArea As Decimal
    ''' <summary>
    ''' Kept as a String, unlike the Decimal _Rate, so callers must convert it before using it in
    ''' arithmetic.
    ''' </summary>
    Private _SRate As String
    Private _NetAmount As Decimal
    Private _profit As Decimal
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
    Public Property Cno() As String
        Get
            Return _Cno
        End Get
        Set(ByVal value As String)
            _Cno = value
        End Set
    End Property
    Public Property Companynm() As String
        Get
            Return _Companynm
        End Get
        Set(ByVal value As String)
            _Companynm = value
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
    Public Property dt() As String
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
    Public Property Area() As Decimal
        Get
            Return _Area
        End Get
        Set(ByVal value As Decimal)
            _Area = value
        End Set
    End Property
    Public Property SArea() As Decimal
        Get
            Return _SArea
        End Get
        Set(ByVal value As Decimal)
            _SArea = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Decimal field as an Integer: the setter widens the value and the getter narrows
    ''' it back. Because _Rate is only assigned here, it always holds a whole number, so the
    ''' narrowing never rounds. For example, setting 150 stores 150D and reading returns 150.
    ''' </summary>
    Public Property rate() As Integer
        Get
            Return Me._Rate
        End Get
        Set(ByVal value As Integer)
            Me._Rate = value
        End Set
    End Property
    Public Property Srate() As String
        Get
            Return Me._SRate
        End Get
        Set(ByVal value As String)
            Me._SRate = value
        End Set
    End Property
    Public Property Quality() As String
        Get
            Return Me._Quality
        End Get
        Set(ByVal value As String)
            Me._Quality = value
        End Set
    End Property
    Public Property design() As String
        Get
            Return Me._design
        End Get
        Set(ByVal value As String)
            Me._design = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by _Psize; SSize below uses the separate second size field.
    ''' </summary>
    Public Property Size() As String
        Get
            Return Me._Psize
        End Get
        Set(ByVal value As String)
            Me._Psize = value
        End Set
    End Property
    Public Property SSize() As String
        Get
            Return Me._Ssize
        End Get
        Set(ByVal value As String)
            Me._Ssize = value
        End Set
    End Property
End Class
