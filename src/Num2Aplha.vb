Namespace Num2Aplha
    Public Class Num2Alpha
        'Excel column letters of the columns startCol to endCol (1 = A, 27 = AA)
        Public Function Num2Alpha(ByVal startCol As Integer, ByVal endCol As Integer) As List(Of String)
            Dim cols As New List(Of String)
            ' When startCol exceeds endCol the loop never runs and the list is empty; a column of
            ' zero or less yields an empty string.
            For c As Integer = startCol To endCol
                Dim n As Integer = c, s As String = ""
                Do While n > 0
                    ' Subtracting 1 first makes 26 give Z. For 28, (27 Mod 26) = 1 gives B, n
                    ' becomes 1, then A, so the result is AB.
                    s = Chr(65 + (n - 1) Mod 26) & s
                    n = (n - 1) \ 26
                Loop
                cols.Add(s)
            Next
            Return cols
        End Function
    End Class
End Namespace
