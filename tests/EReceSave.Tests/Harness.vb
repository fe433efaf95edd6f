Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on a UI thread of their own and answers the modal dialogs that open on
''' the way (Xvfb has no window manager, so nobody else would).
''' </summary>
Friend Module Harness
    Friend ReadOnly Sjis As Encoding = Encoding.GetEncoding("Shift_JIS")
    Friend ReadOnly CloseIt As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>
    ''' Presses the button with this text, as in Mono's file and folder dialogs.
    ''' </summary>
    Friend Sub Press(dialog As Form, text As String)
        dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = text).PerformClick()
    End Sub

    Friend Function Answer(caption As String, act As Action(Of Form)) As KeyValuePair(Of String, Action(Of Form))
        Return New KeyValuePair(Of String, Action(Of Form))(caption, act)
    End Function

    ''' <summary>
    ''' Runs job on a new UI thread. A timer hands the topmost modal dialog to the next answer when
    ''' its caption matches; any other dialog is closed and fails the test, as does an unused answer.
    ''' </summary>
    Friend Sub RunUI(job As Action, ParamArray answers() As KeyValuePair(Of String, Action(Of Form)))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim pending As New Queue(Of KeyValuePair(Of String, Action(Of Form)))(answers)
        Dim unexpected As New List(Of String)
        Dim ui As New Thread(
            Sub()
                Dim last As Form = Nothing
                Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
                    AddHandler timer.Tick,
                        Sub()
                            Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
                            If top Is Nothing OrElse top Is last Then Return
                            last = top
                            If pending.Count = 0 OrElse pending.Peek.Key <> top.Text Then
                                unexpected.Add(top.Text)
                                top.Close()
                                Return
                            End If
                            ' Posted, so that the timer ticks again in a dialog that the answer opens.
                            Dim act As Action(Of Form) = pending.Dequeue().Value
                            top.BeginInvoke(New MethodInvoker(
                                Sub()
                                    Try
                                        act(top)
                                    Catch ex As Exception
                                        If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                                        top.Close()
                                    End Try
                                End Sub))
                        End Sub
                    timer.Start()
                    Try
                        job()
                    Catch ex As Exception
                        If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                    End Try
                End Using
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then failure.Throw()
        Assert.Empty(unexpected)
        Assert.Empty(pending.Select(Function(a) a.Key))
    End Sub

    ''' <summary>
    ''' Starts the main window as the program does, answering the licence dialog with 試用, runs job
    ''' on it and closes it.
    ''' </summary>
    Friend Sub RunMain(job As Action(Of frmMain), ParamArray answers() As KeyValuePair(Of String, Action(Of Form)))
        RunUI(Sub()
                  Dim main As frmMain = EReceSave.My.MyProject.Forms.frmMain
                  main.Show()
                  job(main)
                  If Not main.IsDisposed Then main.Close()
              End Sub,
              {Answer("パスワード登録", Sub(f) DirectCast(f, frmKaniPass).cmdTrial.PerformClick())}.Concat(answers).ToArray())
    End Sub

    ''' <summary>
    ''' Replaces the program's INI file: no first start recorded, so the trial is open.
    ''' </summary>
    Friend Sub WriteIni(ParamArray lines() As String)
        File.WriteAllLines(Get_IniFileName(), lines, Sjis)
    End Sub

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "erece-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' A database made from the shipped schema, as the README makes it.
    ''' </summary>
    Friend Function NewDatabase() As String
        Dim file As String = Path.Combine(NewFolder(), "erece.sdf")
        Query(file, System.IO.File.ReadAllText(Path.Combine(Get_AppPath(), "EReceSave.sql")))
        Return file
    End Function

    ''' <summary>
    ''' The rows of a query, each as its values joined by "|".
    ''' </summary>
    Friend Function Query(database As String, sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & database)
            connection.Open()
            Using command As New SqliteCommand(sql, connection), reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function
End Module
