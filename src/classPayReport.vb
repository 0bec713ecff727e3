''' <summary>
''' Holds one row of a pay report by quality: piece count, area, gross amount, penalty, net amount
''' and average rate. It also holds the report's date range and the company name and address as
''' text. Only NetAmount and Area change what they store, rounding to two decimals on assignment.
''' The other properties keep values as given, and nothing is computed between them.
''' </summary>
Public Class classPayReport
    Private _Quality As String
    Private _Pcs As Integer
    Private _Area As Decimal
    Private _GrossAmount As Decimal
    Private _Penalty As Decimal
    Private _NetAmount As Decimal
    Private _AvgRate As Decimal
    ''' <summary>
    ''' The range ends are held as text, not dates, so nothing checks their format or that the start
    ''' comes before the end.
    ''' </summary>
    Private _dtfrom As String
    Private _dtto As String
    Private _company As String
    Private _companyad As String
    Public Property AvgRate() As Decimal
        Get
            Return _AvgRate
        End Get
        Set(ByVal value As Decimal)
            _AvgRate = value
        End Set
    End Property

    Public Property NetAmount() As Decimal

        Get
            Return _NetAmount
        End Get
        Set(ByVal value As Decimal)
            ' Rounds by formatting the value as text with two decimals and converting it back to
            ' Decimal. For example, 12.346 becomes "12.35" and then 12.35. Both steps use the
            ' current culture, so the decimal separator matches.
            _NetAmount = Format(value, "0.00")
        End Set
    End Property

    Public Property Penalty() As Decimal
        Get
            Return _Penalty
        End Get
        Set(ByVal value As Decimal)
            _Penalty = value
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
            ' Uses the same two-decimal round trip as NetAmount, so Area never keeps more than two
            ' decimals.
            _Area = Format(value, "0.00")
        End Set
    End Property

    Public Property Pcs() As Integer
        Get
            Return _Pcs
        End Get
        Set(ByVal value As Integer)
            _Pcs = value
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

    Public Property dtfrom() As String
        Get
            Return _dtfrom
        End Get
        Set(ByVal value As String)
            _dtfrom = value
        End Set
    End Property

    Public Property dtto() As String
        Get
            Return _dtto
        End Get
        Set(ByVal value As String)
            _dtto = value
        End Set
    End Property

    Public Property company() As String
        Get
            Return _company
        End Get
        Set(ByVal value As String)
            _company = value
        End Set
    End Property

    Public Property companyad() As String
        Get
            Return _companyad
        End Get
        Set(ByVal value As String)
            _companyad = value
        End Set
    End Property
End Class
