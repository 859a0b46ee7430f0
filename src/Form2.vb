' About dialog that, on load, reads the name and version of the running assembly and shows them in
' Label1.
Option Strict Off
Option Explicit On

'バージョン情報
Friend Class Form2
	Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームロード時──────────────────────────
    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'アセンブリの名前とバージョンを表示
        With System.Reflection.Assembly.GetExecutingAssembly.GetName
            Label1.Text = .Name & " バージョン " & .Version.ToString
        End With
    End Sub
End Class
