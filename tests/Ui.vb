Imports System.Threading

' テスト用: 全てのテストを一つの STA スレッドで動かし、開いたダイアログに別スレッドから答える
Module Ui
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each body In Work.GetConsumingEnumerable()
                                    body()
                                Next
                            End Sub)
        t.IsBackground = True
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
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' 新しいメモを表示して返す (前のメモは破棄)
    Function Note() As vbt001.Form1
        vbt001.Form1.DefInstance.Dispose()
        Note = vbt001.Form1.DefInstance
        Note.Show()
    End Function

    ' 次に表示されるフォームに answer で答える
    Sub Answer(ByVal answer As Action(Of Form))
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Later(Function()
                  Dim opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                  If opened IsNot Nothing Then answer(opened)
                  Return opened IsNot Nothing
              End Function)
    End Sub

    ' UI スレッドがメッセージを処理している間 (モーダル ループ中) に action を実行する
    Sub Later(ByVal action As Action)
        Later(Function()
                  action()
                  Return True
              End Function)
    End Sub

    Private Sub Later(ByVal done As Func(Of Boolean))
        Dim context = SynchronizationContext.Current
        ThreadPool.QueueUserWorkItem(Sub()
                                         Dim finished = False
                                         For tries = 1 To 100
                                             Thread.Sleep(50)
                                             context.Send(Sub() finished = done(), Nothing)
                                             If finished Then Exit For
                                         Next
                                     End Sub)
    End Sub

    Sub Press(ByVal dialog As Form, ByVal button As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    ' InputBox に入力して OK
    Sub Type(ByVal text As String)
        Answer(Sub(f)
                   f.Controls.OfType(Of TextBox).Single().Text = text
                   Press(f, "OK")
               End Sub)
    End Sub

    ' ファイルダイアログで種類 (1 から) とファイル名を選んで確定
    Sub ChooseFile(ByVal filterIndex As Integer, ByVal path As String)
        Answer(Sub(f)
                   Dim combos = f.Controls.OfType(Of ComboBox).ToList()
                   combos(0).SelectedIndex = filterIndex - 1
                   combos(1).Text = path
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub)
    End Sub

    ' 色ダイアログで色を選んで OK
    Sub ChooseColor(ByVal color As Color)
        Answer(Sub(f)
                   f.Controls.OfType(Of Panel).Single(Function(p) p.GetType() Is GetType(Panel)).BackColor = color
                   Press(f, "OK")
               End Sub)
    End Sub

    ' メッセージボックスの本文
    Function Message(ByVal box As Form) As String
        Message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
