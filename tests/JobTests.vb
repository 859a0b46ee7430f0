' JOBS.md の仕事ごとに一つ、Form1 をプログラムと同じ形で動かすテスト
Public Class JobTests
    ''' <summary>
    ''' One temp folder shared by every test here and in RuleTests; CreateDirectory returns the
    ''' existing folder when it is already there, so repeated runs reuse it.
    ''' </summary>
    Friend Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "vbt001-tests")).FullName

    ''' <summary>
    ''' Calls the protected OnMouseDown, OnMouseMove or OnMouseUp of Control by reflection, so the
    ''' form's own mouse handlers run as if the left button acted at client point (x, y).
    ''' </summary>
    Private Shared Sub Mouse(ByVal note As Form1, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(note, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Sub Start()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            ' A freshly shown note starts at (3, 3); DragTheNote counts its offsets from this
            ' point.
            Assert.Equal(New Point(3, 3), note.Location)
            ' Split on '|' gives three description and pattern pairs, so FilterIndex 1 is text, 2
            ' is RTF and 3 is all files, the indices that Ui.ChooseFile is given below.
            Assert.Equal({"テキストファイル(*.txt)", "*.txt", "リッチテキストファイル(*.rtf)", "*.rtf", "全てのファイル(*.*)", "*.*"}, note.OpenFileDialog1.Filter.Split("|"c))
            Assert.Equal(note.OpenFileDialog1.Filter, note.SaveFileDialog1.Filter)
            Assert.True(note.NotifyIcon1.Visible)
        End Sub)
    End Sub

    <Fact>
    Sub DragTheNote()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Mouse(note, "OnMouseDown", 20, 120)
            Mouse(note, "OnMouseMove", 30, 125)
            ' The press at (20, 120) and the move to (30, 125) shift the form by (10, 5): (3, 3) +
            ' (10, 5) = (13, 8).
            Assert.Equal(New Point(13, 8), note.Location)
            Mouse(note, "OnMouseUp", 20, 120)
            ' After the button is released, moving the mouse must no longer drag, so the location
            ' stays at (13, 8).
            Mouse(note, "OnMouseMove", 40, 130)
            Assert.Equal(New Point(13, 8), note.Location)
        End Sub)
    End Sub

    <Fact>
    Sub NewAndDeleteAll()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            ' Each of the three menu items must clear the box, so the text is refilled before each
            ' click.
            For Each item In {note.MenuItem11, note.MenuItem9, note.MenuItem33}
                note.RichTextBox1.Text = "メモ"
                item.PerformClick()
                Assert.Equal("", note.RichTextBox1.Text)
            Next
        End Sub)
    End Sub

    <Fact>
    Sub OpenAFile()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim file = Path.Combine(Folder, "open.txt")
            ' The file uses LF only; the expected text below shows each line, including the last,
            ' ends up followed by vbCrLf.
            System.IO.File.WriteAllText(file, "一行目" & vbLf & "二行目")
            ' The answer is queued before the click, because the click blocks inside the modal
            ' dialog until it is answered.
            Ui.ChooseFile(note.OpenFileDialog1, 1, file)
            note.MenuItem34.PerformClick()
            Assert.Equal("一行目" & vbCrLf & "二行目" & vbCrLf, note.RichTextBox1.Text)
        End Sub)
    End Sub

    <Fact>
    Sub SaveToAFile()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim file = Path.Combine(Folder, "save.txt")
            ' Removing any earlier file makes sure the check reads only what this save wrote; the
            ' expected content has no newline added.
            System.IO.File.Delete(file)
            note.RichTextBox1.Text = "memo"
            Ui.ChooseFile(note.SaveFileDialog1, 1, file)
            note.MenuItem35.PerformClick()
            Assert.Equal("memo", System.IO.File.ReadAllText(file))
        End Sub)
    End Sub

    <Fact>
    Sub CutCopyPaste()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim box = note.RichTextBox1
            box.Text = "hello world"
            box.Select(0, 5)
            note.MenuItem19.PerformClick()
            ' The clipboard needs an STA thread, which Ui.Run provides.
            Assert.Equal("hello", Clipboard.GetText())
            box.Select(6, 5)
            note.MenuItem20.PerformClick()
            ' Cutting characters 6 to 10 of "hello world" leaves "hello " and puts "world" on the
            ' clipboard.
            Assert.Equal("hello ", box.Text)
            Assert.Equal("world", Clipboard.GetText())
            box.Select(0, 0)
            note.MenuItem21.PerformClick()
            ' Pasting at position 0 gives "worldhello "; StartsWith accepts whatever the box keeps
            ' after it.
            Assert.StartsWith("worldhello ", box.Text)
        End Sub)
    End Sub

    <Fact>
    Sub WholeBoxFont()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim chosen As New Font(note.RichTextBox1.Font.FontFamily, 16, FontStyle.Bold)
            note.FontDialog1.Font = chosen
            Ui.Answer(Sub(f) Ui.Press(f, "OK"))
            note.MenuItem26.PerformClick()
            ' OK applies the chosen font to the whole box, not only to a selection.
            Assert.Equal(chosen, note.RichTextBox1.Font)
            note.FontDialog1.Font = New Font(chosen.FontFamily, 24)
            Ui.Answer(Sub(f) Ui.Press(f, "Cancel"))
            note.MenuItem40.PerformClick()
            ' The dialog font was changed to 24 pt, but Cancel must leave the box font unchanged.
            Assert.Equal(chosen, note.RichTextBox1.Font)
        End Sub)
    End Sub

    <Fact>
    Sub SelectionColour()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim box = note.RichTextBox1
            box.Text = "赤い文字"
            box.Select(0, 2)
            Dim opened = Ui.ChooseColor(Color.Red)
            Dim before = box.SelectionColor
            note.MenuItem4.PerformClick()
            ' The colour dialog must open preset to the selection's current colour.
            Assert.Equal(before.ToArgb(), opened.Single().ToArgb())
            Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
            box.Select(3, 1)
            ' Character 3 lies outside the coloured selection, so it keeps its old colour.
            Assert.NotEqual(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
        End Sub)
    End Sub

    <Fact>
    Sub SelectionFont()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim box = note.RichTextBox1
            box.Text = "太い文字"
            box.Select(0, 2)
            Dim chosen As New Font(box.Font.FontFamily, 16, FontStyle.Bold)
            note.FontDialog1.Font = chosen
            Ui.Answer(Sub(f) Ui.Press(f, "OK"))
            note.MenuItem5.PerformClick()
            Assert.Equal(chosen, box.SelectionFont)
            box.Select(2, 2)
            ' Only the first two characters were selected, so the rest stays not bold.
            Assert.False(box.SelectionFont.Bold)
        End Sub)
    End Sub

    <Fact(Skip:="Mono の RichTextBox は SelectionBullet を実装していない (常に False)")>
    Sub Bullets()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            note.RichTextBox1.Text = "項目"
            note.MenuItem6.PerformClick()
            Assert.True(note.RichTextBox1.SelectionBullet)
            note.MenuItem6.PerformClick()
            Assert.False(note.RichTextBox1.SelectionBullet)
        End Sub)
    End Sub

    <Fact>
    Sub Search()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            note.RichTextBox1.Text = "abc ABC abc"
            Ui.Type("ABC")
            note.MenuItem7.PerformClick()
            ' The search is case sensitive: in "abc ABC abc" the match for "ABC" is at index 4,
            ' not 0, and is 3 characters long.
            Assert.Equal(4, note.RichTextBox1.SelectionStart)
            Assert.Equal(3, note.RichTextBox1.SelectionLength)
        End Sub)
    End Sub

    <Fact>
    Sub SelectAll()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            note.RichTextBox1.Text = "一行目" & vbLf & "二行目" & vbLf & "三行目"
            note.MenuItem10.PerformClick()
            ' Selecting all must cover every line, so the selected text equals the whole text.
            Assert.Equal(note.RichTextBox1.Text, note.RichTextBox1.SelectedText)
        End Sub)
    End Sub

    <Fact>
    Sub BackgroundColour()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Ui.ChooseColor(Color.Yellow)
            note.MenuItem43.PerformClick()
            Assert.Equal(Color.Yellow.ToArgb(), note.RichTextBox1.BackColor.ToArgb())
            Ui.Answer(Sub(f) Ui.Press(f, "Cancel"))
            note.MenuItem43.PerformClick()
            ' Cancel keeps the yellow set by the first choice.
            Assert.Equal(Color.Yellow.ToArgb(), note.RichTextBox1.BackColor.ToArgb())
        End Sub)
    End Sub

    <Fact>
    Sub Transparency()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Ui.Type("50")
            note.MenuItem44.PerformClick()
            ' The typed percentage is divided by 100: "50" gives an opacity of 0.5.
            Assert.Equal(0.5, note.Opacity)
        End Sub)
    End Sub

    <Fact>
    Sub HideAndShow()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            ' Both hide items are checked, each followed by the show item, so every round starts
            ' from a visible note.
            For Each hide In {note.MenuItem32, note.MenuItem37}
                hide.PerformClick()
                Assert.False(note.Visible)
                note.MenuItem27.PerformClick()
                Assert.True(note.Visible)
            Next
        End Sub)
    End Sub

    <Fact>
    Sub MinimiseAll()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            For Each item In {note.MenuItem42, note.MenuItem24}
                ' Shown again before each item, so each item's own hiding is checked.
                note.Visible = True
                item.PerformClick()
                Assert.False(note.Visible)
            Next
        End Sub)
    End Sub

    <Fact>
    Sub VersionInformation()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            For Each item In {note.MenuItem16, note.MenuItem29}
                item.PerformClick()
                ' The previous about form is closed at the end of each round, so exactly one is
                ' open here.
                Dim about = Application.OpenForms.OfType(Of Form2).Single()
                Assert.Equal("vbt001 バージョン 1.0.0.0", about.Label1.Text)
                about.Close()
            Next
        End Sub)
    End Sub

    <Fact>
    Sub HomePage()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            ' Reply records the box as "title: body" and presses OK; the expected text is the
            ' error box shown when starting the home page process fails here.
            Dim shown = Ui.Reply("OK")
            note.MenuItem17.PerformClick()
            Assert.Equal("プロセス-functionエラー: プロセスの実行functionでエラーが発生しました。実行ファイルが定義されていない可能性があります。", shown.Single())
        End Sub)
    End Sub

    <Fact>
    Sub ExitAtOnceFromTheTray()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            note.MenuItem28.PerformClick()
            ' Unlike MenuItem14, this exit item asks nothing and disposes the note at once.
            Assert.True(note.IsDisposed)
        End Sub)
    End Sub

    <Fact>
    Sub PictureBoxMenu()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim source As Control = Nothing
            ' The popup blocks in its own menu loop, so the handler records the source control and
            ' schedules the non-public Hide to run inside that loop, which lets Ui.Click return.
            AddHandler note.ContextMenu3.Popup, Sub()
                source = note.ContextMenu3.SourceControl
                Ui.Later(Sub() GetType(ContextMenu).GetMethod("Hide", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(note.ContextMenu3, Nothing))
                End Sub
            Ui.Click(note.PictureBox1)
            Assert.Same(note.PictureBox1, source)
        End Sub)
    End Sub
End Class
