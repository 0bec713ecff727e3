' Windows Forms form class that holds a set of private state fields with starting values; the
' constructor builds the designer controls, and Dispose releases the designer's component
' container before the base form cleans up.
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ind As Integer = -1
    Private i As Integer = 0
    Private ksz As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives its default, so rt and fill_rate start at 0.
    ''' </summary>
    Private rt As Decimal = Nothing
    Private fill_rate As Decimal = Nothing
    Private rate_found As Boolean = False
    Private stor_tbl As String = ""
    Private dat As List(Of String) = New List(Of String)
    Private len1 As String = "0"
    Private len2 As String = "0"
    Private rate1 As Double = 0
    Private rate2 As Double = 0
    Private suboption As String = "---"
    Private fi_type As String = ""
    Private suboptionrec As String = "---"
    Private raterec1 As Double = 0
    Private raterec2 As Double = 0
    Private lenrec1 As String = "---"
    Private lenrec2 As String = "---"
    Private suboptionec As String = "---"
    Private rateec1 As Double = 0
    Private rateec2 As Double = 0
    Private lenec1 As String = "---"
    Private lenec2 As String = "---"
    Private clear_row As Boolean = False
    ''' <summary>
    ''' These collection fields stay Nothing until they are assigned.
    ''' </summary>
    Private indexrec As ListView.SelectedIndexCollection
    Private indexupdate As ListView.SelectedIndexCollection
    Private indupdate As Integer
    Private indexissurec As ListView.SelectedIndexCollection
    Private indissurec As Integer
    Private tableRecIsu As String
    Private lenoptionRec As String

    ''' <summary>
    ''' InitializeComponent creates the form's controls, so no control exists before this call
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are touched only on an explicit dispose, and only when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form's own cleanup is not skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
