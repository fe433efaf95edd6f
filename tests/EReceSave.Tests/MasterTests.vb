Imports System.IO

''' <summary>
''' Imports one master file per menu item through frmGetByomeiMaster and checks the resulting
''' tables. Each Import pairs the dialog's caption with filling in the file name, starting and
''' closing, and then closes the 更新完了 message. The answers are concatenated in the same order as the
''' menu clicks, and 傷病名 is imported twice to test updates.
''' </summary>
Public Class MasterTests

    Private Shared Function Import(caption As String, file As String) As KeyValuePair(Of String, Action(Of Form))()
        Return {Answer(caption, Sub(f)
                                    Dim frm = DirectCast(f, frmGetByomeiMaster)
                                    frm.txtFileName.Text = file
                                    frm.cmdStart.PerformClick()
                                    frm.cmdEnd.PerformClick()
                                End Sub),
                Answer("更新完了", CloseIt)}
    End Function

    Private Shared Function MasterFile(ParamArray lines() As String) As String
        Dim file As String = Path.Combine(NewFolder(), "master.csv")
        System.IO.File.WriteAllLines(file, lines, Sjis)
        Return file
    End Function

    <Fact>
    Public Sub EachMasterUpdateFillsItsTableAndUpdatesChangedRows()
        Dim database As String = NewDatabase()
        WriteIni("[Database]", "FileName=" & database)
        RunMain(Sub(main)
                    ' mnuMasterTensu and mnuMasterKizai open dialogs with the same caption, and
                    ' both write into レセ電算マスタ.
                    For Each item In {main.mnuMasterByomei, main.mnuMasterSyusyoku, main.mnuMasterTensu, main.mnuMasterDrug, main.mnuMasterKizai, main.mnuMasterComment, main.mnuMasterByomei}
                        item.PerformClick()
                    Next
                End Sub,
                Import("傷病名マスタ更新", MasterFile("0,B,8830417,,4,""高血圧症""")).Concat(
                Import("修飾語マスタ更新", MasterFile("0,Z,2056,,3,""本態性""", "0,Z,8002,,3,""の疑い"""))).Concat(
                Import("点数・特定器材マスタ更新", MasterFile("0,S,111000110,3,""初診料"",0,"""",0,0,""回"""))).Concat(
                Import("医薬品マスタ更新", MasterFile("0,Y,620000001,4,""テスト錠"",0,"""",0,0,""錠"""))).Concat(
                Import("点数・特定器材マスタ更新", MasterFile("0,T,700000001,5,""テスト器材"",0,"""",0,0,""個"""))).Concat(
                Import("コメントマスタ更新", MasterFile("0,J,8,10,000001,6,""処方　　日分"",0,"""",3,2,,,,,,"))).Concat(
                Import("傷病名マスタ更新", MasterFile("1,B,8830417,,7,""本態性高血圧症""", "0,B,8840107,,3,""糖尿病"""))).ToArray())

        ' In the second 傷病名 file, a leading 1 replaces the name of the existing code 8830417,
        ' while a leading 0 adds 8840107.
        Assert.Equal({"8830417|本態性高血圧症", "8840107|糖尿病"}, Query(database, "SELECT * FROM 傷病名マスタ ORDER BY 1"))
        Assert.Equal({"2056|本態性", "8002|の疑い"}, Query(database, "SELECT * FROM 修飾語マスタ ORDER BY 1"))
        ' The comment master line joins 8, 10 and 000001 into code 810000001 and keeps position 3
        ' and width 2.
        Assert.Equal({"111000110|初診料|回||||||||", "620000001|テスト錠|錠||||||||", "700000001|テスト器材|個||||||||",
                      "810000001|処方　　日分||3|2||||||"}, Query(database, "SELECT * FROM レセ電算マスタ ORDER BY 1"))
    End Sub
End Class
