' Stand-in for the maker's licence service, which checks a member's pass for a product. The
' service cannot be had here, so every pass is refused.
Public Module PassService

    Public Function Check_Pass(ByVal strProductID1 As String, ByVal strProductID2 As String, ByVal intPassHoushiki As Integer, ByVal strPass As String) As Boolean
        Return False
    End Function

End Module
