''' <summary>
''' Holds one record of seven text values and three decimal values, each in a private field behind a
''' plain get/set property with no checks, conversions or links between members, so callers can set
''' the properties in any order and read them back unchanged.
''' </summary>
Public Class finishedStock_qltywise_class
    Private _companyNm As String
    Private _CompanyAd As String
    Private _Qlty As String
    Private _Design As String
    ''' <summary>
    ''' area, rate and amount start at 0 until set; amount is stored as given and is never computed
    ''' from area or rate here, so changing either of them leaves amount as it was.
    ''' </summary>
    Private _area As Decimal
    Private _rate As Decimal
    Private _amount As Decimal
    Private _Siz As String
    Private _len As String
    ''' <summary>
    ''' String fields start as Nothing, and each setter stores whatever it receives, including
    ''' Nothing or an empty string, without trimming or validation.
    ''' </summary>
    Private _cno As String

    Public Property cno() As String
        Get
            Return _cno
        End Get
        Set(ByVal value As String)
            _cno = value
        End Set
    End Property
    Public Property len() As String
        Get
            Return _len
        End Get
        Set(ByVal value As String)
            _len = value
        End Set
    End Property
    Public Property Siz() As String
        Get
            Return _Siz
        End Get
        Set(ByVal value As String)
            _Siz = value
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
    
    Public Property area() As Decimal
        Get
            Return _area
        End Get
        Set(ByVal value As Decimal)
            _area = value
        End Set
    End Property
    
    Public Property rate() As Decimal
        Get
            Return _rate
        End Get
        Set(ByVal value As Decimal)
            _rate = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading amount returns the last value assigned, or 0 if it was never set.
    ''' </summary>
    Public Property amount() As Decimal
        Get
            Return _amount
        End Get
        Set(ByVal value As Decimal)
            _amount = value
        End Set
    End Property
End Class
