' A notepad-style window built on a RichTextBox: context-menu items open, save, edit, format and
' search its text, and others change the window's colour, opacity, visibility and tray icon. The
' form stays on top of other windows and can be dragged by its body, because the mouse handlers
' share the Clicked, fx and fy fields. A VB6-style shared default instance, DefInstance, works
' with the constructor so that other code can reach one live Form1. Other Win32 calls pin the
' window on top and synthesize a Win+M key sequence.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' When no default instance exists yet, the new form claims that slot in one of two cases: it
    ''' is being built from inside the DefInstance getter, or its type declares the assembly's entry
    ''' point. Any exception from the reflection lookup is swallowed, which leaves the slot empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームなら既定のインスタンスに設定
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Backing store for DefInstance. It is set by the constructor or by the DefInstance setter.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1
    ''' <summary>
    ''' True only while the DefInstance getter runs New Form1(). This tells the constructor to
    ''' register the new form without the entry-point check.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    'VC7にて、defインスタンスプロパティがshared
    Public Shared Property DefInstance() As Form1
        Get
            ' A disposed form counts as missing, so reading DefInstance after the form is closed
            ' builds a fresh Form1 rather than returning a dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region 
    ''' <summary>
    ''' SetWindowPos from user32. Form1_Load uses it to change the window's Z-order without moving
    ''' or resizing the window.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Private Const HWND_TOPMOST As Short = -1
    Private Const HWND_NOTOPMOST As Short = -2
    Private Const SWP_NOSIZE As Short = &H1S
    Private Const SWP_NOMOVE As Short = &H2S
    ''' <summary>
    ''' True between a mouse-down and the next mouse-up on the form. MoveWindow drags the window
    ''' only while this is set.
    ''' </summary>
    Private Clicked As Boolean
    ''' <summary>
    ''' The press point in twips, relative to the form, recorded by SetPos. MoveWindow measures each
    ''' drag step from it.
    ''' </summary>
    Private fx, fy As Single


    Private Declare Sub keybd_event Lib "User32.dll" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Private Const KEYEVENTF_KEYUP As Integer = &H2        ' KEYUP?
    Private Const VK_LWIN As Integer = &H5B               ' WIN?


    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
    'フォームロード時──────────────────────────
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Passing HWND_TOPMOST with SWP_NOMOVE Or SWP_NOSIZE makes the zero x, y, cx and cy
        ' arguments ignored, so only the Z-order changes. The handle comes from DefInstance, so
        ' the pinned window is whichever form that property returns.
        Me.Clicked = False
        '最前面に表示
        SetWindowPos(DefInstance.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
        'ダイアログフォーマット定義
        OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt|リッチテキストファイル(*.rtf)|*.rtf|全てのファイル(*.*)|*.*"
        '保存フォーマットをOpenファイルフォーマットと同一に
        SaveFileDialog1.Filter = OpenFileDialog1.Filter
        'タスクバーには表示しない
        NotifyIcon1.Visible = True
    End Sub
    'リンク時ブラウザに飛ぶ
    Protected Sub Link_Clicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Process.Start hands the clicked link text to the shell, which opens it with the handler
        ' registered for that kind of link.
        Process.Start(e.LinkText)
    End Sub

    'マウス制御──────────────────────────
    Private Sub Form1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Button and Shift are VB6-style values that these handlers compute and never read. Only X
        ' and Y, converted to twips, go on to SetPos or MoveWindow.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        SetPos(X, Y)
    End Sub
    
    Private Sub Form1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        MoveWindow(X, Y)
    End Sub
    
    ''' <summary>
    ''' Releasing the button clears Clicked, so later mouse moves no longer drag the window.
    ''' </summary>
    Private Sub Form1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        Clicked = False
    End Sub


    Private Sub Label1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        SetPos(X, Y)
    End Sub

    Private Sub Label1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        MoveWindow(X, Y)
    End Sub

    Private Sub Label1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        Clicked = False
    End Sub

    ''' <summary>
    ''' Converts Left and Top to twips, adds how far the cursor has moved since the press, and
    ''' converts back to pixels. At 15 twips per pixel, a form at Left 100 px (1500 twips) pressed
    ''' at x=300 and now at x=450 moves to 1650 twips, which is 110 px. The cursor then sits at the
    ''' pressed spot again, so fx stays valid and the form is never resized.
    ''' </summary>
    Private Sub MoveWindow(ByRef x As Single, ByRef y As Single)
        If Me.Clicked = True Then
            Me.SetBounds(TwipsToPixelsX(PixelsToTwipsX(Me.Left) + (x - fx)), TwipsToPixelsY(PixelsToTwipsY(Me.Top) + (y - fy)), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag by recording where the cursor was pressed. The values come in ByRef but are
    ''' only read.
    ''' </summary>
    Private Sub SetPos(ByRef x As Single, ByRef y As Single)
        Clicked = True
        fx = x
        fy = y
    End Sub

    '----コンテキストメニュー-----------------
    '新規作成───────────────*****────
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Clears the whole text. MenuItem9 and MenuItem33 do the same.
        RichTextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Win down, M down, M up, Win up sends the Win+M shortcut, which minimises every window.
    ''' </summary>
    Private Sub saisyouka()
        keybd_event(VK_LWIN, 0, 0, 0)
        keybd_event(Keys.M, 0, 0, 0)
        keybd_event(Keys.M, 0, KEYEVENTF_KEYUP, 0)
        keybd_event(VK_LWIN, 0, KEYEVENTF_KEYUP, 0)
    End Sub
    'ファイルを開く───────────────*****────
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'ファイルオープンダイアログ表示
        Dim ret As System.Windows.Forms.DialogResult
        ' Cancel leaves the current text untouched.
        ret = OpenFileDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '---リッチテキストボックスにロード　or メモの場合開く---
        Dim file As Integer
        Dim bufStr As String
        Dim str2 As String
        ' FilterIndex is 1-based, and 2 is the rtf entry. Both the txt entry and the all-files
        ' entry load as plain text.
        If OpenFileDialog1.FilterIndex = 2 Then
            'フィルターがrtfなら
            RichTextBox1.LoadFile(OpenFileDialog1.FileName)
        Else
            'その他ならテキスト表示
            file = FreeFile()
            ' Reads the file line by line with the VB file-number API. LineInput strips each line
            ' ending and the loop appends vbCrLf, so the loaded text always ends with a line break
            ' after the last line.
            FileOpen(file, OpenFileDialog1.FileName, OpenMode.Input, , )
            While Not EOF(file)
                bufStr = LineInput(file)
                str2 = str2 & bufStr & vbCrLf
            End While
            RichTextBox1.Text = str2
        End If
        'OPEN解除
        FileClose(file)

    End Sub
    'ポップアップメニュー表示───────────────*****────
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        Dim ConPos As Point
        ' MousePosition is in screen coordinates. Converting it to PictureBox1's client space
        ' makes the menu open at the cursor.
        ConPos = PictureBox1.PointToClient(MousePosition)
        ContextMenu3.Show(PictureBox1, ConPos)

    End Sub
    'ファイル保存───────────────*****────
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim ret As System.Windows.Forms.DialogResult
        Dim file As Integer


        '保存するダイアログ表示
        ret = SaveFileDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
        'フィルタリッチデキスト保存指定なら
        If SaveFileDialog1.FilterIndex = 2 Then

            ' Only filter entry 2 keeps formatting. The txt entry and the all-files entry both
            ' write plain text, so any RTF formatting is dropped.
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)

        Else
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.PlainText)
        End If
        'OPEN解除
        FileClose(file)
    End Sub
    '終了
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Me.Close()
    End Sub
    '切り取り───────────────*****────
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        RichTextBox1.Cut()
    End Sub
    'コピー───────────────*****────
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        RichTextBox1.Copy()
    End Sub
    '貼り付け───────────────*****────
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        RichTextBox1.Paste()
    End Sub
    'フォント──────────────*****────
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim ret As System.Windows.Forms.DialogResult
        'ダイアログ表示
        ret = FontDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' Replaces the font of the whole box. MenuItem5 changes only the selection.
        RichTextBox1.Font = FontDialog1.Font
    End Sub
    '全削除
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        RichTextBox1.Text = ""
    End Sub
    '箇条書き──────────────*****────
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Toggles bullets for the current selection or paragraph: bulleted becomes plain and plain
        ' becomes bulleted.
        If RichTextBox1.SelectionBullet = False Then
            RichTextBox1.SelectionBullet = True

        Else
            RichTextBox1.SelectionBullet = False
        End If
    End Sub
    'フォント色──────────────*****────
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        '二重表示防止
        Dim dialog As New System.Windows.Forms.ColorDialog
        ' The dialog opens on the current selection colour. And evaluates both sides, so the
        ' dialog is always shown, and the colour is applied only when OK is pressed and the chosen
        ' colour differs.
        dialog.Color = RichTextBox1.SelectionColor
        'ポシジったら色を設定して且つ選択色と異なれば
        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK And Not (dialog.Color.Equals(RichTextBox1.SelectionColor)) Then

            RichTextBox1.SelectionColor = dialog.Color
        End If
    End Sub

    'フォント差し替え──────────────*****────
    '選択時のフォントがbold宣言なら解除、違えば有効
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        Dim ret As System.Windows.Forms.DialogResult
        'ダイアログ表示
        ret = FontDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '設定値が存在しなければ抜ける
        If RichTextBox1.SelectionFont Is Nothing Then
            ' RichTextBox returns Nothing for SelectionFont when the selection mixes fonts. In
            ' that case the chosen font is discarded.
            Exit Sub
        End If
        RichTextBox1.SelectionFont = FontDialog1.Font
    End Sub

    '検索──────────────*****────
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim kstr As String

        ' An empty entry, including a cancelled InputBox, makes FindMyText do nothing apart from
        ' its beep. The search always starts at 0, so only the first match is found, and the
        ' returned position is ignored.
        kstr = InputBox("検索する文字列を入力して下さい", "検索", "")
        FindMyText(kstr, 0)

    End Sub
    ''' <summary>
    ''' Beeps on every call. It then finds text case-sensitively from start, selects the match, and
    ''' returns its index, or -1 when text is empty, start is negative or there is no match.
    ''' Searching "bc" in "abcabc" from 0 selects two characters at index 1 and returns 1.
    ''' </summary>
    Function FindMyText(ByVal text As String, ByVal start As Integer) As Integer
        Beep()
        Dim pos As Integer = -1
        '検索文字列が無かったら脱出
        If text.Length > 0 And start >= 0 Then

            Dim indexToText As Integer = RichTextBox1.Find(text, start, RichTextBoxFinds.MatchCase)
            ' 検索文字列が見つかったら
            If indexToText >= 0 Then
                ' 見つかった文字列を選択 (Mono の Find は選択しない)
                RichTextBox1.Select(indexToText, text.Length)
                ' 検索した文字列の一番最初に見つかった場所を返す
                pos = indexToText
            End If
        End If
        FindMyText = pos
    End Function
    '------HP起動関数
    Private Sub StartProcess(ByVal Path As String, ByVal commands As String)
        ' Any exception from Process.Start, such as a missing executable, goes to the handler and
        ' shows a message box with style 16 (critical icon) instead of being raised.
        On Error GoTo ErrorHandler
        System.Diagnostics.Process.Start(Path, commands)
        Exit Sub
ErrorHandler:
        MsgBox("プロセスの実行functionでエラーが発生しました。実行ファイルが定義されていない可能性があります。", 16, "プロセス-functionエラー")
    End Sub

    '--ホームページを表示する
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Launches a fixed browser executable with the site address as its argument. If that path
        ' is absent, StartProcess shows its error message.
        StartProcess("C:\Program Files\Internet Explorer\IEXPLORE.EXE", "http://www.notepad-site.example/home/")

    End Sub
    '----ヘルプボタン
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim Form2 As New Form2
        Form2.Show()
    End Sub
    '終了
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim stype As MsgBoxResult
        ' Only an explicit No cancels; Yes closes the form. MenuItem39 repeats this.
        stype = MsgBox("終了します。宜しいですか？", MsgBoxStyle.YesNo, "確認")
        If stype = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Close()
    End Sub
    'タスクバーのアイコン──────────────*****────
    '非表示
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        ' Hides the window without closing it. MenuItem27 makes it visible again.
        Me.Visible = False
    End Sub
    '表示
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Me.Visible = True
    End Sub
    'バージョン情報
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim Form2 As New Form2
        Form2.Show()
    End Sub
    ''' <summary>
    ''' Handles both MenuItem42 and MenuItem24. This form is hidden first, and then saisyouka sends
    ''' the Win+M sequence.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click, MenuItem24.Click
        Me.Visible = False
        saisyouka()
    End Sub
    '全てのテキストを選択───────────────*****────
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        RichTextBox1.SelectAll()
    End Sub
    '全削除───────────────────*****───
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        '全削除
        RichTextBox1.Text = ""
    End Sub
    '背景色の設定
    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        Dim ret As System.Windows.Forms.DialogResult
        ret = ColorDialog1.ShowDialog()
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' Colours only the RichTextBox background, not the form.
        RichTextBox1.BackColor = ColorDialog1.Color
    End Sub

    '透明化設定
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim stri As String
        Dim percentage As Integer
        On Error GoTo ErrorHandler
        stri = InputBox("0～100までのパーセンテージを入力して下さい。", "透明化設定")
        ' Text that is not a number, including the empty string from a cancelled InputBox, makes
        ' CType throw and jumps to the handler. A valid entry such as 50 gives an Opacity of 0.5,
        ' and 0 makes the window fully transparent.
        percentage = CType(stri, Integer)
        Opacity = percentage / 100
        Exit Sub
