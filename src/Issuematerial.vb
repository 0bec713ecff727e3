' Declares the partial form class Issuematerial, a Windows Forms window whose controls are held in
' Friend WithEvents fields, along with private working state that its event code shares between
' calls: string lists, selection references, counters and decimal totals. New calls
' InitializeComponent before anything else, because every WithEvents field starts as Nothing until
' it runs. Disposal first frees the components container and then always hands off to the base
' Form so the window releases its own resources.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Collections.Generic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend, so other code in the same assembly can read or change it directly.
    ''' Each is also WithEvents, so any Handles clause tied to a field follows whatever instance the
    ''' field holds: assigning a new control unhooks the handlers from the old one and hooks them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents btnShowDetails As System.Windows.Forms.Button
    Friend WithEvents btnissue As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListView1save As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnshowissuedmate As System.Windows.Forms.Button
    Friend WithEvents lblOsNo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents panelslip As System.Windows.Forms.Panel
    Friend WithEvents ListViewslipno As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents panelorderno As System.Windows.Forms.Panel
    Friend WithEvents listvieworderno As System.Windows.Forms.ListView
    Friend WithEvents panelid As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents list2ID As System.Windows.Forms.ListView
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbdate is a DateTimePicker, not a ComboBox, so its date is read from Value, a DateTime, and
    ''' not from Items or SelectedItem.
    ''' </summary>
    Friend WithEvents cmbdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents lblInvoice As System.Windows.Forms.Label
    Friend WithEvents txtinvoice As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents rbContractor As System.Windows.Forms.RadioButton
    Friend WithEvents rbFinisher As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbsubmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblisuto As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblisudate As System.Windows.Forms.Label
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' These three are ComboBoxes despite their prefix. Text holds whatever was typed or selected,
    ''' and Items holds the list of choices.
    ''' </summary>
    Friend WithEvents txtslipno As System.Windows.Forms.ComboBox
    Friend WithEvents txtordno As System.Windows.Forms.ComboBox
    Friend WithEvents txtissueto As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Lablbalno As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents butmap As System.Windows.Forms.Button
    Friend WithEvents txtdesgn As System.Windows.Forms.TextBox
    Friend WithEvents txtqlty As System.Windows.Forms.TextBox
    Friend WithEvents txtsiz As System.Windows.Forms.TextBox
    Friend WithEvents txtcolor As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Rate is a ColumnHeader, not a numeric value; it only labels a ListView column.
    ''' </summary>
    Friend WithEvents Rate As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

    ''' <summary>
    ''' Both arrays are declared without bounds, so they stay Nothing until code assigns or ReDims
    ''' them. matList is a two-dimensional grid in which every cell is its own List(Of String), and
    ''' each cell is also Nothing until a list is created for it.
    ''' </summary>
    Private matArr1 As String(,)
    Private matList As List(Of String)(,)
    Private z As Integer
    Private len As Integer
    ''' <summary>
    ''' issTo starts as an empty string, while id, osno, dat and ilen start as Nothing. VB's =
    ''' treats the two alike, but calling a member such as Length on a Nothing string throws.
    ''' </summary>
    Private issTo As String = ""
    ''' <summary>
    ''' A SelectedIndexCollection is a live view of a ListView's current selection, not a snapshot.
    ''' A stored one changes when the user selects other rows, so copy the indexes out if a fixed
    ''' set is needed.
    ''' </summary>
    Private indexs As ListView.SelectedIndexCollection
    Private indx As Integer
    Private id As String
    Private osno As String
    Private dat As String
    Private ilen As String
    ''' <summary>
    ''' Each list is created along with the form, so Add and Count work at once without a Nothing
    ''' check. The lists keep their contents across calls until code clears them.
    ''' </summary>
    Private tno_list As New List(Of String)()
    Private isu_qnty As New List(Of String)()
    Private quality_list As New List(Of String)()
    Private design_list As New List(Of String)()
    Private color_list As New List(Of String)()
    Private size_list As New List(Of String)()
    Private calc_siz_list As New List(Of String)()
    Private area_list As New List(Of String)()
    ''' <summary>
    ''' The counters and i live at class level, so their values persist between event handler calls
    ''' instead of resetting each time a handler runs.
    ''' </summary>
    Private count_iss As Integer = 0
    Private count_rec As Integer = 0
    Private i As Integer = 0
    ''' <summary>
    ''' Quantities are Decimal, so a sum such as 0.1 + 0.2 comes out exactly 0.3 instead of carrying
    ''' binary rounding error.
    ''' </summary>
    Private totLabquantity As Decimal = 0
    Private index As ListView.SelectedIndexCollection
    Private index1 As ListView.SelectedIndexCollection
    ''' <summary>
    ''' ind starts at -1, while indx and index_s default to 0. Because 0 is also the index of a
    ''' ListView's first row, an unset value of those two looks the same as a real first-row index.
    ''' </summary>
    Private ind As Integer = -1
    Private index_s As Integer
    Private indexes_s As ListView.SelectedIndexCollection
    Private arr As String()
    Private req_qnty As Decimal = 0

    ''' <summary>
    ''' InitializeComponent must run first. Any code that touches a control field before it runs
    ''' would get a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. components can be Nothing when the
        ' form has no container-managed components, which is why it is checked before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the Form can release its own
        ' resources on both paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
