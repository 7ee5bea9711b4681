' Paints Japanese sample text with GDI+ whenever the form redraws, showing how StringFormat
' alignment, explicit line breaks, tab stops and vertical direction change the layout. Each
' aligned sample is drawn into an 80×100 rectangle at the same coordinates as a red outline, so
' the text's placement inside it stays visible. One StringFormat is reused and changed between
' draws, so each setting carries into later draws until it is reassigned. Main starts the form's
' message loop.
Namespace GDIPlus
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化の後で InitializeComponent() 呼び出しの追加を行ってください。

    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The Graphics belongs to the paint event, so it is not disposed with the objects created
        ' here.
        Dim g As Graphics = e.Graphics

        Dim brush As New SolidBrush(Color.Black)

        ' Constructing a FontFamily throws ArgumentException if this font is not installed; the
        ' generic sans-serif family is used in its place.
        Dim fontFamily As FontFamily
        Try
            fontFamily = New FontFamily("ＭＳ Ｐゴシック")
        Catch ex As ArgumentException
            fontFamily = New FontFamily(System.Drawing.Text.GenericFontFamilies.SansSerif)
        End Try
        Dim font As New Font(fontFamily, 12)
        Dim sf As New StringFormat
        Dim redPen As New Pen(Color.Red)
        Dim Str As String

        Str = "皆さん!こんにちは！"
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Near
        ' Center/Near centres each wrapped line horizontally and starts at the top; text wraps to
        ' the 80-pixel width.
        g.DrawString(Str, font, brush, New RectangleF(10.0F, 10.0F, 80.0F, 100.0F), sf)
        g.DrawRectangle(redPen, 10, 10, 80, 100)
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(Str, font, brush, New RectangleF(10.0F, 120.0F, 80.0F, 100.0F), sf)
        g.DrawRectangle(redPen, 10, 120, 80, 100)
        sf.Alignment = StringAlignment.Far
        sf.LineAlignment = StringAlignment.Far
        ' Far/Far pushes the wrapped text to the bottom-right corner of the third box.
        g.DrawString(Str, font, brush, New RectangleF(10.0F, 230.0F, 80.0F, 100.0F), sf)
        g.DrawRectangle(redPen, 10, 230, 80, 100)

        ' The explicit CRLF forces a break after the first phrase, independent of width wrapping.
        Str = "皆さん！" & vbCrLf & "こんにちは！"
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Near
        g.DrawString(Str, font, brush, New RectangleF(120.0F, 10.0F, 80.0F, 100.0F), sf)
        g.DrawRectangle(redPen, 120, 10, 80, 100)

        '複雑な文字列の場合は、TabStopを指定します。
        '[例] "Ａさん\tカレー\nＢさん\tハンバーグ\nＣさん\tステーキ\n"
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Near
        Str = "Ａさん" & vbTab & "カレー" & vbCrLf & _
            "Ｂさん" & vbTab & "ハンバーグ" & vbCrLf & _
            "Ｃさん" & vbTab & "ステーキ" & vbCrLf
        ' With only a point and no StringFormat, there is no layout box, so nothing wraps or
        ' clips.
        g.DrawString(Str, font, brush, 120.0F, 120.0F)

        '上記の場合は、FromatFlagsをデフォルト値から変更した場合に使用してください。
        'TabStopで指定できるのは、FormatFlagsがNoClipの時Tabが始まった部分から最大3個
        'NoClipでない時は、FormatFlagsの1行目だけになります。
        'Tab最大個数を超えていたり、TabStops配列の最終要素を超えてしまった場合は、TabStops配列の
        '最終要素がデフォルトで、それぞれのTab文字の挙動を示します。サンプルですと、sf.SetTabStops(50.0F)と同じになります。
        Str = "趣味" & vbTab & "釣り" & vbTab & "テニス" & vbTab
        Dim tabStops() As Single = {50, 100}
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Near
        '[*****非常に重要*****]必ず、Alignmet、及び、FormatFlagsの設定より前に行って
        '下さい。Alignmet、及び、FromsFlagsの値でTabStopの値も修正されてしまいます。
        sf.SetTabStops(50.0F, tabStops)
        g.DrawString(Str, font, brush, 120.0F, 230.0F, sf)

        '縦書きサンプル
        sf.FormatFlags = StringFormatFlags.DirectionVertical
        g.DrawString("これは縦書きです！", font, brush, 300.0F, 10.0F, sf)

        ' Only objects created in this method are disposed, once every draw that uses them is
        ' done.
        redPen.Dispose()
        sf.Dispose()
        font.Dispose()
        fontFamily.Dispose()
        brush.Dispose()

    End Sub

End Class
End Namespace