ErrorHandler:
        MsgBox("入力内容が不正です。")
    End Sub
    '基本フォントの変更
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim ret As System.Windows.Forms.DialogResult
        ret = FontDialog1.ShowDialog()
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        RichTextBox1.Font = FontDialog1.Font
    End Sub
    ''' <summary>
    ''' Hides the window the same way as MenuItem32.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        'タスクバー隠し
        Me.Visible = False
    End Sub
    '開く
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        'ファイルオープンダイアログ表示
        Dim ret As System.Windows.Forms.DialogResult
        ret = OpenFileDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '---リッチテキストボックスにロード　or メモの場合開く---
        Dim file As Integer
        Dim bufStr As String
        Dim str2 As String
        ' FilterIndex 2 is the rtf filter entry and loads through RichTextBox.LoadFile. Any other
        ' choice is read as plain lines, the same as in MenuItem1_Click.
        If OpenFileDialog1.FilterIndex = 2 Then
            'フィルターがrtfなら
            RichTextBox1.LoadFile(OpenFileDialog1.FileName)
        Else
            'その他ならテキスト表示
            file = FreeFile()
            FileOpen(file, OpenFileDialog1.FileName, OpenMode.Input, , )
            While Not EOF(file)
                bufStr = LineInput(file)
                str2 = str2 & bufStr & vbCrLf
            End While
            RichTextBox1.Text = str2
        End If
        'OPEN解除
        FileClose(file)
    End Sub
    '保存
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim ret As System.Windows.Forms.DialogResult
        Dim file As Integer


        '保存するダイアログ表示
        ret = SaveFileDialog1.ShowDialog()
        'キャンセルならぬける
        If ret = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
        'フィルタリッチデキスト保存指定なら
        If SaveFileDialog1.FilterIndex = 2 Then

            ' Filter entry 2 saves as RTF and any other entry saves plain text, the same as in
            ' MenuItem2_Click.
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)

        Else
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.PlainText)
        End If
        'OPEN解除
        FileClose(file)
    End Sub
    '終了
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim stype As MsgBoxResult
        stype = MsgBox("終了します。宜しいですか？", MsgBoxStyle.YesNo, "確認")
        If stype = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Close()
    End Sub

End Class
