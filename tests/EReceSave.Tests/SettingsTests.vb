Imports System.IO

''' <summary>
''' Checks that the Option and database dialogs write their choices to the settings file and globals
''' only when saved. Each test clicks a menu twice: the first dialog saves, and the second makes a
''' change and leaves through Button1. A later run then shows which values survived.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub OptionKeepsTheFolderAndWhatToSaveUntilCancelled()
        WriteIni("[Option]", "DefaultPath=/old", "SaveData=2")
        Dim optionText As New List(Of String)
        RunMain(Sub(main)
                    optionText.Add(main.lbOption.Text)
                    main.mnuToolOption.PerformClick()
                    main.mnuToolOption.PerformClick()
                End Sub,
                Answer("オプション", Sub(f)
                                         Dim frm = DirectCast(f, frmOption)
                                         frm.cmdSansyo.PerformClick()
                                         ' Choosing optData1 replaces SaveData=2 (手術データのみ) with 1
                                         ' (全データ), as the label texts read in the two separate
                                         ' runs show.
                                         frm.optData1.Checked = True
                                         frm.cmdSave.PerformClick()
                                     End Sub),
                Answer("Browse For Folder", Sub(f) Press(f, "OK")),
                Answer("オプション", Sub(f)
                                         Dim frm = DirectCast(f, frmOption)
                                         frm.txtForderName.Text = "/elsewhere"
                                         frm.Button1.PerformClick()
                                     End Sub))
        RunMain(Sub(main) optionText.Add(main.lbOption.Text))

        Assert.Equal({"診療行為は、手術データのみを保存", "診療行為は、全データを保存"}, optionText)
        Assert.Equal(Get_AppPath(), strDefaultPath)
        ' Take(3) checks only the [Option] section at the top of the file, where "/elsewhere" from
        ' the second dialog must not appear.
        Assert.Equal({"[Option]", "DefaultPath=" & Get_AppPath(), "SaveData=1"}, File.ReadAllLines(Get_IniFileName()).Take(3))
    End Sub

    <Fact>
    Public Sub DatabaseChosenInSettingsIsTheOneStartWritesInto()
        Dim database As String = NewDatabase()
        WriteIni("[Option]", "DefaultPath=" & ImportTests.ClaimFolder(ImportTests.ClaimFile))
        RunMain(Sub(main)
                    main.mnuToolDB.PerformClick()
                    main.mnuToolDB.PerformClick()
                End Sub,
                Answer("データベース設定", Sub(f)
                                               Dim frm = DirectCast(f, frmOptionDB3)
                                               frm.cmdSansyo.PerformClick()
                                               frm.cmdSave.PerformClick()
                                           End Sub),
                Answer("データベースファイル", Sub(f)
                                   ' Single requires exactly one editable combo box in the file
                                   ' dialog, and the database path is typed into it before Open.
                                   f.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = database
                                   Press(f, "Open")
                               End Sub),
                Answer("データベース設定", Sub(f)
                                               Dim frm = DirectCast(f, frmOptionDB3)
                                               frm.txtDBName.Text = "/nowhere.sdf"
                                               frm.Button1.PerformClick()
                                           End Sub))
        RunMain(Sub(main)
                    main.cmdRead.PerformClick()
                    main.cmdStart.PerformClick()
                End Sub, Answer("保存完了", CloseIt))

        ' After the "/nowhere.sdf" change is abandoned, strDBFilename still names the database
        ' picked in the first dialog, and the three patients from the start are saved there.
        Assert.Equal(database, strDBFilename)
        Assert.Equal(3, Query(database, "SELECT * FROM 患者情報").Count)
    End Sub
End Class
