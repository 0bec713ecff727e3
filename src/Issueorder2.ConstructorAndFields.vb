' Builds the Issueorder2 form, releases its designer components on disposal, and holds form-level
' lists, flags and counters that keep their values between calls.
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the designer's component container only on an explicit Dispose, not from a
        ' finalizer, and only if one was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim i As Integer = 0
    Dim sizeL As New List(Of String)
    ''' <summary>
    ''' With As New, each name gets its own new list, so these two never share one instance.
    ''' </summary>
    Dim gloQltyL, gloDesignL As New List(Of String)
    Dim listQnty As New List(Of Integer)
    Dim isSlipNo As Boolean = False
    Dim osno As String = ""
    Dim cno_exst As Integer = 0
    Dim pre_CarpetNo As String = ""
    Dim gloCol, length As New List(Of String)
    Dim ig As Integer = 0
End Class
