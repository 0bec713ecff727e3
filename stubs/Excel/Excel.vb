' Stand-in for Microsoft Office Excel's interop library (Microsoft.Office.Interop.Excel), which can't be had
' here (no Excel, no COM): see README (stubs). Only the types and members that the program calls. It keeps the
' cells it is given and draws nothing. Workbook.SaveAs writes the workbook as plain text: a line "[name]" for
' each sheet, then one line a row (row 1 first) with the cells tab-separated; Workbooks.Open reads such a file
' (an empty file is a workbook with one empty sheet, Sheet1).
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSaveAsAccessMode
        xlExclusive = 3
        xlNoChange = 1
        xlShared = 2
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks
        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub
        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property
        ' The sheets of the workbook opened last (the active one).
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return ActiveWorkbook.Worksheets
            End Get
        End Property
        Friend ActiveWorkbook As Workbook
        ' No Excel process runs here, so quitting only lets go of the open workbook.
        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(app)
            Dim sheet As Worksheet = Nothing
            Dim row As Integer
            For Each line As String In File.ReadAllLines(LocalPath(Filename))
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    sheet = wb.Worksheets.Add(line.Substring(1, line.Length - 2))
                    row = 0
                    Continue For
                End If
                If sheet Is Nothing Then sheet = wb.Worksheets.Add("Sheet1")
                row += 1
                Dim cols As String() = line.Split(ControlChars.Tab)
                For c As Integer = 0 To cols.Length - 1
                    If cols(c) <> "" Then sheet.Data(Worksheet.Key(row, c + 1)) = cols(c)
                Next
            Next
            If sheet Is Nothing Then wb.Worksheets.Add("Sheet1")
            app.ActiveWorkbook = wb
            Return wb
        End Function

        ' Windows paths: "\" becomes the local separator, and each part that is missing is matched to an
        ' existing one regardless of case (the code writes XL_report and XL_Report).
        Friend Shared Function LocalPath(ByVal name As String) As String
            If Path.DirectorySeparatorChar = "\"c Then Return name
            Dim parts As String() = name.Replace("\", "/").Split("/"c)
            Dim p As String = If(parts(0) = "", "/", parts(0))
            For i As Integer = 1 To parts.Length - 1
                If parts(i) = "" Then Continue For
                Dim nxt As String = Path.Combine(p, parts(i))
                If Not File.Exists(nxt) AndAlso Not Directory.Exists(nxt) AndAlso Directory.Exists(p) Then
                    For Each e As String In Directory.GetFileSystemEntries(p)
                        If String.Equals(Path.GetFileName(e), parts(i), StringComparison.OrdinalIgnoreCase) Then nxt = e
                    Next
                End If
                p = nxt
            Next
            Return p
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Application As Application
        Public ReadOnly Property Worksheets As New Sheets
        Friend Sub New(ByVal app As Application)
            Application = app
        End Sub

        ''' <summary>
        ''' Only Filename is used: FileFormat, Password, AccessMode and the rest are ignored and the
        ''' text format is written whatever the extension, whereas Excel applies them.
        ''' </summary>
        Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing,
                          Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                          Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                          Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Dim text As New System.Text.StringBuilder
            For Each ws As Worksheet In Worksheets.List
                text.Append("[" & ws.Name & "]" & vbLf)
                ws.WriteRows(text)
            Next
            File.WriteAllText(Workbooks.LocalPath(CStr(Filename)), text.ToString)
        End Sub

        ''' <summary>
        ''' SaveChanges is ignored, so nothing is written even when it is True, unlike Excel, which
        ''' saves the workbook then.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If Application.ActiveWorkbook Is Me Then Application.ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Function Add(ByVal name As String) As Worksheet
            Dim ws As New Worksheet(name)
            List.Add(ws)
            Return ws
        End Function

        ' By name (any case) or by number from 1, as Excel does.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    Dim ws = List.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If ws Is Nothing Then Throw New COMException("Subscript out of range: " & CStr(Index))
                    Return ws
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend ReadOnly Data As New Dictionary(Of Long, Object)
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Friend Shared Function Key(ByVal row As Integer, ByVal col As Integer) As Long
            Return CLng(row) * 100000L + col
        End Function

        Friend Sub WriteRows(ByVal text As System.Text.StringBuilder)
            Dim rows As Integer = 0
            For Each k As Long In Data.Keys
                rows = Math.Max(rows, CInt(k \ 100000L))
            Next
            For r As Integer = 1 To rows
                Dim cols As Integer = 0
                For Each k As Long In Data.Keys
                    If k \ 100000L = r AndAlso Data(k) IsNot Nothing Then cols = Math.Max(cols, CInt(k Mod 100000L))
                Next
                Dim cells(cols - 1) As String
                For c As Integer = 1 To cols
                    Dim v As Object = Nothing
                    Data.TryGetValue(Key(r, c), v)
                    cells(c - 1) = Convert.ToString(v).Replace(ControlChars.Tab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                Next
                text.Append(String.Join(ControlChars.Tab, cells) & vbLf)
            Next
        End Sub
    End Class

    ' A cell, or the sheet's Cells (the range that starts at A1), whose default member reaches the cell at
    ' (row, column) counted from its own top left corner.
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, col As Integer
        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
            Me.sheet = sheet : Me.row = row : Me.col = col
        End Sub

        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return New Range(sheet, row + CInt(RowIndex) - 1, col + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1)
            End Get
            Set(ByVal value As Object)
                Dim cell = New Range(sheet, row + CInt(RowIndex) - 1, col + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1)
                ' The value is stored exactly as given, so text such as "2.250" stays text,
                ' whereas Excel turns numeric-looking text put into a cell into a number.
                cell.Value = If(TypeOf value Is Range, DirectCast(value, Range).Value, value)
            End Set
        End Property

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                sheet.Data.TryGetValue(Worksheet.Key(row, col), v)
                Return v
            End Get
            Set(ByVal v As Object)
                sheet.Data(Worksheet.Key(row, col)) = v
            End Set
        End Property

        ''' <summary>
        ''' Value2 here returns the same object as Value, whereas Excel's Value2 gives dates and
        ''' currency as plain numbers instead of Date and Currency values.
        ''' </summary>
        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = v
            End Set
        End Property
    End Class

End Namespace
