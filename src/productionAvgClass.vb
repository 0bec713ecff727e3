''' <summary>
''' Holds one production record as plain values: name, address, design, a decimal area and an
''' integer piece count. Each property reads or writes only its own private field, with no checks,
''' conversion or defaults beyond the type's own. No property depends on another, so they can be set
''' in any order.
''' </summary>
Public Class productionAvgClass
    Private _name As String
    Public Property Area() As Decimal
        Get
            Return Me._Area
        End Get
        Set(ByVal Value As Decimal)
            Me._Area = Value
        End Set
    End Property
    Private _address As String
    Private _Pcs As Integer
    Public Property Pcs() As Integer
        Get
            Return Me._Pcs
        End Get
        Set(ByVal Value As Integer)
            Me._Pcs = Value
        End Set
    End Property
    Private _Design As String
    Public Property design() As String
        Get
            Return Me._Design
        End Get
        Set(ByVal Value As String)
            Me._Design = Value
        End Set
    End Property
    ''' <summary>
    ''' Backs the Area property declared above, because member order inside a Visual Basic class
    ''' does not matter.
    ''' </summary>
    Private _Area As Decimal
    Public Property name() As String
        Get
            Return Me._name
        End Get
        Set(ByVal Value As String)
            Me._name = Value
        End Set
    End Property
    Public Property address() As String
        Get
            Return Me._address
        End Get
        Set(ByVal Value As String)
            Me._address = Value
        End Set
    End Property
End Class
