' Main window of a receipt-data tool: loading runs the pass dialog, loads system settings and
' builds the database connection string, then shows the save option as a label. The read button
' parses the head of RECEIPTC.UKE into insurance type, hospital and month labels. The start button
' processes the same file, but only after a read has filled the hospital label. Menus open modal
' option, master and help forms that share one pattern.
Imports System.IO

Public Class frmMain

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Labels are cleared first, so if the file head is empty the hospital label stays empty and
    ''' cmdStart_Click does nothing. The head is split on commas: a first field of "1" shows 社保, any
    ''' other value shows 国保, and the second field is shown as the hospital.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead.Click
        Dim strMonth, strText As String
        Dim strData() As String

        strMonth = ""
        lbHoken.Text = ""
        lbHospital.Text = ""
        lbMonth.Text = ""

        strText = Get_File_Head(strDefaultPath + "\" + "RECEIPTC.UKE")

        If strText.Length > 0 Then
            strData = strText.Split(","c)
            If strData.Length > 0 Then
                If strData(0) = "1" Then
                    lbHoken.Text = "社保"
                Else
                    lbHoken.Text = "国保"
                End If
                lbHospital.Text = strData(1)
                ' The month is used only when the third field has exactly 5 characters. For
                ' example, "12345" becomes "1234501", is converted with mode 4, and gets "分"
                ' appended. lbCount resets to "0" only in this branch; other lengths leave the
                ' month empty and the count unchanged.
                If strData(2).Length = 5 Then
                    strMonth = ConvertDate_Receden(strData(2) & "01", 4) & "分"
                    lbMonth.Text = strMonth
                    lbCount.Text = "0"
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' This relies on cmdRead_Click having filled lbHospital. The result of Put_File_Data is stored
    ''' but not examined.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim intReturn As Integer

        If lbHospital.Text.Length = 0 Then
            Exit Sub
        End If

        intReturn = Put_File_Data(strDefaultPath + "\RECEIPTC.UKE")

    End Sub

    ''' <summary>
    ''' Everything runs inside one Try, so a failure at any step skips the remaining setup and only
    ''' shows a message box; the form still opens.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intReturn As Integer
        Dim strPara As String = ""
        Dim frmPass As frmKaniPass
        Try

        'BASICの処理はここから始まります

        intFreeDay = 30							'有効期間
        strProductID1 = "9Q"
        strProductID2 = "RS"
        intPassHoushiki = 1

        lbOption.Text = ""
        strMemberHP = "http://www.vendor-site.example/pass/member_erece_save.htm"

        ' The pass dialog runs modally before any settings are loaded, and the intUserComplet
        ' checks below depend on the state it leaves.
        frmPass = New frmKaniPass
        frmPass.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frmPass.ShowDialog(Me)

        frmPass.Dispose()

#If DEBUG Then
        ' Only in debug builds, a command-line argument equal to "Debug55" after trimming sets
        ' intUserComplet to 1.
        strPara = Get_CommandLine()
        If strPara.Length > 0 Then
            If strPara.Trim = "Debug55" Then
                intUserComplet = 1
            End If
        End If
#End If

        ' End stops the whole application at once, so no settings load and the form never appears.
        If intUserComplet = -1 Then
            'ユーザが使用中止した
            End
        End If

        If intUserComplet = 0 Then
            'ユーザは試用中を選択した
            Me.Text = Me.Text + "  " + "(試用中)"
        End If

        ' Create_Connection is called only if strDBFilename is non-empty after these two loads, so
        ' they must run first.
        intReturn = Get_Sys()
        intReturn = Get_SysADO()
        If strDBFilename.Length > 0 Then
            strConnectionString = Create_Connection()
        End If

        ' The manual menu is enabled only if manual.pdf is found under Get_AppPath, while
        ' mnuHelpManual_Click opens it under Get_AppPath2.
        If File.Exists(Get_AppPath() + "\" + "manual.pdf") = True Then ' ファイルが存在する場合
            mnuHelpManual.Enabled = True
        Else
            mnuHelpManual.Enabled = False
        End If

        ' Values 1 to 4 choose the text; any other value leaves lbOption empty, as it was cleared
        ' earlier.
        If intSaveDataFlag = 1 Then
            lbOption.Text = _
                "診療行為は、全データを保存"
        ElseIf intSaveDataFlag = 2 Then
            lbOption.Text = _
                "診療行為は、手術データのみを保存"
        ElseIf intSaveDataFlag = 3 Then
            lbOption.Text = _
                "診療行為は、検査データのみを保存"
        ElseIf intSaveDataFlag = 4 Then
            lbOption.Text = _
                "診療行為は、検査と手術データを保存"
        End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Like the other menu dialogs below, this form is modal with the main form as owner and hidden
    ''' from the taskbar. It is disposed explicitly because a form closed after ShowDialog is not
    ''' disposed automatically.
    ''' </summary>
    Private Sub mnuToolDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolDB.Click
        Dim frmOption As frmOptionDB3
        frmOption = New frmOptionDB3
        frmOption.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frmOption.ShowDialog(Me)

        frmOption.Dispose()
    End Sub

    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        Dim frmOption As frmOption
        frmOption = New frmOption
        frmOption.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frmOption.ShowDialog(Me)

        frmOption.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Process.Start opens the PDF with the program associated with that file type in the
        ' shell.
        System.Diagnostics.Process.Start(Get_AppPath2() + "\" + "manual.pdf")
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frm As frmAbout2
        frm = New frmAbout2
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Each master menu item opens its own form modally and disposes it after it closes.
    ''' </summary>
    Private Sub mnuMasterByomei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterByomei.Click
        Dim frm As frmGetByomeiMaster
        frm = New frmGetByomeiMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub


    Private Sub mnuMasterDrug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterDrug.Click
        Dim frm As frmGetDrugMaster
        frm = New frmGetDrugMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

    Private Sub mnuMasterSyusyoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterSyusyoku.Click
        Dim frm As frmGetSyusyokuMaster
        frm = New frmGetSyusyokuMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

    Private Sub mnuMasterTensu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterTensu.Click
        Dim frm As frmGetTensuMaster
        frm = New frmGetTensuMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

    Private Sub mnuMasterKizai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterKizai.Click
        Dim frm As frmGetTensuMaster
        frm = New frmGetTensuMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

    Private Sub mnuMasterComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMasterComment.Click
        Dim frm As frmGetCommentMaster
        frm = New frmGetCommentMaster
        frm.ShowInTaskbar = False
        'メインフォームを親とするモーダルダイアログ
        frm.ShowDialog(Me)

        frm.Dispose()

    End Sub

End Class
