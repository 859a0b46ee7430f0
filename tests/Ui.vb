' テスト用: 全てのテストを一つの STA スレッドで動かし、開いたダイアログに別スレッドから答える
Module Ui
    ''' <summary>
    ''' Test bodies queued by Run; only the worker thread takes them out.
    ''' </summary>
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        ' One background thread runs every test body in turn, so all forms and dialogs live on the
        ' same thread.
        Dim t As New Thread(Sub()
            For Each body In Work.GetConsumingEnumerable()
                body()
            Next
        End Sub)
        t.IsBackground = True
        ' STA is needed for the clipboard and the common dialogs; IsBackground keeps this thread
        ' from holding the process open.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                done.Set()
            End Sub)
            done.Wait()
        End Using
        ' When the body itself passed, a failure raised inside a Later callback is reported
        ' instead; Exchange also clears it so it cannot leak into the next test.
        If failure Is Nothing Then failure = Interlocked.Exchange(Ui.Failure, Nothing)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' 新しいメモを表示して返す (前のメモは破棄)
    Function Note() As vbt001.Form1
        ' Disposing the current note makes DefInstance build a new one, so each test starts from a
        ' fresh form.
        vbt001.Form1.DefInstance.Dispose()
        Note = vbt001.Form1.DefInstance
        Note.Show()
    End Function

    ' 答え待ちの答え (UI スレッドだけが触る)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)   ' 答えたがまだ閉じていないダイアログ
    Private Failure As Exception

    ' 次に表示されるモーダル ダイアログに answer で答える (呼んだ順に)
    Sub Answer(ByVal answer As Action(Of Form))
        ' Closed dialogs are dropped from the set, so only open ones are skipped.
        Answered.RemoveWhere(Function(f) Not f.Visible)
        Answers.Enqueue(answer)
        ' Only the first queued answer starts a poll; that poll answers one dialog per tick, in
        ' queue order, and stops once the queue is empty.
        If Answers.Count = 1 Then
            Later(Function()
                Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f) AndAlso Loaded(f))
                If dialog IsNot Nothing Then
                    Answered.Add(dialog)
                    Answers.Dequeue()(dialog)
                End If
                Return Answers.Count = 0
            End Function)
        End If
    End Sub

    ' Mono のファイルダイアログはフォルダーを作業スレッドで読む: 読み終える前に閉じると、その後の BeginInvoke でプロセスが落ちる
    Private Function Loaded(ByVal dialog As Form) As Boolean
        Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        For Each view In dialog.Controls.OfType(Of ListView)()
            Dim vfs = view.GetType().GetField("vfs", Hidden).GetValue(view)
            Dim worker As Thread = vfs.GetType().GetField("worker", Hidden).GetValue(vfs)
            ' A folder still being read makes the dialog count as not ready, so the answer waits
            ' for a later tick.
            If worker IsNot Nothing AndAlso worker.IsAlive Then Return False
        Next
        Return True
    End Function

    ' UI スレッドがメッセージを処理している間 (モーダル ループ中) に action を実行する
    Sub Later(ByVal action As Action)
        ' Wraps the action as a poll that finishes after one run.
        Later(Function()
            action()
            Return True
        End Function)
    End Sub

    Private Sub Later(ByVal done As Func(Of Boolean))
        ' Captured on the calling thread, so Later must be called on the UI thread for Send to
        ' reach it.
        Dim context = SynchronizationContext.Current
        ThreadPool.QueueUserWorkItem(Sub()
            Dim finished = False
            ' Runs done on the UI thread every 50 ms, at most 100 times (about 5 seconds), then
            ' gives up without error.
            For tries = 1 To 100
                Thread.Sleep(50)
                context.Send(Sub()
                    Try
                        finished = done()
                    Catch ex As Exception
                        ' The exception is kept for Run to rethrow, and polling stops.
                        Failure = ex
                        finished = True
                    End Try
                End Sub, Nothing)
                If finished Then Exit For
            Next
        End Sub)
    End Sub

    Sub Press(ByVal dialog As Form, ByVal button As String)
        ' First throws if the dialog has no button with exactly this text.
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    ' InputBox に入力して OK
    Sub Type(ByVal text As String)
        Answer(Sub(f)
            f.Controls.OfType(Of TextBox).Single().Text = text
            Press(f, "OK")
        End Sub)
    End Sub

    ' ファイルダイアログで種類 (1 から) を選んでおき、ファイル名を入れて確定
    Sub ChooseFile(ByVal dialog As FileDialog, ByVal filterIndex As Integer, ByVal path As String)
        ' Set before the dialog opens, so it opens on this file type.
        dialog.FilterIndex = filterIndex
        Answer(Sub(f)
            ' The editable combo box holds the file name; the accept button then confirms it.
            f.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
            CType(f.AcceptButton, Button).PerformClick()
        End Sub)
    End Sub

    ' 色ダイアログで色を選んで OK (返すリストに、ダイアログが開いた時の色が入る)
    Function ChooseColor(ByVal color As Color) As List(Of Color)
        Dim opened As New List(Of Color)
        Answer(Sub(f)
            ' Only a panel of exactly the Panel type, not a subclass, counts as the
            ' selected-colour panel; its colour is recorded before it is overwritten.
            Dim selected = f.Controls.OfType(Of Panel).Single(Function(p) p.GetType() Is GetType(Panel))
            opened.Add(selected.BackColor)
            selected.BackColor = color
            Press(f, "OK")
        End Sub)
        Return opened
    End Function

    ' メッセージボックスに button で答える (返すリストに "題: 本文" が入る)
    Function Reply(ByVal button As String) As List(Of String)
        Dim shown As New List(Of String)
        Answer(Sub(f)
            ' Reads the message text from the box's non-public msgbox_text field.
            shown.Add(f.Text & ": " & f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
            Press(f, button)
        End Sub)
        Return shown
    End Function

    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
