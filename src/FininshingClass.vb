''' <summary>
''' Holds the fields of one finishing record as plain properties, such as carpet number, size, area,
''' design, color, quality and remark, with no validation or computation. Most properties store and
''' return a private string field. The getters of CompanyName and CompanyAddress read their values
''' from components.
''' </summary>
Public Class FininshingClass


    Dim _Name As String
    ''' <summary>
    ''' Area is a Decimal that is set on its own; nothing in the class derives it from the text in
    ''' Size.
    ''' </summary>
    Public Property Area As Decimal
    Public Property design As String
    Public Property Quality As String
    ''' <summary>
    ''' This is the backing field for the Gpno property near the end of the class, and it holds
    ''' Nothing until set.
    ''' </summary>
    Dim _Gpno As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value

        End Set
    End Property
    Dim _Type As String
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value

        End Set
    End Property

    Dim _Color As String
    Public Property Color() As String
        Get
            Return _Color
        End Get
        Set(ByVal value As String)
            _Color = value

        End Set
    End Property

    Dim _Size As String
    Public Property Size() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value

        End Set
    End Property

    ''' <summary>
    ''' Values are not checked, so a carpet number that was never set reads back as Nothing, not an
    ''' empty string.
    ''' </summary>
    Dim _CarpetNo As String
    Public Property Carpetno() As String
        Get
            Return _CarpetNo
        End Get
        Set(ByVal value As String)
            _CarpetNo = value

        End Set
    End Property

    Dim _Remark As String
    Public Property Remark() As String
        Get
            Return _Remark
        End Get
        Set(ByVal value As String)
            _Remark = value

        End Set
    End Property
    Dim _CompanyNam As String
    Public Property CompanyName() As String
        Get
            Return components.CompanyNam
        End Get
        Set(ByVal value As String)
            _CompanyNam = value

        End Set
    End Property
    Dim _Companyaddress As String
    Public Property CompanyAddress() As String
        Get
            Return components.CompanyAddress1
        End Get
        Set(ByVal value As String)
            _Companyaddress = value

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
End Class
