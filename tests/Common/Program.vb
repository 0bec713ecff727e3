Namespace Common
    ''' <summary>
    ''' Starts the program as its start does: the main window (its default instance) loads, which
    ''' connects to the database. Tests of every part begin here.
    ''' </summary>
    Public Class ProgramTest
        Public Sub New()
            Dialogs.Answer()
            Dim main = TORVAVIK.My.MyProject.Forms.prntrec
            If Not main.Visible Then main.Show()
            Application.DoEvents()
            ' Each test starts on the connections as the start leaves them, whatever a test before it
            ' left open or switched.
            For Each c In {TORVAVIK.components.mysqlcon, TORVAVIK.components.con, TORVAVIK.components.con1, TORVAVIK.components.con2, TORVAVIK.components.con3, TORVAVIK.components.con4, TORVAVIK.components.con5}
                If c IsNot Nothing AndAlso c.State <> ConnectionState.Closed Then c.Close()
            Next
            TORVAVIK.components.ConnectToDatabase()
        End Sub

        ''' <summary>A suffix of the test's own, which makes its data unique in the shared database.</summary>
        Public Shared Function Key() As String
            Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        End Function

        ''' <summary>The text of the newest export in Common Files\XL_Report whose name starts with prefix, or "".</summary>
        Public Shared Function Report(prefix As String) As String
            Dim dir = IO.Path.Combine(Application.StartupPath, "Common Files", "XL_Report")
            Dim f = New IO.DirectoryInfo(dir).GetFiles(prefix & "*").OrderBy(Function(x) x.LastWriteTimeUtc).LastOrDefault()
            Return If(f Is Nothing, "", IO.File.ReadAllText(f.FullName))
        End Function

        ''' <summary>Shows a form as the program opens it (Show where it uses ShowDialog, so the test can drive it).</summary>
        Public Shared Function Open(Of T As {Form, New})() As T
            Dim f As New T
            f.Show()
            Application.DoEvents()
            Return f
        End Function
    End Class
End Namespace
