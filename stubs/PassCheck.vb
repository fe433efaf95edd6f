' Stand-in for the maker's pass check, which cannot be had. It always refuses: no pass is accepted
' and the program runs only as a trial.
Option Strict On

Module PassCheck

    Public Function Check_Pass(ByVal strProductID1 As String, ByVal strProductID2 As String, ByVal strPass As String, ByVal intPassHoushiki As Integer) As Boolean
        Return False
    End Function
End Module
