' 仕事が頼る規則と分岐のテスト
Public Class RuleTests
    <Fact>
    Sub FindMyTextFindsTheFirstCaseSensitiveMatchAtOrAfterStart()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            note.RichTextBox1.Text = "abc ABC abc ABC"
            ' Searching from 0 finds the uppercase match at 4; from 5 the one at 4 is passed over
            ' and the next, at 12, is found.
            Assert.Equal(4, note.FindMyText("ABC", 0))
            Assert.Equal(12, note.FindMyText("ABC", 5))
            Assert.Equal(-1, note.FindMyText("xyz", 0))
            ' An empty search string, like a missing match or a negative start, gives -1.
            Assert.Equal(-1, note.FindMyText("", 0))
            Assert.Equal(-1, note.FindMyText("ABC", -1))
        End Sub)
    End Sub

    <Fact>
    Sub RichTextSavesAndOpensBackFormatted()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim box = note.RichTextBox1
            Dim file = Path.Combine(JobTests.Folder, "note.rtf")
            System.IO.File.Delete(file)
            box.Text = "bold plain"
            box.Select(0, 4)
            box.SelectionFont = New Font(box.Font, FontStyle.Bold)
            ' FilterIndex 2 selects the RTF type, so the save writes rich text, checked by the
            ' "{\rtf" header below.
            Ui.ChooseFile(note.SaveFileDialog1, 2, file)
            note.MenuItem2.PerformClick()
            Assert.StartsWith("{\rtf", System.IO.File.ReadAllText(file))
            box.Text = ""
            Ui.ChooseFile(note.OpenFileDialog1, 2, file)
            note.MenuItem1.PerformClick()
            ' TrimEnd ignores line feeds the box may keep after the loaded text.
            Assert.Equal("bold plain", box.Text.TrimEnd(vbLf))
            box.Select(0, 4)
            ' The bold on the first word must survive the save and the reopen, while the second
            ' word stays plain.
            Assert.True(box.SelectionFont.Bold)
            box.Select(5, 5)
            Assert.False(box.SelectionFont.Bold)
        End Sub)
    End Sub

    <Fact>
    Sub AnEmptyFileOpensAsAnEmptyBox()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim file = Path.Combine(JobTests.Folder, "empty.dat")
            ' An empty file with the all-files type must replace the old text with nothing rather
            ' than keep it.
            System.IO.File.WriteAllText(file, "")
            note.RichTextBox1.Text = "前の内容"
            Ui.ChooseFile(note.OpenFileDialog1, 3, file)
            note.MenuItem1.PerformClick()
            Assert.Equal("", note.RichTextBox1.Text)
        End Sub)
    End Sub

    <Fact>
    Sub CancelLeavesTheTextAndWritesNothing()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim opened = Path.Combine(JobTests.Folder, "opened.txt")
            Dim file = Path.Combine(JobTests.Folder, "cancelled.txt")
            System.IO.File.Delete(file)
            System.IO.File.WriteAllText(opened, "opened")
            note.RichTextBox1.Text = "memo"
            ' File names are preset, so the only thing stopping the open and the save is the
            ' Cancel press.
            note.OpenFileDialog1.FileName = opened
            note.SaveFileDialog1.FileName = file
            For Each item In {note.MenuItem1, note.MenuItem2}
                ' Each menu item gets its own answer, queued just before its click, which presses
                ' the dialog's Cancel button.
                Ui.Answer(Sub(f) CType(f.CancelButton, Button).PerformClick())
                item.PerformClick()
            Next
            Assert.Equal("memo", note.RichTextBox1.Text)
            Assert.False(System.IO.File.Exists(file))
        End Sub)
    End Sub

    <Fact>
    Sub SelectionFontSkipsAMixedSelectionAndCancel()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim box = note.RichTextBox1
            box.Text = "abcd"
            box.Select(0, 2)
            ' With the first two characters at 20 pt, the selection 0 to 4 below mixes two fonts.
            box.SelectionFont = New Font(box.Font.FontFamily, 20)
            note.FontDialog1.Font = New Font(box.Font.FontFamily, 16, FontStyle.Bold)
            box.Select(0, 4)
            Ui.Answer(Sub(f) Ui.Press(f, "OK"))
            note.MenuItem5.PerformClick()
            box.Select(2, 2)
            ' For the mixed selection the OK choice is not applied, so characters 2 and 3 stay not
            ' bold.
            Assert.False(box.SelectionFont.Bold)
            Ui.Answer(Sub(f) Ui.Press(f, "Cancel"))
            note.MenuItem5.PerformClick()
            ' Cancel applies nothing either.
            Assert.False(box.SelectionFont.Bold)
        End Sub)
    End Sub

    <Fact>
    Sub TransparencyRejectsEmptyAndNonNumericInput()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            For Each typed In {"", "abc"}
                Ui.Type(typed)
                Dim shown = Ui.Reply("OK")
                note.MenuItem44.PerformClick()
                ' Both an empty entry and a non-numeric one show an error box ending with this
                ' text and leave the opacity at 1.0.
                Assert.EndsWith(": 入力内容が不正です。", shown.Single())
                Assert.Equal(1.0, note.Opacity)
            Next
        End Sub)
    End Sub

    <Fact>
    Sub ExitAsksFirstAndAClosedNoteIsReplaced()
        Ui.Run(Sub()
            Dim note = Ui.Note()
            Dim asked = Ui.Reply("No")
            note.MenuItem14.PerformClick()
            ' Answering No to the confirmation keeps the note undisposed.
            Assert.Equal("確認: 終了します。宜しいですか？", asked.Single())
            Assert.False(note.IsDisposed)
            Ui.Answer(Sub(f) Ui.Press(f, "Yes"))
            note.MenuItem39.PerformClick()
            Assert.True(note.IsDisposed)
            ' After the note is disposed, DefInstance hands out a different, live form.
            Assert.NotSame(note, Form1.DefInstance)
            Assert.False(Form1.DefInstance.IsDisposed)
        End Sub)
    End Sub
End Class
