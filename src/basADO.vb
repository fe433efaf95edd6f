Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Data.SqlServerCe

Module basADO

    ''' <summary>
    ''' The database file, read by Get_SysADO and written back by Put_SysADO.
    ''' </summary>
    Public strDBFilename As String = ""
    Public strConnectionString As String = ""

    ' The first connection runs statements; the second runs queries and keeps the last reader.
    Public sqlConn As SqlCeConnection
    Public sqlConn2 As SqlCeConnection
    Public sqlDataRdr2 As SqlCeDataReader

    ''' <summary>
    ''' The program's settings file: an INI file named after the executable, in the application
    ''' folder.
    ''' </summary>
    Public Function Get_IniFileName() As String
        Dim strWPath As String = basNetKyoutuu.Get_AppPath2
        If Not strWPath.EndsWith("\") Then
            strWPath = strWPath & "\"
        End If
        Return strWPath & basNetKyoutuu.Get_AppExeName2 & ".ini"
    End Function

    Public Function Get_SysADO() As Integer
        Dim bfStr As New StringBuilder
        bfStr.Capacity = 256

        GetPrivateProfileString("Database", "FileName", "", bfStr, bfStr.Capacity, Get_IniFileName())
        strDBFilename = bfStr.ToString
        Return 0
    End Function

    Public Function Put_SysADO() As Integer
        WritePrivateProfileString("Database", "FileName", strDBFilename, Get_IniFileName())
        Return 0
    End Function

    Public Function Create_Connection() As String
        Return "Data Source=" & strDBFilename
    End Function

    Public Function DB_Open_SQL() As Integer
        Return Open_Connection(sqlConn)
    End Function

    Public Function DB_Open_SQL2() As Integer
        Return Open_Connection(sqlConn2)
    End Function

    ''' <summary>
    ''' Closes the connection if it is open and opens it again on strConnectionString. Returns 0, or
    ''' -1 on an error, which is logged.
    ''' </summary>
    Private Function Open_Connection(ByRef sqlWConn As SqlCeConnection) As Integer
        Try
            If sqlWConn IsNot Nothing Then
                sqlWConn.Close()
            End If
            sqlWConn = New SqlCeConnection(strConnectionString)
            sqlWConn.Open()
        Catch ex As Exception
            sqlWConn = Nothing
            Log_Write("エラー:DB_Open_SQL", ex.Message)
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs a statement on the first connection, with objWParam as @p0, @p1 and so on. Returns the
    ''' rows it changed, or -1 on an error, which is logged.
    ''' </summary>
    Public Function Execute_Query(ByVal strSQL As String, ByVal intMode As Integer, ByVal ParamArray objWParam() As Object) As Integer
        Try
            Using sqlCmd As New SqlCeCommand(strSQL, sqlConn)
                For intWK As Integer = 0 To objWParam.Length - 1
                    sqlCmd.Parameters.AddWithValue("@p" & intWK.ToString, objWParam(intWK))
                Next
                Return sqlCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Log_Write("エラー:Execute_Query", strSQL & " " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs a query on the second connection and leaves its reader in sqlDataRdr2, closing the
    ''' previous one. Returns 0, or -1 on an error, which is logged and leaves sqlDataRdr2 Nothing.
    ''' </summary>
    Public Function Execute_Query2(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        If sqlDataRdr2 IsNot Nothing Then
            sqlDataRdr2.Close()
            sqlDataRdr2 = Nothing
        End If
        Try
            Using sqlCmd As New SqlCeCommand(strSQL, sqlConn2)
                sqlDataRdr2 = sqlCmd.ExecuteReader()
            End Using
        Catch ex As Exception
            Log_Write("エラー:Execute_Query2", strSQL & " " & ex.Message)
            Return -1
        End Try
        Return 0
    End Function
End Module
