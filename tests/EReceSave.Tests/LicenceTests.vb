''' <summary>
''' Opens the licence dialog frmKaniPass directly, with the first start date written into the
''' settings file, and reads intUserComplet after the dialog closes. The assertions expect 0 when
''' the trial is accepted and -1 in every other case.
''' </summary>
Public Class LicenceTests

    ''' <summary>
    ''' Opens the licence dialog with the values frmMain_Load gives it, a first start recorded
    ''' daysAgo, and runs choose on it. Returns intUserComplet.
    ''' </summary>
    Private Function ShowPass(daysAgo As Integer, choose As Action(Of frmKaniPass), ParamArray messages() As String) As Integer
        WriteIni("[Pass]", "FirstDay=" & Date.Today.AddDays(-daysAgo).ToString("yyyy\/MM\/dd"))
        RunUI(Sub()
                  intFreeDay = 30
                  strProductID1 = "9Q"
                  strProductID2 = "RS"
                  Using frmPass As New frmKaniPass
                      frmPass.ShowDialog()
                  End Using
              End Sub,
              {Answer("パスワード登録", Sub(f) choose(DirectCast(f, frmKaniPass)))}.Concat(messages.Select(Function(m) Answer(m, CloseIt))).ToArray())
        Return intUserComplet
    End Function

    <Fact>
    Public Sub TrialRunsForFewerThanTheFreeDays()
        Assert.Equal(0, ShowPass(29, Sub(f) f.cmdTrial.PerformClick()))
        ' With the first start 30 days back and intFreeDay at 30, the trial is refused with the 試用
        ' message, so the trial lasts only while fewer days than intFreeDay have passed.
        Assert.Equal(-1, ShowPass(30, Sub(f)
                                          f.cmdTrial.PerformClick()
                                          f.cmdCancel.PerformClick()
                                      End Sub, "試用"))
    End Sub

    <Fact>
    Public Sub AnyPassIsRefusedAndCancelEndsTheProgram()
        Assert.Equal(-1, ShowPass(0, Sub(f)
                                         f.txtPass.Text = "9QRS-1234"
                                         f.cmdEntry.PerformClick()
                                         f.cmdCancel.PerformClick()
                                     End Sub, "登録"))
        Assert.Equal(-1, ShowPass(0, CloseIt))
    End Sub
End Class
