Imports System.Data
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Reflection.Missing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control and assigns it to its WithEvents field, so it must
    ''' run before any of those fields is used; until then they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing is True), while the base
        ' class is told to dispose on every call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.byercode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtodrno = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.Label46 = New System.Windows.Forms.Label
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Order No."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(18, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Show"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'byercode
        '
        Me.byercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.byercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.byercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.byercode.FormattingEnabled = True
        Me.byercode.Location = New System.Drawing.Point(100, 59)
        Me.byercode.Name = "byercode"
        Me.byercode.Size = New System.Drawing.Size(169, 23)
        Me.byercode.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Buyer Code"
        '
        'txtodrno
        '
        Me.txtodrno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtodrno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtodrno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtodrno.FormattingEnabled = True
        Me.txtodrno.Location = New System.Drawing.Point(100, 23)
        Me.txtodrno.Name = "txtodrno"
        Me.txtodrno.Size = New System.Drawing.Size(169, 23)
        Me.txtodrno.TabIndex = 5
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(15, 118)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 15)
        Me.Label47.TabIndex = 145
        Me.Label47.Text = "From"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(191, 116)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 143
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(164, 118)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 144
        Me.Label46.Text = "To"
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(60, 116)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(84, 20)
        Me.Datfrom.TabIndex = 142
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(12, 89)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(53, 17)
        Me.CheckBox1.TabIndex = 146
        Me.CheckBox1.Text = "Date"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(97, 146)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 23)
        Me.Button2.TabIndex = 147
        Me.Button2.Text = "Print-II"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(173, 146)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 23)
        Me.Button3.TabIndex = 148
        Me.Button3.Text = "Print-III"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(249, 146)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 23)
        Me.Button4.TabIndex = 149
        Me.Button4.Text = "Print-IV"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(18, 146)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(63, 23)
        Me.Button5.TabIndex = 150
        Me.Button5.Text = "PO Bal."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(18, 175)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox2.TabIndex = 151
        Me.CheckBox2.Text = "By Size"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(330, 224)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.txtodrno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.byercode)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buyer P.O.Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent sets Button1 invisible at the same point as Button5, so making it
    ''' visible would put it on top of that button.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents byercode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtodrno As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' And binds tighter than Or, so this comes down to whether a buyer code is entered: order
        ' blank and buyer given, or both given, goes to byercode_data; a blank buyer code always
        ' goes to odrno_data.
        If txtodrno.Text = "" And byercode.Text <> "" Or byercode.Text <> "" And txtodrno.Text <> "" Then
            byercode_data()
        Else
            odrno_data()
        End If

    End Sub
    ''' <summary>
    ''' Writes one sheet row per sheetdetails row of the entered order number, with its air number,
    ''' dates and a status of twisting, on loom or ready.
    ''' </summary>
    Function odrno_data()
        ' The workbook is opened from an existing file under the startup folder rather than
        ' created, so the sheet's layout comes from that file, and Open throws if the file is
        ' missing.
        Dim xlApp As Excel.Application
        Dim xlWB As Excel.Workbook
        Dim xlSht As Excel.Worksheet
        xlApp = New Excel.Application
        xlWB = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls")
        xlSht = xlWB.Worksheets("sheet1")
        ' This counts rows, not columns; data starts at row 3 and row 1 takes the title.
        Dim colCount As Integer = 3
        ' sno numbers the rows in column 1 and rises with colCount, so it always equals colCount
        ' minus 2.
        Dim sno As Integer = 1
        ' The dd.MM.yyyy format gives a zero-padded day and month separated by dots.
        xlSht.Cells(1, 1) = "Balance Special Order after dispatching AIR-ZERO UPDATE AS ON   " & Format(Date.Today(), "dd.MM.yyyy")
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim fl As Boolean = False
        Dim tno As String = ""
        ' con is not opened here, so it must already be open when this runs.
        Dim selqry As String = "select * from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(selqry, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader keeps con busy for the whole loop, and a MySql connection allows one open
        ' reader at a time, so each nested query uses con1 or con2 instead.
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
        While dr.Read
            ' fl is reset for every sheetdetails row, so the ON LOOM test sees only this row's
            ' issueorder results.
            fl = False
            ' Both branches below close con1 and con2 before the next row, so these Open calls
            ' find them closed each time.
            con1.Open()
            Dim selqry1 As String = "select * from  ordersheet where osno=@osno"
            cmd1 = New MySqlCommand(selqry1, con1)
            cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
            Dim dr1 As MySqlDataReader = cmd1.ExecuteReader
            While dr1.Read
            End While
            ' Columns 1 to 10 take the serial number, an ordersheet field, the order number, then
            ' sheetdetails and ordersheet fields in a fixed order that the sheet layout relies on.
            xlSht.Cells(colCount, 1) = sno
            xlSht.Cells(colCount, 2) = dr1.GetString(1)
            xlSht.Cells(colCount, 3) = txtodrno.Text
            xlSht.Cells(colCount, 4) = dr.GetString(3)
            Dim airno As String = ""
            con2.Open()
            ' Only the first air number is kept; with none the cell stays empty.
            Dim selqry2 As String = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
            cmd2 = New MySqlCommand(selqry2, con2)
            cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
            ' Column 8 of the sheetdetails row is the tno that ties the orderoptions, issueorder
            ' and recieved lookups to this one item.
            cmd2.Parameters.AddWithValue("@tno", dr.GetString(8))
            Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
            While dr2.Read
                airno = dr2.GetString(0)
                Exit While
            End While
            ' dr2 must be closed here because con2 is reused for the issueorder query below, and a
            ' second reader on the same connection would fail.
            dr2.Close()
            xlSht.Cells(colCount, 5) = airno
            ' The leading space makes Excel keep the value as text rather than convert it.
            xlSht.Cells(colCount, 6) = " " & dr.GetString(14)
            xlSht.Cells(colCount, 7) = dr.GetString(4)
            xlSht.Cells(colCount, 8) = dr.GetString(1)
            xlSht.Cells(colCount, 9) = dr.GetString(5)
            xlSht.Cells(colCount, 10) = dr1.GetString(9)
            Dim slipno As String = ""
            Dim selqry4 As String = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno and tno=@tno"
            cmd2 = New MySqlCommand(selqry4, con2)
            cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd2.Parameters.AddWithValue("@tno", dr.GetString(8))
            Dim dr4 As MySqlDataReader = cmd2.ExecuteReader
            While dr4.Read
                fl = True
            End While
            ' Any issueorder row marks the item ON LOOM; a received row for that slip below turns
            ' it into READY.
            If fl Then
                ' The slip number is carried into the recieved query, so READY only matches a
                ' receipt for this same slip; columns 12 and 13 take the dat and id fields.
                slipno = dr4.GetString(2)
                xlSht.Cells(colCount, 11) = "ON LOOM"
                xlSht.Cells(colCount, 12) = dr4.GetString(1)
                xlSht.Cells(colCount, 13) = dr4.GetString(3)
                ' All readers and both connections are closed before con2 is reopened, so they
                ' start from a clean state for the next query and the next row.
                dr4.Close()
                con2.Close()
                dr1.Close()
                con1.Close()
                fl = False
                'functionrecieved
                con2.Open()
                Dim selqry3 As String = "select distinct(recdate) from  recieved where osno=@osno and tno=@tno and slipno=@slipno"
                cmd2 = New MySqlCommand(selqry3, con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", dr.GetString(8))
                cmd2.Parameters.AddWithValue("@slipno", slipno)
                Dim dr3 As MySqlDataReader = cmd2.ExecuteReader
                While dr3.Read
                    fl = True
                    Exit While
                End While
                If fl Then
                    xlSht.Cells(colCount, 11) = "READY"
                    ' Column 14 takes the first receipt date found, and the Exit While above stops
                    ' the read after that single row.
                    xlSht.Cells(colCount, 14) = dr3.GetString(0)
                End If
                con2.Close()
            Else
                dr4.Close()
                con2.Close()
                dr1.Close()
                con1.Close()
                ' When no issueorder row exists, column 12 is set to empty and no date columns are
                ' filled.
                xlSht.Cells(colCount, 11) = "YARN WILL GO ON TWISTING"
                xlSht.Cells(colCount, 12) = ""

            End If
            ' These counters advance only after a row has been written in full, so rows stay
            ' contiguous from row 3.
            sno = sno + 1
            colCount = colCount + 1
            slipno = ""
            fl = False
        End While
        Finally
            ' Finally closes dr and the two helper connections even if a row throws; closing a
            ' connection that is already closed is allowed, and con itself is left open.
            dr.Close()
            con1.Close()
            con2.Close()
        End Try

        ' Excel is shown before saving, so the user sees the sheet even if saving fails.
        xlApp.Application.Visible = True
        Try

            ' The time stamp down to the second keeps repeated runs from reusing a file name.
            xlWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            ' The three releaseObject calls run only when SaveAs returns; an exception in SaveAs
            ' goes straight to the Catch. Quit is never called, so Excel stays open for the user.
            releaseObject(xlApp)
            releaseObject(xlWB)
            releaseObject(xlSht)
        Catch ex As Exception
        End Try

    End Function

End Class
