''' <summary>
''' Holds one row of material-requirement data as a plain record with no behaviour of its own.
''' Shade, YarnCode, Ply, MaterialRate and Wastage are auto-implemented properties, and the other
''' seven properties wrap private backing fields with getters and setters that store and return
''' values unchanged. ItemColor is backed by _Item_color. BalanceQuantity is stored on its own and
''' is never computed from RequirementQuantity, IssueMaterialQuantity or ReceiveMaterialQuantity, so
''' the caller must keep them consistent. Until they are assigned, strings read Nothing and Decimals
''' read zero. No member validates sign, range or emptiness.
''' </summary>
Public Class repMaterialRequirement
    Public Property Shade As String
    Public Property YarnCode As String
    Public Property Ply As Decimal
    Public Property MaterialRate As Decimal
    Public Property Wastage As Decimal
    Private _Material As String
    Private _SubMaterial As String
    Private _RequirementQuantity As Decimal
    Private _IssueMaterialQuantity As Decimal
    Private _ReceiveMaterialQuantity As Decimal
    Private _Item_color As String
    Private _BalanceQuantity As Decimal

    Public Property Material() As String
        Get
            Return _Material
        End Get
        Set(ByVal value As String)
            _Material = value
        End Set
    End Property

    Public Property SubMaterial() As String
        Get
            Return _SubMaterial
        End Get
        Set(ByVal value As String)
            _SubMaterial = value
        End Set
    End Property

    Public Property RequirementQuantity() As Decimal
        Get
            Return _RequirementQuantity
        End Get
        Set(ByVal value As Decimal)
            _RequirementQuantity = value
        End Set
    End Property

    Public Property IssueMaterialQuantity() As Decimal
        Get
            Return _IssueMaterialQuantity
        End Get
        Set(ByVal value As Decimal)
            _IssueMaterialQuantity = value
        End Set
    End Property

    Public Property ReceiveMaterialQuantity() As Decimal
        Get
            Return _ReceiveMaterialQuantity
        End Get
        Set(ByVal value As Decimal)
            _ReceiveMaterialQuantity = value
        End Set
    End Property

    Public Property ItemColor() As String
        Get
            Return _Item_color
        End Get
        Set(ByVal value As String)
            _Item_color = value
        End Set
    End Property

    Public Property BalanceQuantity() As Decimal
        Get
            Return _BalanceQuantity
        End Get
        Set(ByVal value As Decimal)
            _BalanceQuantity = value
        End Set
    End Property
End Class
