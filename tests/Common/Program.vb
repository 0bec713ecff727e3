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
