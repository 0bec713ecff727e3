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

        ''' <summary>Shows a form as the program opens it (Show where it uses ShowDialog, so the test can drive it).</summary>
        Public Shared Function Open(Of T As {Form, New})() As T
            Dim f As New T
            f.Show()
            Application.DoEvents()
            Return f
        End Function
    End Class
End Namespace
