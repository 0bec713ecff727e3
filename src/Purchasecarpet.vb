' Declares part of a Windows Forms window: its constructor, a Dispose override and WithEvents
' fields for a combo box, text boxes, check boxes, buttons, labels and list view column headers.
' The constructor builds the controls, and Dispose releases the component container before the
' base form cleans up. Plain fields hold integers, a string and ListView selected-index
' collections as form-level state.
Imports MySql.Data.MySqlClient
Imports dbBR
Imports Microsoft.Reporting.WinForms
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    Dim i As Integer = 0
    Dim CarpetNo As String
    Dim insxx As ListView.SelectedIndexCollection
    Dim indxx As Integer
    Dim indexs As ListView.SelectedIndexCollection
    Dim indx As Integer
    Dim q As Int32 = 0
    Dim ind As Integer

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since it creates and assigns
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, so managed components are released only on an
        ' explicit Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class receive events from whichever control the
    ''' field currently holds.
    ''' </summary>
    Friend WithEvents txtnameid As System.Windows.Forms.ComboBox
    Friend WithEvents txtweight As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtqnt As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtsrno As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Chkopnstk As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtrtlp As System.Windows.Forms.TextBox
End Class
