Imports System.Text

''' <summary>
''' Licence and trial dialog that shows how many trial days remain and leaves the user's choice in
''' intUserComplet, which the caller reads after the dialog closes. Load first resets that answer to
''' -1. It then works out intNokoriDay from intFreeDay and the days already used, which
''' Get_ShiyouNissu takes from the Pass section of the INI file. cmdEntry sets 1 only when
''' Check_Pass accepts the typed pass, and cmdTrial sets 0 only while days remain. cmdCancel or any
''' other close leaves -1.
''' </summary>
Public Class frmKaniPass

    Private intNokoriDay As Integer

    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Closing the dialog without a choice ends the program.
        intUserComplet = -1
        lbProduct.Text = strProductID1 & "-" & strProductID2
        lbMemberHP.Text = strMemberHP

        ' With intFreeDay 30 and 12 days used, 18 remain; from day 30 on, the count is 0 or below
        ' and the trial is shown as over.
        intNokoriDay = intFreeDay - Get_ShiyouNissu()
        If intNokoriDay > 0 Then
            lbNokori.Text = "残り " & intNokoriDay.ToString & " 日"
        Else
            lbNokori.Text = "試用期間は終了しました"
        End If
    End Sub

    ''' <summary>
    ''' Days since the first start, which the first start records in the INI file. A record that
    ''' cannot be read counts as the whole trial period.
    ''' </summary>
    Private Function Get_ShiyouNissu() As Integer
        Dim bfStr As New StringBuilder
        Dim dtWFirstDay As Date
        bfStr.Capacity = 256

        GetPrivateProfileString("Pass", "FirstDay", "", bfStr, bfStr.Capacity, Get_IniFileName())
        If bfStr.Length = 0 Then
            ' The first call records today, so this start counts as day 0 and later starts count
            ' from it.
            WritePrivateProfileString("Pass", "FirstDay", Date.Today.ToString("yyyy\/MM\/dd"), Get_IniFileName())
            Return 0
        End If
        If Not Date.TryParseExact(bfStr.ToString, "yyyy\/MM\/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtWFirstDay) Then
            Return intFreeDay
        End If
        Return (Date.Today - dtWFirstDay).Days
    End Function

    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        If Check_Pass(strProductID1, strProductID2, txtPass.Text, intPassHoushiki) Then
            intUserComplet = 1
            Me.Close()
        Else
            MessageBox.Show("パスワードが違います。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        If intNokoriDay <= 0 Then
            MessageBox.Show("試用期間(" & intFreeDay.ToString & "日)は終了しました。", "試用", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        intUserComplet = -1
        Me.Close()
    End Sub
End Class
