' スタブ: Visual Basic 6 互換ライブラリ (Microsoft.VisualBasic.Compatibility.VB6) の代わり。
' Form1 が呼ぶピクセルとツイップの変換 4 つだけを、画面の解像度 (1 インチ 1440 ツイップ) から計算する。
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Private Function TwipsPerPixel(ByVal horizontal As Boolean) As Double
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(System.IntPtr.Zero)
                TwipsPerPixel = 1440 / If(horizontal, g.DpiX, g.DpiY)
            End Using
        End Function
        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            PixelsToTwipsX = X * TwipsPerPixel(True)
        End Function
        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            PixelsToTwipsY = Y * TwipsPerPixel(False)
        End Function
        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            TwipsToPixelsX = X / TwipsPerPixel(True)
        End Function
        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            TwipsToPixelsY = Y / TwipsPerPixel(False)
        End Function
    End Module
End Namespace
