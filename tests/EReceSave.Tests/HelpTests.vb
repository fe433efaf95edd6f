Imports System.IO

''' <summary>
''' Checks the Help and exit commands of the main window, each test writing a settings file with
''' WriteIni before RunMain builds the window and runs the given action on it. Dialogs opened by a
''' click are handled by Answer entries matched on their window caption.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub EndAndFileEndCloseTheProgram()
        WriteIni()
        Dim closed As New List(Of Boolean)
        RunMain(Sub(main)
                    main.cmdEnd.PerformClick()
                    ' IsDisposed is read right after the click, so both entries being True means
                    ' each command disposes the window at once.
                    closed.Add(main.IsDisposed)
                End Sub)
        RunMain(Sub(main)
                    main.mnuFileEnd.PerformClick()
                    closed.Add(main.IsDisposed)
                End Sub)
        Assert.Equal({True, True}, closed)
    End Sub

    <Fact>
    Public Sub ManualItemIsEnabledOnlyWithManualPdf()
        WriteIni()
        Dim manual As String = Path.Combine(Get_AppPath(), "manual.pdf")
        Dim enabled As New List(Of Boolean)
        RunMain(Sub(main) enabled.Add(main.mnuHelpManual.Enabled))
        ' The manual is created between the two runs, so the first run starts without the file and
        ' the second with it.
        File.WriteAllText(manual, "%PDF-1.4")
        Try
            RunMain(Sub(main) enabled.Add(main.mnuHelpManual.Enabled))
        Finally
            File.Delete(manual)
        End Try
        Assert.Equal({False, True}, enabled)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsTitleVersionAndCopyright()
        WriteIni()
        Dim shown As String = Nothing
        RunMain(Sub(main) main.mnuHelpAbout.PerformClick(),
                Answer("レセ電算ファイル保存 のバージョン情報", Sub(f)
                                                                 Dim about = DirectCast(f, frmAbout2)
                                                                 shown = about.lbTitle.Text & "|" & about.lbVersion.Text & "|" & about.lbCopyright.Text
                                                                 about.cmdOK.PerformClick()
                                                             End Sub))
        Assert.Equal("レセ電算ファイル保存|バージョン 1.0.0.0|Copyright (C) EReceSave", shown)
    End Sub
End Class
