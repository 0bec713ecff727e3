Imports MySql.Data.MySqlClient
Imports TORVAVIK.CDatabase

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'variable for logic
    Private listBaleNo As New List(Of String)
    Private listQnty As New List(Of String)
    Private strsz As New List(Of String)
    Private chk_found As Boolean = False
    Private cno_exst As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only on explicit disposal, since components stays Nothing when the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
