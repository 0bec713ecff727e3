' Declares the controls and class-level state of a Windows Forms form: text boxes, combo boxes,
' date pickers, buttons, a panel and a check box, each held in a WithEvents field so that Handles
' clauses can attach event handlers to it. Below the controls are working fields: two-dimensional
' arrays, list-view index holders, and string, integer and Boolean values, each starting at its
' type's default. The MySQL client namespace is imported so its types can be named without
' qualification.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.Num2Ltr
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Issueorder2
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Designer-owned container for non-visual components of the form.
  ''' </summary>
  Private components As System.ComponentModel.IContainer
  Friend WithEvents txtratt As System.Windows.Forms.TextBox
  Friend WithEvents Label51 As System.Windows.Forms.Label
  Friend WithEvents txtweight As System.Windows.Forms.TextBox
  Friend WithEvents Label52 As System.Windows.Forms.Label
  Friend WithEvents strtbal As System.Windows.Forms.TextBox
  Friend WithEvents Label53 As System.Windows.Forms.Label
  Friend WithEvents txtqunt As System.Windows.Forms.TextBox
  Friend WithEvents Label54 As System.Windows.Forms.Label
  Friend WithEvents txtremarks As System.Windows.Forms.TextBox
  Friend WithEvents Label47 As System.Windows.Forms.Label
  Friend WithEvents txtshape As System.Windows.Forms.ComboBox
  Friend WithEvents Label41 As System.Windows.Forms.Label
  Friend WithEvents txtcolor As System.Windows.Forms.ComboBox
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents txtdesign As System.Windows.Forms.ComboBox
  Friend WithEvents Label44 As System.Windows.Forms.Label
  Friend WithEvents txtquality As System.Windows.Forms.ComboBox
  Friend WithEvents Label45 As System.Windows.Forms.Label
  Friend WithEvents txtsize As System.Windows.Forms.ComboBox
  Friend WithEvents Label46 As System.Windows.Forms.Label
  Friend WithEvents cmbprodmangr As System.Windows.Forms.ComboBox
  Friend WithEvents Label39 As System.Windows.Forms.Label
  Friend WithEvents txtbuyercode As System.Windows.Forms.ComboBox
  Friend WithEvents Label40 As System.Windows.Forms.Label
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents ocomp As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label36 As System.Windows.Forms.Label
  Friend WithEvents ostart As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label37 As System.Windows.Forms.Label
  Friend WithEvents txtdd As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label38 As System.Windows.Forms.Label
  Friend WithEvents txtdate As System.Windows.Forms.DateTimePicker
  Friend WithEvents btnsav As System.Windows.Forms.Button
  Friend WithEvents Button17 As System.Windows.Forms.Button
  Friend WithEvents Panel24 As System.Windows.Forms.Panel
  Friend WithEvents Label43 As System.Windows.Forms.Label
  Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox

  ''' <summary>
  ''' Has no bounds until it is sized with ReDim, so indexing it before then throws a
  ''' NullReferenceException.
  ''' </summary>
  Dim matArr1(,) As String
  ''' <summary>
  ''' Even after the array is sized, each element is Nothing until a List(Of String) is assigned to
  ''' it.
  ''' </summary>
  Dim matList(,) As List(Of String)
  ''' <summary>
  ''' Both z and len are Integer and start at 0; Dim at class level makes them Private.
  ''' </summary>
  Dim z, len As Integer
  Dim quality, design, color As String
  Dim indexGucchi As Integer
  Private listFirstBale As Integer
  Private tnoVar As String
  ''' <summary>
  ''' Starts as False until it is set.
  ''' </summary>
  Private accSlipNo As Boolean
  Private memberIndex As Integer
  Dim char_firstBal As String
  Dim int_firstBal As Integer
  Dim char_secondBal As String
  Dim int_secondBal As Integer
  Private firstBal As String
  Private secondBal As String
  Dim index As Integer
  Dim ind As Integer
  ''' <summary>
  ''' Holds a ListView's selected indices and is Nothing until it is assigned.
  ''' </summary>
  Dim indexes As ListView.SelectedIndexCollection
  Dim indx As ListView.SelectedIndexCollection
  Private qunt As String
  ''' <summary>
  ''' Both stbale and enbale are String and start as Nothing.
  ''' </summary>
  Private stbale, enbale As String
  Dim ArrUP(,) As String
  Private nextbale As String
  ''' <summary>
  ''' Integer, so it starts at 0, unlike the String qunt field.
  ''' </summary>
  Private strqnty As Integer
  Dim strlc As String
  Dim STORE_LC As String

End Class
