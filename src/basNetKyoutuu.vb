Option Strict Off
Option Explicit On

Module basNetKyoutuu

    ''' <summary>
    ''' The program's folder, without a trailing "\".
    ''' </summary>
    Public Function Get_AppPath() As String
        Return My.Application.Info.DirectoryPath
    End Function

    Public Function Get_AppPath2() As String
        Return Get_AppPath()
    End Function

    ''' <summary>
    ''' The program's file name without extension.
    ''' </summary>
    Public Function Get_AppExeName2() As String
        Return My.Application.Info.AssemblyName
    End Function

    Public Function Get_CommandLine() As String
        Return Microsoft.VisualBasic.Command()
    End Function

    ''' <summary>
    ''' Returns the chosen folder, or "" when the dialog is cancelled.
    ''' </summary>
    Public Function Get_Forder(ByVal strWTitle As String, ByVal strWPath As String) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = strWTitle
            dlg.SelectedPath = strWPath
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.SelectedPath
            End If
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Returns the chosen file, or "" when the dialog is cancelled.
    ''' </summary>
    Public Function Get_FileName(ByVal strWTitle As String, ByVal strWFile As String) As String
        Using dlg As New OpenFileDialog
            dlg.Title = strWTitle
            dlg.FileName = strWFile
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Converts a claim-file date GYYMMDD (G: 1 明治, 2 大正, 3 昭和, 4 平成, 5 令和). Mode 4 gives
    ''' "令和2年4月" and mode 6 gives "yyyy/MM/dd". A date that cannot be converted gives "".
    ''' </summary>
    Public Function ConvertDate_Receden(ByVal strWDate As String, ByVal intWMode As Integer) As String
        Dim strWGengo() As String = {"明治", "大正", "昭和", "平成", "令和"}
        Dim intWBase() As Integer = {1867, 1911, 1925, 1988, 2018}
        Dim intWGengo, intWYear, intWMonth, intWDay As Integer
        Dim dtWDate As Date

        If strWDate.Length <> 7 OrElse Not Integer.TryParse(strWDate.Substring(0, 1), intWGengo) OrElse intWGengo < 1 OrElse intWGengo > 5 _
            OrElse Not Integer.TryParse(strWDate.Substring(1, 2), intWYear) OrElse Not Integer.TryParse(strWDate.Substring(3, 2), intWMonth) _
            OrElse Not Integer.TryParse(strWDate.Substring(5, 2), intWDay) Then
            Return ""
        End If
        Try
            dtWDate = New Date(intWBase(intWGengo - 1) + intWYear, intWMonth, intWDay)
        Catch ex As ArgumentOutOfRangeException
            Return ""
        End Try

        If intWMode = 4 Then
            Return strWGengo(intWGengo - 1) & intWYear.ToString & "年" & intWMonth.ToString & "月"
        End If
        Return dtWDate.ToString("yyyy\/MM\/dd")
    End Function

    ''' <summary>
    ''' The last day of the month of a "yyyy/MM/dd" date, in the same form.
    ''' </summary>
    Public Function Get_GetumatuDay(ByVal strWDate As String) As String
        Dim dtWDate As Date = Date.ParseExact(strWDate, "yyyy\/MM\/dd", Globalization.CultureInfo.InvariantCulture)
        Return New Date(dtWDate.Year, dtWDate.Month, Date.DaysInMonth(dtWDate.Year, dtWDate.Month)).ToString("yyyy\/MM\/dd")
    End Function

    ''' <summary>
    ''' Appends a dated line to the log file in the program's folder.
    ''' </summary>
    Public Function Log_Write(ByVal strWTitle As String, ByVal strWMessage As String) As Integer
        Try
            System.IO.File.AppendAllText(Get_AppPath() & "\" & Get_AppExeName2() & ".log", _
                Date.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & strWTitle & " " & strWMessage & vbCrLf)
        Catch ex As Exception
            Return -1
        End Try
        Return 0
    End Function
End Module
