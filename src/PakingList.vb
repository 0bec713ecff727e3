' Declares part of a Windows Forms form class: a few counters and selection fields, a public
' constructor, and Friend WithEvents references to its panels, tabs, labels, text boxes, buttons,
' radio buttons, combo boxes, a check box and a list view. The constructor calls
' InitializeComponent before anything else. Each control field is declared WithEvents, so any
' method that names one of them in a Handles clause is attached to or detached from its events
' whenever that field is assigned. The DesignerGenerated attribute marks the class as belonging to
' the Windows Forms designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both counters are instance fields initialised to zero, so each new form object starts its
    ''' totals from zero rather than carrying them over from an earlier one.
    ''' </summary>
    Dim totalpcs As Integer = 0
    Dim totalCartons As Integer = 0
    ''' <summary>
    ''' tablename has no initializer, so it is Nothing until some code assigns it; string operations
    ''' on it before then would fail.
    ''' </summary>
    Dim tablename As String

    ''' <summary>
    ''' The field holds a ListView.SelectedIndexCollection, which stays tied to the ListView that
    ''' produced it rather than being a fixed copy; it is Nothing until assigned.
    ''' </summary>
    Private indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' index and indexForStockList default to 0, which is also the position of a first list row, so
    ''' the value 0 cannot by itself mean that nothing is selected.
    ''' </summary>
    Private index As Integer
    Private indexForStockList As Integer
    ''' <summary>
    ''' packingno starts as Nothing, like tablename, and has no default value to fall back on.
    ''' </summary>
    Private packingno As String

    ''' <summary>
    ''' This is a public constructor with no parameters, the form the designer needs in order to
    ''' create the class; InitializeComponent runs here before any other code uses the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. WithEvents means
    ''' that reassigning one of these fields moves its Handles-clause handlers to the new control.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtBuyerIfOther As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtConsignee As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtExporter As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtExporterRef As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTermOfPayment As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtKindsOfPackage As System.Windows.Forms.TextBox
    Friend WithEvents txtDescriptionOfGoods As System.Windows.Forms.TextBox
    Friend WithEvents txtMarksNo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents cmbSelectedOrderNo As System.Windows.Forms.ComboBox
    Friend WithEvents rbnSelectedOrderNo As System.Windows.Forms.RadioButton
    Friend WithEvents rdFinishedStock As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents rbnWithoutStock As System.Windows.Forms.RadioButton
    Friend WithEvents rbnRawStock As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtWt As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtGrWt As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBaleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents labTotalNoOfCartons As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents labTotalPcs As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' stocks is the only ListView among these fields, and indexes above is typed as that control's
    ''' selected-index collection.
    ''' </summary>
    Friend WithEvents stocks As System.Windows.Forms.ListView
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents rbpcs As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Every control field above is only a declaration and is Nothing until it is assigned, so code
    ''' that reads one before InitializeComponent has run would throw.
    ''' </summary>
    Friend WithEvents currat As System.Windows.Forms.TextBox
End Class
