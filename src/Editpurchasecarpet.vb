' Partial declaration of a Windows Form that edits carpet purchases, holding its WithEvents
' control fields and a list-view selection state shared with the rest of the class. The
' constructor calls InitializeComponent, and Dispose releases the component container before base
' cleanup.
Imports MySql.Data.MySqlClient
Imports System.IO.StreamWriter
Imports Microsoft.Office
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Txtamt As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtnewnam As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtrtlp As System.Windows.Forms.TextBox
    Friend WithEvents txtrtcut As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtlup As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Class-level Dim makes these private fields visible to every method of the partial class; ind
    ''' starts at zero.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    Dim ind As Integer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, so the check avoids a null reference when disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub
End Class
