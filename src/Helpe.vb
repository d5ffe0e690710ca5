''' <summary>
''' A help window showing a fixed Japanese list of mouse and key commands in a read-only, vertically
''' scrolling text box that fills the form, with a close button docked along the bottom. Closing it
''' only closes the form; it returns no result.
''' </summary>
Public Class Helpe
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents Button1 As New Button

    Public Sub New()
        Me.Text = "ヘルプ"
        Me.ClientSize = New Size(520, 560)
        TextBox1.Multiline = True
        TextBox1.ReadOnly = True
        TextBox1.ScrollBars = ScrollBars.Vertical
        TextBox1.Dock = DockStyle.Fill
        ' The lines are joined with CR LF because a multiline TextBox breaks lines on that pair.
        TextBox1.Text = String.Join(vbCrLf, New String() { _
            "【マウス】", _
            "　左クリック：点を打つ（続けてクリックすると線でつながる）", _
            "　右クリック／E：線を終える・続ける", _
            "", _
            "【マウスの位置に点を打つキー】", _
            "　N・Ctrl+H：太さを１太くして点　M・Shift+H：１細くして点　H：そのまま点", _
            "　F・J・V・G・K・D・L：太さを変えながら点（Shift+Q と Shift+P の太さの間）", _
            "　Space：点　F3・5：同じ位置に点", _
            "　C：キー入力を終えて再描画", _
            "　どれかのキーで点を打った後のクリックは、キー入力を終えるだけです。", _
            "", _
            "【太さ】", _
            "　A・F1・－：細く　S・F2・＋：太く（Shift+F2 は 500 まで）", _
            "　Shift+Q～P：今の太さを記憶　Q～P：記憶した太さに戻す", _
            "　拡張設定中の数字キー：太さを指定", _
            "", _
            "【K数】", _
            "　PgUp／PgDn・＊／／：K数を増減（移動の量、描画スピードなど）", _
            "", _
            "【編集】", _
            "　X・Back・Escape：一つ戻す　Ctrl+X・Ctrl+Back：連続線を削除", _
            "　矢印キー・テンキー：図をK数だけ移動", _
            "　Ctrl+矢印：画面の移動　Ctrl+PgUp／Ctrl+PgDn：拡大／縮小", _
            "　テンキーの .：直前のデータを追加（オン／オフ）", _
            "　Ctrl+0～9：拡張設定　Enter：線の始まりを切替（拡張設定中）", _
            "", _
            "【その他】", _
            "　F11：カラーパレット　Insert：カレンダーの行追加", _
            "　Shift+F9：上書き保存（ライセンス登録が必要です）", _
            "　Home：このヘルプ", _
            "　スライドショー：Space・↓・→：次へ　↑：戻る　←・Home：最初へ　End：最後へ", _
            "　文字列：線を指定して Enter キー。[PgUp ／ PgDown]でフォントスタイルが変更できます。"})
        ' This puts the caret at the start with no text selected.
        TextBox1.Select(0, 0)
        Button1.Text = "閉じる"
        Button1.Dock = DockStyle.Bottom
        ' TextBox1 is added first so it is docked last, and its Fill then takes only the space the
        ' bottom button leaves.
        Me.Controls.AddRange(New Control() {TextBox1, Button1})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
