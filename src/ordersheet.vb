' Holds one form's state: bale bounds starting at 1, quantity totals starting at zero, and empty
' string lists. Its constructor only calls InitializeComponent.
Partial Public Class ordersheet
    Dim SBale As Integer
    Dim StrtBale As Integer = 1
    Dim EnBale As Integer = 1
    Dim TotQuantity As Long = 0
    Dim x As Integer = 0, i As Integer = 0
    Dim len As Char = "M"
    Dim strAltBale() As String
    Dim fst As Boolean = False
    Dim avgwt As Decimal
    Dim ind As Integer
    Dim g As Integer
    Dim count As Integer = 0
    ''' <summary>
    ''' These lists exist from construction, so items can be added without a Nothing check.
    ''' </summary>
    Dim qualityvar As New List(Of String)
    Dim designvar As New List(Of String)
    Dim colorvar As New List(Of String)
    Dim sizvar As New List(Of String)
    Dim shape As New List(Of String)
    Dim tnov As New List(Of String)
    Dim counter As Integer = 0
    ''' <summary>
    ''' Stays Nothing until assigned, so reading it earlier fails.
    ''' </summary>
    Dim insxx As ListView.SelectedIndexCollection
    Dim indxx As Integer
    Dim totqnty As Double = 0.0

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
