Option Strict Off
Option Explicit On

''' <summary>
''' Values that frmMain sets before it shows the licence/trial dialog frmKaniPass, and its answer.
''' </summary>
Module basKaniPass
    Public intFreeDay As Integer = 0              '有効期間(日)
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer = 0
    Public strMemberHP As String = ""

    ''' <summary>
    ''' -1: 使用中止, 0: 試用中, 1: 登録済み.
    ''' </summary>
    Public intUserComplet As Integer = -1
End Module
