''' <summary>
''' Holds one record's values as a plain bag of properties that other code fills and then reads
''' back, such as when building a report. Most values are kept as strings; Area, Rate and Remark are
''' Decimal. Each property reads and writes its own private field with no checks, conversion or side
''' effects. Nothing links one property to another, so they can be set and read in any order.
''' </summary>
Public Class map_class
    ''' <summary>
    ''' All string fields start as Nothing and the Decimal fields start at 0, so a property read
    ''' before it is assigned returns those values.
    ''' </summary>
    Private _name As String
    Private _address As String
    Private _Pcs As String
    Private _Area As Decimal
    Private _Quality As String
    Private _Design As String
    Private _Color As String
    Private _Siz As String
    ''' <summary>
    ''' _Remark is a Decimal, unlike the text fields around it, so it can hold only a number and
    ''' starts at 0.
    ''' </summary>
    Private _Remark As Decimal
    Private _len As String
    Private _Type As String
    Private _Gpno As String
    Private _Osno As String
    Private _CompanyNam As String
    Private _Companyaddress As String
    Private _DelDate As String
    Private _Rate As Decimal
    Private _Date As String
    Private _ReportName As String
    Private _dt As String
    Private _Memno As String
    ''' <summary>
    ''' _Amt and _Pmnt are strings, so any money amount is kept as text, and any parsing or
    ''' formatting of it is left to the code that sets or reads these properties.
    ''' </summary>
    Private _Amt As String
    Private _Pmnt As String

    ''' <summary>
    ''' Area and Rate keep whatever Decimal they are given, so zero, negative or very large values
    ''' are stored exactly as passed.
    ''' </summary>
    Public Property Area() As Decimal
        Get
            Return _Area
        End Get
        Set(ByVal value As Decimal)
            _Area = value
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
    Public Property Pcs() As String
        Get
            Return _Pcs
        End Get
        Set(ByVal value As String)
            _Pcs = value
        End Set
    End Property
    Public Property design() As String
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
    Public Property Quality() As String
        Get
            Return _Quality
        End Get
        Set(ByVal value As String)
            _Quality = value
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
    ''' <summary>
    ''' Dat is the public name for the _Date field, so code that looks for a property called Date
    ''' will not find one here.
    ''' </summary>
    Public Property Dat() As String
        Get
            Return _Date
        End Get
        Set(ByVal value As String)
            _Date = value
        End Set
    End Property
    Public Property ReportName() As String
        Get
            Return _ReportName
        End Get
        Set(ByVal value As String)
            _ReportName = value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            Return components.CompanyNam
        End Get
        Set(ByVal value As String)
            _CompanyNam = value
        End Set
    End Property
    Public Property CompanyAddress() As String
        Get
            Return components.CompanyAddress1
        End Get
        Set(ByVal value As String)
            _Companyaddress = value
        End Set
    End Property
    ''' <summary>
    ''' Type is a reserved word in Visual Basic, so the brackets are needed to use it as a property
    ''' name; callers still write it as .Type.
    ''' </summary>
    Public Property [Type]() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Public Property DelDate() As String
        Get
            Return _DelDate
        End Get
        Set(ByVal value As String)
            _DelDate = value
        End Set
    End Property
    Public Property Osno() As String
        Get
            Return _Osno
        End Get
        Set(ByVal value As String)
            _Osno = value
        End Set
    End Property
    Public Property Gpno() As String
        Get
            Return _Gpno
        End Get
        Set(ByVal value As String)
            _Gpno = value
        End Set
    End Property
    ''' <summary>
    ''' Visual Basic names are not case-sensitive, so an unqualified Len(...) written inside this
    ''' class resolves to this property rather than the runtime's Len function.
    ''' </summary>
    Public Property len() As String
        Get
            Return _len
        End Get
        Set(ByVal value As String)
            _len = value
        End Set
    End Property
    ''' <summary>
    ''' Remark is set and read as a Decimal, so callers must pass a number and not free text.
    ''' </summary>
    Public Property Remark() As Decimal
        Get
            Return _Remark
        End Get
        Set(ByVal value As Decimal)
            _Remark = value
        End Set
    End Property
    ''' <summary>
    ''' Name and Address have their own fields, separate from the CompanyName and CompanyAddress
    ''' properties.
    ''' </summary>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property
    Public Property dt() As String
        Get
            Return _dt
        End Get
        Set(ByVal value As String)
            _dt = value
        End Set
    End Property
    Public Property Memno() As String
        Get
            Return _Memno
        End Get
        Set(ByVal value As String)
            _Memno = value
        End Set
    End Property
    Public Property Pmnt() As String
        Get
            Return _Pmnt
        End Get
        Set(ByVal value As String)
            _Pmnt = value
        End Set
    End Property
    ''' <summary>
    ''' Amt hands back the stored text unchanged; no number is calculated from Area, Rate or any
    ''' other property.
    ''' </summary>
    Public Property Amt() As String
        Get
            Return _Amt
        End Get
        Set(ByVal value As String)
            _Amt = value
        End Set
    End Property
End Class
