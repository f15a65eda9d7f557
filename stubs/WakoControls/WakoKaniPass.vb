' Stand-in for the maker's licensing scheme, which these files don't hold: it refuses every pass.
Namespace WakoKaniPass
    Public Class KaniPassCheck
        ' Returns 0 when the pass fits the product; this stand-in always returns -1 (refused).
        Public Shared Function Check_Pass(ByVal strProductID1 As String, ByVal strProductID2 As String, ByVal intPassHoushiki As Integer, ByVal strPass As String) As Integer
            Return -1
        End Function
    End Class
End Namespace
