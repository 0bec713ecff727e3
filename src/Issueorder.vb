' Declares the controls of a Windows Forms window and the form-level variables kept alongside
' them. The controls are WithEvents fields, so methods of this class can subscribe to their events
' with Handles clauses. The plain Dim fields are private to the class and keep their values for
' the life of each form instance, so one method can read what another stored. The MySql client
' namespace is imported so its types can be named without qualification.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents chkmatsetg As System.Windows.Forms.CheckBox
    Friend WithEvents chk_matret As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents txtexp As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbtyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmbsubmaterial2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbthrra As System.Windows.Forms.ComboBox
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbtani As System.Windows.Forms.ComboBox
    Friend WithEvents cmblucchi As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label

    ''' <summary>
    ''' A Dim at class level is Private; these numeric fields start at 0 and the strings at Nothing
    ''' until something assigns them.
    ''' </summary>
    Dim i As Integer
    Dim sizeL As New List(Of String)
    ''' <summary>
    ''' Declared without bounds, this two-dimensional array is Nothing until ReDim or an assignment
    ''' gives it a size, so indexing it earlier throws a NullReferenceException.
    ''' </summary>
    Dim matArr1(,) As String
    Dim matList(,) As List(Of String)
    Dim z, len As Integer
    Dim quality, design, color As String
    Dim indexGucchi As Integer
    ''' <summary>
    ''' With As New, each name in this list gets its own separate empty List, so the two lists never
    ''' share items.
    ''' </summary>
    Dim gloQltyL, gloDesignL As New List(Of String)
    Dim listFirstBale As Integer
    ''' <summary>
    ''' Values unboxed from it are Integer, so any quantity beyond Integer.MaxValue overflows.
    ''' </summary>
    Dim listQnty As New List(Of Integer)
    Dim tnoVar As String
    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Dim accSlipNo, isSlipNo As Boolean
    Dim memberIndex As Integer
    Dim char_firstBal As String
    Dim int_firstBal As Integer
    Dim char_secondBal As String
    Dim int_secondBal As Integer
    Dim firstBal As String
    Dim secondBal As String
    Dim osno As String
    Dim cno_exst As Integer

    Dim index As Integer
    Dim ind As Integer
    ''' <summary>
    ''' These selection collections are Nothing until assigned; once taken from a ListView, they
    ''' follow that control's current selection rather than holding a fixed copy.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    Dim indx As ListView.SelectedIndexCollection
    Dim pre_CarpetNo As String
    Dim gloCol As New List(Of String)
    Dim qunt As String
    Dim stbale As String
    Dim enbale As String
    ''' <summary>
    ''' Like matArr1, this array has no size until it is dimensioned.
    ''' </summary>
    Dim ArrUP(,) As String
    ''' <summary>
    ''' It is a List(Of String), so it holds text and needs parsing before any arithmetic.
    ''' </summary>
    Dim length As New List(Of String)
    Dim nextbale As String
    Dim strqnty As Integer
    Dim strlc As String

    Dim STORE_LC As String
    Dim ig As Integer
    Dim index_s As Integer
    Dim indexes_s As ListView.SelectedIndexCollection

End Class
