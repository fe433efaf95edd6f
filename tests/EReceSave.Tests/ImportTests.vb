Imports System.IO

''' <summary>
''' Checks reading and saving of a claim file: ClaimFolder writes the lines as Shift JIS
''' RECEIPTC.UKE in a new folder, and the settings point DefaultPath at it. cmdRead then fills the
''' header labels, and cmdStart writes patients, insurance, diagnoses and treatments into a database
''' from NewDatabase. Expected rows are read back through Query as pipe-joined columns.
''' </summary>
Public Class ImportTests

    ''' <summary>
    ''' A treatment line: head holds fields 0 to 6, then fields 13 to 43 hold the counts of days 1 to 31
    ''' given as (day, count) pairs.
    ''' </summary>
    Private Shared Function Treat(head As String, ParamArray dayCounts() As Integer) As String
        ' There are 31 slots, indexed by day minus one; days with no pair stay Nothing and
        ' String.Join writes them as empty fields.
        Dim days(30) As String
        For i As Integer = 0 To dayCounts.Length - 1 Step 2
            days(dayCounts(i) - 1) = dayCounts(i + 1).ToString()
        Next
        ' The six commas add empty fields 7 to 12, and the next comma starts field 13; for example
        ' Treat(head, 3, 1, 10, 2) puts "1" in field 15 and "2" in field 22.
        Return head & ",,,,,," & "," & String.Join(",", days)
    End Function

    ' Three patients: the first with HO and KO, the second with HO only, the third with KO only. The
    ' last two end in a comment line, and the third has a diagnosis that has no name.
    Friend Shared ReadOnly ClaimFile() As String = {
        "IR,1,13,1,1234567,,テスト医院,50204,00,0312345678",
        "RE,1,1112,50204,山田太郎,1,3450101,,,,,,,P001",
        "HO,06132013,ア１,123,1,,",
        "KO,12130001,7654321,,",
        "SY,8830417,5020401,1,20568002,,01",
        Treat("SI,11,1,111000110,,288,1", 1, 1),
        Treat("IY,21,1,620000001,3,10,3", 3, 1, 10, 2),
        "CO,,1,810000001,03",
        Treat("TO,40,1,700000001,1,5,1", 3, 1),
        "RE,2,1112,50204,鈴木花子,2,4100202,,,,,,,P002",
        "HO,39131016,,456,1,,",
        "SY,0000999,5020410,,,腰痛の疑い,",
        Treat("SI,11,1,111000110,,288,1", 5, 1),
        "CO,,1,810000001,07",
        "RE,3,1112,50204,佐藤次郎,1,5010505,,,,,,,P003",
        "KO,12130002,1111111,,",
        "SY,8830417,5020401,,,,",
        "SY,9999999,5020415,,,,",
        Treat("SI,11,1,111000110,,288,1", 7, 1),
        "CO,,1,810000001,09"}

    Friend Shared Function ClaimFolder(ParamArray lines() As String) As String
        Dim folder As String = NewFolder()
        File.WriteAllLines(Path.Combine(folder, "RECEIPTC.UKE"), lines, Sjis)
        Return folder
    End Function

    <Fact>
    Public Sub ConfirmShowsTheHeaderOrNothing()
        Dim folder As String = ClaimFolder(ClaimFile)
        WriteIni("[Option]", "DefaultPath=" & folder)
        Dim shown As New List(Of String)
        RunMain(Sub(main)
                    Dim confirm = Sub()
                                      main.cmdRead.PerformClick()
                                      shown.Add(main.lbHospital.Text & "|" & main.lbMonth.Text & "|" & main.lbHoken.Text)
                                  End Sub
                    confirm()
                    ' An IR line alone is enough for the header: a field 1 of 2 shows as 国保 and
                    ' month 50312 as 令和3年12月分, where 1 and 50204 gave 社保 and 令和2年4月分.
                    File.WriteAllLines(Path.Combine(folder, "RECEIPTC.UKE"), {"IR,2,13,1,1234567,,国保医院,50312,00"}, Sjis)
                    confirm()
                    ' Without the IR line, and then with no file at all, the labels are cleared to
                    ' empty rather than keeping the last header.
                    File.WriteAllLines(Path.Combine(folder, "RECEIPTC.UKE"), ClaimFile.Skip(1), Sjis)
                    confirm()
                    File.Delete(Path.Combine(folder, "RECEIPTC.UKE"))
                    confirm()
                End Sub)
        Assert.Equal({"テスト医院|令和2年4月分|社保", "国保医院|令和3年12月分|国保", "||", "||"}, shown)
    End Sub

    <Fact>
    Public Sub StartSavesTheFileAndASecondImportReplacesIt()
        Dim database As String = NewDatabase()
        Query(database, "INSERT INTO 傷病名マスタ VALUES ('8830417','高血圧症');" &
              "INSERT INTO 修飾語マスタ VALUES ('2056','本態性'), ('8002','の疑い');" &
              "INSERT INTO レセ電算マスタ (電算コード,マスタ名称,単位) VALUES ('111000110','初診料','回'), ('620000001','テスト錠','錠'), ('700000001','テスト器材','個');" &
              "INSERT INTO レセ電算マスタ (電算コード,マスタ名称,位置1,桁1) VALUES ('810000001','処方　　日分',3,2)")
        WriteIni("[Option]", "DefaultPath=" & ClaimFolder(ClaimFile), "[Database]", "FileName=" & database)
        Dim counts As New List(Of String)
        RunMain(Sub(main)
                    main.cmdRead.PerformClick()
                    ' The second cmdStart saves the same file again, yet each patient still has
                    ' one set of rows below, so a repeated save replaces the first one instead of
                    ' adding to it.
                    main.cmdStart.PerformClick()
                    counts.Add(main.lbCount.Text)
                    main.cmdStart.PerformClick()
                End Sub, Answer("保存完了", CloseIt), Answer("保存完了", CloseIt))

        Assert.Equal({"3"}, counts)
        Assert.Equal({"P001|山田太郎|男|1970/01/01", "P002|鈴木花子|女|1998/02/02", "P003|佐藤次郎|男|2019/05/05"},
                     Query(database, "SELECT * FROM 患者情報 ORDER BY 患者番号"))
        Assert.Equal({"P001|06132013|ア１|123|12130001|7654321", "P002|39131016||456||", "P003||||12130002|1111111"},
                     Query(database, "SELECT * FROM 患者保険 ORDER BY 患者番号"))
        ' For P001 the field 20568002 is split into modifier codes 2056 and 8002, which wrap the
        ' master name as 本態性高血圧症の疑い. Code 0000999 takes its name from the line's own text, while
        ' 9999999 leaves the name column empty.
        Assert.Equal({"P001|1|2020/04/01|0|本態性高血圧症の疑い|2056|8830417|8002||",
                      "P002|0|2020/04/10|0|腰痛の疑い|0000999||||",
                      "P003|0|2020/04/01|0|高血圧症|8830417||||",
                      "P003|0|2020/04/15|0||9999999||||"},
                     Query(database, "SELECT * FROM 患者病名 ORDER BY 患者番号,開始日"))
        Assert.Equal({"P001|2020/04/01|1|1|111000110|初診料|回|1|06132013|12130001|2",
                      "P001|2020/04/03|2|1|620000001|テスト錠|錠|1|06132013|12130001|2",
                      "P001|2020/04/03|2|2|810000001|処方03日分||1|06132013|12130001|2",
                      "P001|2020/04/03|3|1|700000001|テスト器材|個|1|06132013|12130001|2",
                      "P001|2020/04/10|2|1|620000001|テスト錠|錠|2|06132013|12130001|2",
                      "P001|2020/04/10|2|2|810000001|処方03日分||2|06132013|12130001|2",
                      "P002|2020/04/05|1|1|111000110|初診料|回|1|39131016||2",
                      "P002|2020/04/05|1|2|810000001|処方07日分||1|39131016||2",
                      "P003|2020/04/07|1|1|111000110|初診料|回|1||12130002|2",
                      "P003|2020/04/07|1|2|810000001|処方09日分||1||12130002|2"},
                     Query(database, "SELECT 患者番号,診療日,剤番号,剤内連番,診療行為コード,名称,単位,回数,保険者番号,第1公費負担者番号,入外区分 FROM 患者診療 ORDER BY 患者番号,診療日,剤番号,剤内連番"))
    End Sub
End Class
