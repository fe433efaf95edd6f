Imports System.IO

''' <summary>
''' Starts the main window in trial mode from a full settings file and checks that the title, the
''' save option label and the path and connection globals reflect it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TrialOpensTheMainWindowWithTheSettingsRead()
        Dim database As String = NewDatabase()
        WriteIni("[Option]", "DefaultPath=/tmp", "SaveData=1", "[Database]", "FileName=" & database)
        Dim title As String = Nothing, optionText As String = Nothing
        RunMain(Sub(main)
                    title = main.Text
                    optionText = main.lbOption.Text
                End Sub)
        Assert.Equal("レセ電算ファイル保存  (試用中)", title)
        Assert.Equal("診療行為は、全データを保存", optionText)
        Assert.Equal("/tmp", strDefaultPath)
        Assert.Equal("Data Source=" & database, strConnectionString)
        ' The settings file had no FirstDay, so starting records today's date.
        Assert.Contains("FirstDay=" & Date.Today.ToString("yyyy\/MM\/dd"), File.ReadAllLines(Get_IniFileName()))
    End Sub
End Class
