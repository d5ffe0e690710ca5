<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
        ReDim data(10, data_suu)
        ReDim 文字(data_suu)
        ReDim フォント(data_suu)
        myPen = New Pen(Color.Black)
        myBrush = New SolidBrush(Color.Black)
        dt = New System.Data.DataTable
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ﾌｧｲﾙToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.初回呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.連続呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.サイズ調整呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.手書き風呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.旧呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.スティックピクチャー呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.連続呼出描画後クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移動呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.結合呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字入替呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景から戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景に移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルからToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景からToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景と入替ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.射撃呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.碁盤呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.碁盤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.枠線ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.チェックリスト呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カレンダー呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.卓球呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.テニス呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バドミントン呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーザー指定呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.スライドショーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.短歌等ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.楽器呼出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.鍵盤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MIDIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.アプリケーションの終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カラーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カラーパレットToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.スクリーン上の色取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全体を現在の色に変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最初の色のRBGを取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最後の色のRGBを取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.色入れ替えToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｍ１をＭ２へToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｍ２をＭ１へToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.入力時交互に色をToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.M1M2リセットToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.線ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.線の太さ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.最初の太さを取得ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.最後の太さを取得ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.描画ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.通常描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.影付き描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.影付き描画ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.影付き描画ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.時間描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.描画ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.全体指定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.継続指定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.手書き風描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コマ送り描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.間隔ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.再描画ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポイント描画ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.点ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.影付き点ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.円ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ペイント描画無効ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.描画データ初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.スクリーン初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.画像ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.クリップボードより張り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.クリップボードへ保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.画像操作ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拡大ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.縮小ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.左右反転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上下反転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上下左右反転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ネガティブイメージToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.セピアイメージToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.透明イメージToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.モノイメージToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.背景色設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重ね合わせ呼び出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.画像切取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.右移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.センタリングToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ノーマルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.センタリングToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ズームToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Full画面ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.真横ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.センタリングToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拡大ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.縮小ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拡大縮小ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.右ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左上ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.右上ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.右下ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.左下ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.下反転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.右反転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下コピーToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.右コピーToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.グラデーションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.右ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.上ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.下ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.左上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.右上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.右下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.左下ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.回転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.回転ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.度ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.太さを角度指定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.座標回転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.時計方向ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.反時計方向ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.時計方向９０度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.D回転ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.反時計方向ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.時計方向ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｘ軸反時計ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｘ軸時計ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ピンポイント移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ピンポイント移動ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.前後入れ替えToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソリッドToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブラシToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自由曲線変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.線に変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.太さを変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ペイント変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.描画後クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中間のみ変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最終行のみ変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.補助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.一つ戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.真縦ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.入りToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.はねToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.線ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソリドペンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブラシToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.円ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.塗らないToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.塗りつぶすToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ハッチブラシToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブラシToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.テクスチャーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.グラデーションToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.四角ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.塗らないToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.塗りつぶすToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ハッチブラシToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ブラシToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.テクスチャーToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.グラデーションToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.枠付きToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.多角形塗りつぶしToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自由曲線ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.升目ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F3補助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F10補助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ren1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.スティックピクチャーToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｚ座標結合ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.キャリブレーションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポイント色結合ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.サイクル数設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポイントサイズ変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.色指定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自動設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.マニュアル設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.黒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.青ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.赤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ピンクToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.水色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.緑ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.黄色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.白ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.線種変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X軸固定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Y軸固定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポイント表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全ポイントToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.指定ポイントToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.座標変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ＺToＸToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ＺToＹToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ｚ座標追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.個別追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全体追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.連続作成保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.距離計測ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.顔面一括作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.凹面一括処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拡張設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拡張２設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.直前のデータを追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ﾌｧｲﾙToolStripMenuItem, Me.描画ToolStripMenuItem, Me.画像ToolStripMenuItem, Me.編集ToolStripMenuItem, Me.補助ToolStripMenuItem, Me.スティックピクチャーToolStripMenuItem2, Me.拡張設定ToolStripMenuItem, Me.拡張２設定ToolStripMenuItem, Me.直前のデータを追加ToolStripMenuItem, Me.ライセンス登録ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ﾌｧｲﾙToolStripMenuItem
        '
        Me.ﾌｧｲﾙToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.上書き保存ToolStripMenuItem, Me.初回呼び出しToolStripMenuItem, Me.連続呼び出しToolStripMenuItem, Me.サイズ調整呼び出しToolStripMenuItem, Me.手書き風呼び出しToolStripMenuItem, Me.旧呼出ToolStripMenuItem, Me.旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem, Me.スティックピクチャー呼出ToolStripMenuItem, Me.連続呼出描画後クリアToolStripMenuItem, Me.移動呼出ToolStripMenuItem, Me.結合呼出ToolStripMenuItem, Me.文字入替呼出ToolStripMenuItem, Me.背景呼出ToolStripMenuItem, Me.背景保存ToolStripMenuItem, Me.背景から戻すToolStripMenuItem, Me.背景に移動ToolStripMenuItem, Me.背景描画ToolStripMenuItem, Me.射撃呼出ToolStripMenuItem, Me.碁盤呼出ToolStripMenuItem, Me.チェックリスト呼出ToolStripMenuItem, Me.カレンダー呼び出しToolStripMenuItem, Me.卓球呼出ToolStripMenuItem, Me.テニス呼出ToolStripMenuItem, Me.バドミントン呼出ToolStripMenuItem, Me.ユーザー指定呼出ToolStripMenuItem, Me.スライドショーToolStripMenuItem, Me.短歌等ToolStripMenuItem, Me.楽器呼出ToolStripMenuItem, Me.鍵盤ToolStripMenuItem, Me.MIDIToolStripMenuItem, Me.アプリケーションの終了ToolStripMenuItem})
        Me.ﾌｧｲﾙToolStripMenuItem.Name = "ﾌｧｲﾙToolStripMenuItem"
        Me.ﾌｧｲﾙToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.ﾌｧｲﾙToolStripMenuItem.Text = "ﾌｧｲﾙ"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '初回呼び出しToolStripMenuItem
        '
        Me.初回呼び出しToolStripMenuItem.Name = "初回呼び出しToolStripMenuItem"
        Me.初回呼び出しToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.初回呼び出しToolStripMenuItem.Text = "初回呼び出し"
        '
        '連続呼び出しToolStripMenuItem
        '
        Me.連続呼び出しToolStripMenuItem.Name = "連続呼び出しToolStripMenuItem"
        Me.連続呼び出しToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.連続呼び出しToolStripMenuItem.Text = "連続呼び出し"
        '
        'サイズ調整呼び出しToolStripMenuItem
        '
        Me.サイズ調整呼び出しToolStripMenuItem.Name = "サイズ調整呼び出しToolStripMenuItem"
        Me.サイズ調整呼び出しToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.サイズ調整呼び出しToolStripMenuItem.Text = "サイズ調整呼び出し"
        '
        '手書き風呼び出しToolStripMenuItem
        '
        Me.手書き風呼び出しToolStripMenuItem.Name = "手書き風呼び出しToolStripMenuItem"
        Me.手書き風呼び出しToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.手書き風呼び出しToolStripMenuItem.Text = "手書き風呼び出し"
        '
        '旧呼出ToolStripMenuItem
        '
        Me.旧呼出ToolStripMenuItem.Name = "旧呼出ToolStripMenuItem"
        Me.旧呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.旧呼出ToolStripMenuItem.Text = "旧呼出"
        '
        '旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem
        '
        Me.旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem.Name = "旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem"
        Me.旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem.Text = "旧ｽﾃｨｯｸﾋﾟｸﾁｬｰ"
        '
        'スティックピクチャー呼出ToolStripMenuItem
        '
        Me.スティックピクチャー呼出ToolStripMenuItem.Name = "スティックピクチャー呼出ToolStripMenuItem"
        Me.スティックピクチャー呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.スティックピクチャー呼出ToolStripMenuItem.Text = "スティックピクチャー呼出"
        '
        '連続呼出描画後クリアToolStripMenuItem
        '
        Me.連続呼出描画後クリアToolStripMenuItem.Name = "連続呼出描画後クリアToolStripMenuItem"
        Me.連続呼出描画後クリアToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.連続呼出描画後クリアToolStripMenuItem.Text = "連続呼出描画後クリア"
        '
        '移動呼出ToolStripMenuItem
        '
        Me.移動呼出ToolStripMenuItem.Name = "移動呼出ToolStripMenuItem"
        Me.移動呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.移動呼出ToolStripMenuItem.Text = "移動呼出"
        '
        '結合呼出ToolStripMenuItem
        '
        Me.結合呼出ToolStripMenuItem.Name = "結合呼出ToolStripMenuItem"
        Me.結合呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.結合呼出ToolStripMenuItem.Text = "結合呼出"
        '
        '文字入替呼出ToolStripMenuItem
        '
        Me.文字入替呼出ToolStripMenuItem.Name = "文字入替呼出ToolStripMenuItem"
        Me.文字入替呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.文字入替呼出ToolStripMenuItem.Text = "文字入替呼出"
        '
        '背景呼出ToolStripMenuItem
        '
        Me.背景呼出ToolStripMenuItem.Name = "背景呼出ToolStripMenuItem"
        Me.背景呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.背景呼出ToolStripMenuItem.Text = "背景呼出"
        '
        '背景保存ToolStripMenuItem
        '
        Me.背景保存ToolStripMenuItem.Name = "背景保存ToolStripMenuItem"
        Me.背景保存ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.背景保存ToolStripMenuItem.Text = "背景保存"
        '
        '背景から戻すToolStripMenuItem
        '
        Me.背景から戻すToolStripMenuItem.Name = "背景から戻すToolStripMenuItem"
        Me.背景から戻すToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.背景から戻すToolStripMenuItem.Text = "背景から戻す"
        '
        '背景に移動ToolStripMenuItem
        '
        Me.背景に移動ToolStripMenuItem.Name = "背景に移動ToolStripMenuItem"
        Me.背景に移動ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.背景に移動ToolStripMenuItem.Text = "背景に移動"
        '
        '背景描画ToolStripMenuItem
        '
        Me.背景描画ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルからToolStripMenuItem, Me.背景からToolStripMenuItem, Me.背景と入替ToolStripMenuItem})
        Me.背景描画ToolStripMenuItem.Name = "背景描画ToolStripMenuItem"
        Me.背景描画ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.背景描画ToolStripMenuItem.Text = "背景描画"
        '
        'ファイルからToolStripMenuItem
        '
        Me.ファイルからToolStripMenuItem.Name = "ファイルからToolStripMenuItem"
        Me.ファイルからToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ファイルからToolStripMenuItem.Text = "ファイルから"
        '
        '背景からToolStripMenuItem
        '
        Me.背景からToolStripMenuItem.Name = "背景からToolStripMenuItem"
        Me.背景からToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.背景からToolStripMenuItem.Text = "背景から"
        '
        '背景と入替ToolStripMenuItem
        '
        Me.背景と入替ToolStripMenuItem.Name = "背景と入替ToolStripMenuItem"
        Me.背景と入替ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.背景と入替ToolStripMenuItem.Text = "背景と入替"
        '
        '射撃呼出ToolStripMenuItem
        '
        Me.射撃呼出ToolStripMenuItem.Name = "射撃呼出ToolStripMenuItem"
        Me.射撃呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.射撃呼出ToolStripMenuItem.Text = "射撃呼出"
        '
        '碁盤呼出ToolStripMenuItem
        '
        Me.碁盤呼出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.碁盤ToolStripMenuItem, Me.枠線ToolStripMenuItem})
        Me.碁盤呼出ToolStripMenuItem.Name = "碁盤呼出ToolStripMenuItem"
        Me.碁盤呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.碁盤呼出ToolStripMenuItem.Text = "碁盤呼出"
        '
        '碁盤ToolStripMenuItem
        '
        Me.碁盤ToolStripMenuItem.Name = "碁盤ToolStripMenuItem"
        Me.碁盤ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.碁盤ToolStripMenuItem.Text = "碁盤"
        '
        '枠線ToolStripMenuItem
        '
        Me.枠線ToolStripMenuItem.Name = "枠線ToolStripMenuItem"
        Me.枠線ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.枠線ToolStripMenuItem.Text = "枠線"
        '
        'チェックリスト呼出ToolStripMenuItem
        '
        Me.チェックリスト呼出ToolStripMenuItem.Name = "チェックリスト呼出ToolStripMenuItem"
        Me.チェックリスト呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.チェックリスト呼出ToolStripMenuItem.Text = "チェックリスト呼出"
        '
        'カレンダー呼び出しToolStripMenuItem
        '
        Me.カレンダー呼び出しToolStripMenuItem.Name = "カレンダー呼び出しToolStripMenuItem"
        Me.カレンダー呼び出しToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.カレンダー呼び出しToolStripMenuItem.Text = "カレンダー呼び出し"
        '
        '卓球呼出ToolStripMenuItem
        '
        Me.卓球呼出ToolStripMenuItem.Name = "卓球呼出ToolStripMenuItem"
        Me.卓球呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.卓球呼出ToolStripMenuItem.Text = "卓球呼出"
        '
        'テニス呼出ToolStripMenuItem
        '
        Me.テニス呼出ToolStripMenuItem.Name = "テニス呼出ToolStripMenuItem"
        Me.テニス呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.テニス呼出ToolStripMenuItem.Text = "テニス呼出"
        '
        'バドミントン呼出ToolStripMenuItem
        '
        Me.バドミントン呼出ToolStripMenuItem.Name = "バドミントン呼出ToolStripMenuItem"
        Me.バドミントン呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.バドミントン呼出ToolStripMenuItem.Text = "バドミントン呼出"
        '
        'ユーザー指定呼出ToolStripMenuItem
        '
        Me.ユーザー指定呼出ToolStripMenuItem.Name = "ユーザー指定呼出ToolStripMenuItem"
        Me.ユーザー指定呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ユーザー指定呼出ToolStripMenuItem.Text = "ユーザー指定呼出"
        '
        'スライドショーToolStripMenuItem
        '
        Me.スライドショーToolStripMenuItem.Name = "スライドショーToolStripMenuItem"
        Me.スライドショーToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.スライドショーToolStripMenuItem.Text = "スライドショー"
        '
        '短歌等ToolStripMenuItem
        '
        Me.短歌等ToolStripMenuItem.Name = "短歌等ToolStripMenuItem"
        Me.短歌等ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.短歌等ToolStripMenuItem.Text = "短歌等"
        '
        '楽器呼出ToolStripMenuItem
        '
        Me.楽器呼出ToolStripMenuItem.Name = "楽器呼出ToolStripMenuItem"
        Me.楽器呼出ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.楽器呼出ToolStripMenuItem.Text = "楽器呼出"
        '
        '鍵盤ToolStripMenuItem
        '
        Me.鍵盤ToolStripMenuItem.Name = "鍵盤ToolStripMenuItem"
        Me.鍵盤ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.鍵盤ToolStripMenuItem.Text = "鍵盤"
        '
        'MIDIToolStripMenuItem
        '
        Me.MIDIToolStripMenuItem.Name = "MIDIToolStripMenuItem"
        Me.MIDIToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.MIDIToolStripMenuItem.Text = "MIDI"
        '
        'アプリケーションの終了ToolStripMenuItem
        '
        Me.アプリケーションの終了ToolStripMenuItem.Name = "アプリケーションの終了ToolStripMenuItem"
        Me.アプリケーションの終了ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.アプリケーションの終了ToolStripMenuItem.Text = "アプリケーションの終了"
        '
        '描画ToolStripMenuItem
        '
        Me.描画ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.カラーToolStripMenuItem, Me.線ToolStripMenuItem, Me.描画ToolStripMenuItem1, Me.ペイント描画無効ToolStripMenuItem, Me.描画データ初期化ToolStripMenuItem, Me.スクリーン初期化ToolStripMenuItem, Me.クリアToolStripMenuItem})
        Me.描画ToolStripMenuItem.Name = "描画ToolStripMenuItem"
        Me.描画ToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.描画ToolStripMenuItem.Text = "描画"
        '
        'カラーToolStripMenuItem
        '
        Me.カラーToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.カラーパレットToolStripMenuItem, Me.スクリーン上の色取得ToolStripMenuItem, Me.全体を現在の色に変更ToolStripMenuItem, Me.最初の色のRBGを取得ToolStripMenuItem, Me.最後の色のRGBを取得ToolStripMenuItem, Me.色入れ替えToolStripMenuItem, Me.M1M2リセットToolStripMenuItem})
        Me.カラーToolStripMenuItem.Name = "カラーToolStripMenuItem"
        Me.カラーToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.カラーToolStripMenuItem.Text = "カラー"
        '
        'カラーパレットToolStripMenuItem
        '
        Me.カラーパレットToolStripMenuItem.Name = "カラーパレットToolStripMenuItem"
        Me.カラーパレットToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.カラーパレットToolStripMenuItem.Text = "カラーパレット"
        '
        'スクリーン上の色取得ToolStripMenuItem
        '
        Me.スクリーン上の色取得ToolStripMenuItem.Name = "スクリーン上の色取得ToolStripMenuItem"
        Me.スクリーン上の色取得ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.スクリーン上の色取得ToolStripMenuItem.Text = "スクリーン上の色取得"
        '
        '全体を現在の色に変更ToolStripMenuItem
        '
        Me.全体を現在の色に変更ToolStripMenuItem.Name = "全体を現在の色に変更ToolStripMenuItem"
        Me.全体を現在の色に変更ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.全体を現在の色に変更ToolStripMenuItem.Text = "全体を現在の色に変更"
        '
        '最初の色のRBGを取得ToolStripMenuItem
        '
        Me.最初の色のRBGを取得ToolStripMenuItem.Name = "最初の色のRBGを取得ToolStripMenuItem"
        Me.最初の色のRBGを取得ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.最初の色のRBGを取得ToolStripMenuItem.Text = "最初の色のRBGを取得"
        '
        '最後の色のRGBを取得ToolStripMenuItem
        '
        Me.最後の色のRGBを取得ToolStripMenuItem.Name = "最後の色のRGBを取得ToolStripMenuItem"
        Me.最後の色のRGBを取得ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.最後の色のRGBを取得ToolStripMenuItem.Text = "最後の色のRGBを取得"
        '
        '色入れ替えToolStripMenuItem
        '
        Me.色入れ替えToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｍ１をＭ２へToolStripMenuItem, Me.Ｍ２をＭ１へToolStripMenuItem, Me.入力時交互に色をToolStripMenuItem})
        Me.色入れ替えToolStripMenuItem.Name = "色入れ替えToolStripMenuItem"
        Me.色入れ替えToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.色入れ替えToolStripMenuItem.Text = "色入れ替え"
        '
        'Ｍ１をＭ２へToolStripMenuItem
        '
        Me.Ｍ１をＭ２へToolStripMenuItem.Name = "Ｍ１をＭ２へToolStripMenuItem"
        Me.Ｍ１をＭ２へToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Ｍ１をＭ２へToolStripMenuItem.Text = "Ｍ１をＭ２へ"
        '
        'Ｍ２をＭ１へToolStripMenuItem
        '
        Me.Ｍ２をＭ１へToolStripMenuItem.Name = "Ｍ２をＭ１へToolStripMenuItem"
        Me.Ｍ２をＭ１へToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Ｍ２をＭ１へToolStripMenuItem.Text = "Ｍ２をＭ１へ"
        '
        '入力時交互に色をToolStripMenuItem
        '
        Me.入力時交互に色をToolStripMenuItem.Name = "入力時交互に色をToolStripMenuItem"
        Me.入力時交互に色をToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.入力時交互に色をToolStripMenuItem.Text = "入力時交互に色を"
        '
        'M1M2リセットToolStripMenuItem
        '
        Me.M1M2リセットToolStripMenuItem.Name = "M1M2リセットToolStripMenuItem"
        Me.M1M2リセットToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.M1M2リセットToolStripMenuItem.Text = "M1M2リセット"
        '
        '線ToolStripMenuItem
        '
        Me.線ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.線の太さ取得ToolStripMenuItem, Me.ToolStripMenuItem1, Me.最初の太さを取得ToolStripMenuItem1, Me.最後の太さを取得ToolStripMenuItem1})
        Me.線ToolStripMenuItem.Name = "線ToolStripMenuItem"
        Me.線ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.線ToolStripMenuItem.Text = "線"
        '
        '線の太さ取得ToolStripMenuItem
        '
        Me.線の太さ取得ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21})
        Me.線の太さ取得ToolStripMenuItem.Name = "線の太さ取得ToolStripMenuItem"
        Me.線の太さ取得ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.線の太さ取得ToolStripMenuItem.Text = "線の太さ取得"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem2.Text = "4"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem3.Text = "8"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem4.Text = "10"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem5.Text = "12"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem6.Text = "16"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem8.Text = "18"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem9.Text = "20"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem10.Text = "24"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem11.Text = "26"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem12.Text = "28"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem13.Text = "30"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem14.Text = "32"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem15.Text = "35"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem16.Text = "38"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem17.Text = "48"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem18.Text = "64"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem19.Text = "80"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem20.Text = "96"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem21.Text = "192"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem1.Text = "全体を現在の太さに変更"
        '
        '最初の太さを取得ToolStripMenuItem1
        '
        Me.最初の太さを取得ToolStripMenuItem1.Name = "最初の太さを取得ToolStripMenuItem1"
        Me.最初の太さを取得ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.最初の太さを取得ToolStripMenuItem1.Text = "最初の太さを取得"
        '
        '最後の太さを取得ToolStripMenuItem1
        '
        Me.最後の太さを取得ToolStripMenuItem1.Name = "最後の太さを取得ToolStripMenuItem1"
        Me.最後の太さを取得ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.最後の太さを取得ToolStripMenuItem1.Text = "最後の太さを取得"
        '
        '描画ToolStripMenuItem1
        '
        Me.描画ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.通常描画ToolStripMenuItem, Me.影付き描画ToolStripMenuItem, Me.影付き描画ToolStripMenuItem1, Me.影付き描画ToolStripMenuItem2, Me.時間描画ToolStripMenuItem, Me.描画ToolStripMenuItem2, Me.手書き風描画ToolStripMenuItem, Me.コマ送り描画ToolStripMenuItem, Me.間隔ToolStripMenuItem7, Me.再描画ToolStripMenuItem7, Me.ポイント描画ToolStripMenuItem, Me.点ToolStripMenuItem, Me.影付き点ToolStripMenuItem, Me.円ToolStripMenuItem})
        Me.描画ToolStripMenuItem1.Name = "描画ToolStripMenuItem1"
        Me.描画ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.描画ToolStripMenuItem1.Text = "描画"
        '
        '通常描画ToolStripMenuItem
        '
        Me.通常描画ToolStripMenuItem.Name = "通常描画ToolStripMenuItem"
        Me.通常描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.通常描画ToolStripMenuItem.Text = "通常描画"
        '
        '影付き描画ToolStripMenuItem
        '
        Me.影付き描画ToolStripMenuItem.Name = "影付き描画ToolStripMenuItem"
        Me.影付き描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.影付き描画ToolStripMenuItem.Text = "影付き描画"
        '
        '影付き描画ToolStripMenuItem1
        '
        Me.影付き描画ToolStripMenuItem1.Name = "影付き描画ToolStripMenuItem1"
        Me.影付き描画ToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.影付き描画ToolStripMenuItem1.Text = "影付き描画"
        '
        '影付き描画ToolStripMenuItem2
        '
        Me.影付き描画ToolStripMenuItem2.Name = "影付き描画ToolStripMenuItem2"
        Me.影付き描画ToolStripMenuItem2.Size = New System.Drawing.Size(220, 22)
        Me.影付き描画ToolStripMenuItem2.Text = "影付き描画"
        '
        '時間描画ToolStripMenuItem
        '
        Me.時間描画ToolStripMenuItem.Name = "時間描画ToolStripMenuItem"
        Me.時間描画ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.時間描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.時間描画ToolStripMenuItem.Text = "時間描画"
        '
        '描画ToolStripMenuItem2
        '
        Me.描画ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全体指定ToolStripMenuItem, Me.継続指定ToolStripMenuItem})
        Me.描画ToolStripMenuItem2.Name = "描画ToolStripMenuItem2"
        Me.描画ToolStripMenuItem2.Size = New System.Drawing.Size(220, 22)
        Me.描画ToolStripMenuItem2.Text = "描画"
        '
        '全体指定ToolStripMenuItem
        '
        Me.全体指定ToolStripMenuItem.Name = "全体指定ToolStripMenuItem"
        Me.全体指定ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.全体指定ToolStripMenuItem.Text = "全体指定"
        '
        '継続指定ToolStripMenuItem
        '
        Me.継続指定ToolStripMenuItem.Name = "継続指定ToolStripMenuItem"
        Me.継続指定ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.継続指定ToolStripMenuItem.Text = "継続指定"
        '
        '手書き風描画ToolStripMenuItem
        '
        Me.手書き風描画ToolStripMenuItem.Name = "手書き風描画ToolStripMenuItem"
        Me.手書き風描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.手書き風描画ToolStripMenuItem.Text = "手書き風描画"
        '
        'コマ送り描画ToolStripMenuItem
        '
        Me.コマ送り描画ToolStripMenuItem.Name = "コマ送り描画ToolStripMenuItem"
        Me.コマ送り描画ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.コマ送り描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.コマ送り描画ToolStripMenuItem.Text = "コマ送り描画"
        '
        '間隔ToolStripMenuItem7
        '
        Me.間隔ToolStripMenuItem7.Name = "間隔ToolStripMenuItem7"
        Me.間隔ToolStripMenuItem7.Size = New System.Drawing.Size(220, 22)
        Me.間隔ToolStripMenuItem7.Text = "間隔"
        '
        '再描画ToolStripMenuItem7
        '
        Me.再描画ToolStripMenuItem7.Name = "再描画ToolStripMenuItem7"
        Me.再描画ToolStripMenuItem7.Size = New System.Drawing.Size(220, 22)
        Me.再描画ToolStripMenuItem7.Text = "再描画"
        '
        'ポイント描画ToolStripMenuItem
        '
        Me.ポイント描画ToolStripMenuItem.Name = "ポイント描画ToolStripMenuItem"
        Me.ポイント描画ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ポイント描画ToolStripMenuItem.Text = "ポイント描画"
        '
        '点ToolStripMenuItem
        '
        Me.点ToolStripMenuItem.Name = "点ToolStripMenuItem"
        Me.点ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.点ToolStripMenuItem.Text = "点"
        '
        '影付き点ToolStripMenuItem
        '
        Me.影付き点ToolStripMenuItem.Name = "影付き点ToolStripMenuItem"
        Me.影付き点ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.影付き点ToolStripMenuItem.Text = "影付き点"
        '
        '円ToolStripMenuItem
        '
        Me.円ToolStripMenuItem.Name = "円ToolStripMenuItem"
        Me.円ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.円ToolStripMenuItem.Text = "円"
        '
        'ペイント描画無効ToolStripMenuItem
        '
        Me.ペイント描画無効ToolStripMenuItem.Name = "ペイント描画無効ToolStripMenuItem"
        Me.ペイント描画無効ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ペイント描画無効ToolStripMenuItem.Text = "ペイント描画無効"
        '
        '描画データ初期化ToolStripMenuItem
        '
        Me.描画データ初期化ToolStripMenuItem.Name = "描画データ初期化ToolStripMenuItem"
        Me.描画データ初期化ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.描画データ初期化ToolStripMenuItem.Text = "描画データ初期化"
        '
        'スクリーン初期化ToolStripMenuItem
        '
        Me.スクリーン初期化ToolStripMenuItem.Name = "スクリーン初期化ToolStripMenuItem"
        Me.スクリーン初期化ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.スクリーン初期化ToolStripMenuItem.Text = "スクリーン初期化"
        '
        'クリアToolStripMenuItem
        '
        Me.クリアToolStripMenuItem.Name = "クリアToolStripMenuItem"
        Me.クリアToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.クリアToolStripMenuItem.Text = "クリア"
        '
        '画像ToolStripMenuItem
        '
        Me.画像ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem1, Me.SaveToolStripMenuItem1, Me.上書き保存ToolStripMenuItem1, Me.クリップボードより張り付けToolStripMenuItem, Me.クリップボードへ保存ToolStripMenuItem, Me.画像操作ToolStripMenuItem, Me.拡大ToolStripMenuItem1, Me.縮小ToolStripMenuItem1, Me.左右反転ToolStripMenuItem, Me.上下反転ToolStripMenuItem, Me.上下左右反転ToolStripMenuItem, Me.度ToolStripMenuItem8, Me.度ToolStripMenuItem9, Me.ネガティブイメージToolStripMenuItem, Me.セピアイメージToolStripMenuItem, Me.透明イメージToolStripMenuItem, Me.モノイメージToolStripMenuItem, Me.背景色設定ToolStripMenuItem, Me.重ね合わせ呼び出しToolStripMenuItem, Me.画像切取ToolStripMenuItem, Me.右移動ToolStripMenuItem, Me.下移動ToolStripMenuItem, Me.左移動ToolStripMenuItem, Me.上移動ToolStripMenuItem, Me.センタリングToolStripMenuItem1, Me.Full画面ToolStripMenuItem})
        Me.画像ToolStripMenuItem.Name = "画像ToolStripMenuItem"
        Me.画像ToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.画像ToolStripMenuItem.Text = "画像"
        '
        'LoadToolStripMenuItem1
        '
        Me.LoadToolStripMenuItem1.Name = "LoadToolStripMenuItem1"
        Me.LoadToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.LoadToolStripMenuItem1.Text = "Load"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.SaveToolStripMenuItem1.Text = "Save"
        '
        '上書き保存ToolStripMenuItem1
        '
        Me.上書き保存ToolStripMenuItem1.Name = "上書き保存ToolStripMenuItem1"
        Me.上書き保存ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.上書き保存ToolStripMenuItem1.Text = "上書き保存"
        '
        'クリップボードより張り付けToolStripMenuItem
        '
        Me.クリップボードより張り付けToolStripMenuItem.Name = "クリップボードより張り付けToolStripMenuItem"
        Me.クリップボードより張り付けToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.クリップボードより張り付けToolStripMenuItem.Text = "クリップボードより張り付け"
        '
        'クリップボードへ保存ToolStripMenuItem
        '
        Me.クリップボードへ保存ToolStripMenuItem.Name = "クリップボードへ保存ToolStripMenuItem"
        Me.クリップボードへ保存ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.クリップボードへ保存ToolStripMenuItem.Text = "クリップボードへ保存"
        '
        '画像操作ToolStripMenuItem
        '
        Me.画像操作ToolStripMenuItem.Name = "画像操作ToolStripMenuItem"
        Me.画像操作ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.画像操作ToolStripMenuItem.Text = "画像操作"
        '
        '拡大ToolStripMenuItem1
        '
        Me.拡大ToolStripMenuItem1.Name = "拡大ToolStripMenuItem1"
        Me.拡大ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.拡大ToolStripMenuItem1.Text = "拡大"
        '
        '縮小ToolStripMenuItem1
        '
        Me.縮小ToolStripMenuItem1.Name = "縮小ToolStripMenuItem1"
        Me.縮小ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.縮小ToolStripMenuItem1.Text = "縮小"
        '
        '左右反転ToolStripMenuItem
        '
        Me.左右反転ToolStripMenuItem.Name = "左右反転ToolStripMenuItem"
        Me.左右反転ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.左右反転ToolStripMenuItem.Text = "左右反転"
        '
        '上下反転ToolStripMenuItem
        '
        Me.上下反転ToolStripMenuItem.Name = "上下反転ToolStripMenuItem"
        Me.上下反転ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.上下反転ToolStripMenuItem.Text = "上下反転"
        '
        '上下左右反転ToolStripMenuItem
        '
        Me.上下左右反転ToolStripMenuItem.Name = "上下左右反転ToolStripMenuItem"
        Me.上下左右反転ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.上下左右反転ToolStripMenuItem.Text = "上下左右反転"
        '
        '度ToolStripMenuItem8
        '
        Me.度ToolStripMenuItem8.Name = "度ToolStripMenuItem8"
        Me.度ToolStripMenuItem8.Size = New System.Drawing.Size(224, 22)
        Me.度ToolStripMenuItem8.Text = "90度"
        '
        '度ToolStripMenuItem9
        '
        Me.度ToolStripMenuItem9.Name = "度ToolStripMenuItem9"
        Me.度ToolStripMenuItem9.Size = New System.Drawing.Size(224, 22)
        Me.度ToolStripMenuItem9.Text = "任意角度"
        '
        'ネガティブイメージToolStripMenuItem
        '
        Me.ネガティブイメージToolStripMenuItem.Name = "ネガティブイメージToolStripMenuItem"
        Me.ネガティブイメージToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ネガティブイメージToolStripMenuItem.Text = "ネガティブイメージ"
        '
        'セピアイメージToolStripMenuItem
        '
        Me.セピアイメージToolStripMenuItem.Name = "セピアイメージToolStripMenuItem"
        Me.セピアイメージToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.セピアイメージToolStripMenuItem.Text = "セピアイメージ"
        '
        '透明イメージToolStripMenuItem
        '
        Me.透明イメージToolStripMenuItem.Name = "透明イメージToolStripMenuItem"
        Me.透明イメージToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.透明イメージToolStripMenuItem.Text = "透明イメージ"
        '
        'モノイメージToolStripMenuItem
        '
        Me.モノイメージToolStripMenuItem.Name = "モノイメージToolStripMenuItem"
        Me.モノイメージToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.モノイメージToolStripMenuItem.Text = "モノイメージ"
        '
        '背景色設定ToolStripMenuItem
        '
        Me.背景色設定ToolStripMenuItem.Name = "背景色設定ToolStripMenuItem"
        Me.背景色設定ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.背景色設定ToolStripMenuItem.Text = "背景色設定"
        '
        '重ね合わせ呼び出しToolStripMenuItem
        '
        Me.重ね合わせ呼び出しToolStripMenuItem.Name = "重ね合わせ呼び出しToolStripMenuItem"
        Me.重ね合わせ呼び出しToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.重ね合わせ呼び出しToolStripMenuItem.Text = "重ね合わせ呼び出し"
        '
        '画像切取ToolStripMenuItem
        '
        Me.画像切取ToolStripMenuItem.Name = "画像切取ToolStripMenuItem"
        Me.画像切取ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.画像切取ToolStripMenuItem.Text = "画像切取"
        '
        '右移動ToolStripMenuItem
        '
        Me.右移動ToolStripMenuItem.Name = "右移動ToolStripMenuItem"
        Me.右移動ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.右移動ToolStripMenuItem.Text = "右移動"
        '
        '下移動ToolStripMenuItem
        '
        Me.下移動ToolStripMenuItem.Name = "下移動ToolStripMenuItem"
        Me.下移動ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.下移動ToolStripMenuItem.Text = "下移動"
        '
        '左移動ToolStripMenuItem
        '
        Me.左移動ToolStripMenuItem.Name = "左移動ToolStripMenuItem"
        Me.左移動ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.左移動ToolStripMenuItem.Text = "左移動"
        '
        '上移動ToolStripMenuItem
        '
        Me.上移動ToolStripMenuItem.Name = "上移動ToolStripMenuItem"
        Me.上移動ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.上移動ToolStripMenuItem.Text = "上移動"
        '
        'センタリングToolStripMenuItem1
        '
        Me.センタリングToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ノーマルToolStripMenuItem, Me.センタリングToolStripMenuItem2, Me.ズームToolStripMenuItem, Me.オートToolStripMenuItem})
        Me.センタリングToolStripMenuItem1.Name = "センタリングToolStripMenuItem1"
        Me.センタリングToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.センタリングToolStripMenuItem1.Text = "センタリング"
        '
        'ノーマルToolStripMenuItem
        '
        Me.ノーマルToolStripMenuItem.Name = "ノーマルToolStripMenuItem"
        Me.ノーマルToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ノーマルToolStripMenuItem.Text = "ノーマル"
        '
        'センタリングToolStripMenuItem2
        '
        Me.センタリングToolStripMenuItem2.Name = "センタリングToolStripMenuItem2"
        Me.センタリングToolStripMenuItem2.Size = New System.Drawing.Size(140, 22)
        Me.センタリングToolStripMenuItem2.Text = "センタリング"
        '
        'ズームToolStripMenuItem
        '
        Me.ズームToolStripMenuItem.Name = "ズームToolStripMenuItem"
        Me.ズームToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ズームToolStripMenuItem.Text = "ズーム"
        '
        'オートToolStripMenuItem
        '
        Me.オートToolStripMenuItem.Name = "オートToolStripMenuItem"
        Me.オートToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.オートToolStripMenuItem.Text = "オート"
        '
        'Full画面ToolStripMenuItem
        '
        Me.Full画面ToolStripMenuItem.Name = "Full画面ToolStripMenuItem"
        Me.Full画面ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Full画面ToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.Full画面ToolStripMenuItem.Text = "Full画面"
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.真横ToolStripMenuItem, Me.センタリングToolStripMenuItem, Me.拡大ToolStripMenuItem, Me.縮小ToolStripMenuItem, Me.拡大縮小ToolStripMenuItem, Me.移動ToolStripMenuItem, Me.下反転ToolStripMenuItem, Me.右反転ToolStripMenuItem, Me.下コピーToolStripMenuItem1, Me.右コピーToolStripMenuItem1, Me.グラデーションToolStripMenuItem, Me.回転ToolStripMenuItem, Me.座標回転ToolStripMenuItem, Me.ピンポイント移動ToolStripMenuItem, Me.ピンポイント移動ToolStripMenuItem1, Me.前後入れ替えToolStripMenuItem, Me.Line変換ToolStripMenuItem, Me.自由曲線変換ToolStripMenuItem, Me.ペイント変換ToolStripMenuItem, Me.描画後クリアToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.編集ToolStripMenuItem.Text = "編集"
        '
        '真横ToolStripMenuItem
        '
        Me.真横ToolStripMenuItem.Name = "真横ToolStripMenuItem"
        Me.真横ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.真横ToolStripMenuItem.Text = "真横"
        '
        'センタリングToolStripMenuItem
        '
        Me.センタリングToolStripMenuItem.Name = "センタリングToolStripMenuItem"
        Me.センタリングToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.センタリングToolStripMenuItem.Text = "センタリング"
        '
        '拡大ToolStripMenuItem
        '
        Me.拡大ToolStripMenuItem.Name = "拡大ToolStripMenuItem"
        Me.拡大ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.拡大ToolStripMenuItem.Text = "拡大"
        '
        '縮小ToolStripMenuItem
        '
        Me.縮小ToolStripMenuItem.Name = "縮小ToolStripMenuItem"
        Me.縮小ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.縮小ToolStripMenuItem.Text = "縮小"
        '
        '拡大縮小ToolStripMenuItem
        '
        Me.拡大縮小ToolStripMenuItem.Name = "拡大縮小ToolStripMenuItem"
        Me.拡大縮小ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.拡大縮小ToolStripMenuItem.Text = "拡大縮小"
        '
        '移動ToolStripMenuItem
        '
        Me.移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.右ToolStripMenuItem, Me.左ToolStripMenuItem, Me.上ToolStripMenuItem, Me.下ToolStripMenuItem, Me.左上ToolStripMenuItem1, Me.右上ToolStripMenuItem1, Me.右下ToolStripMenuItem1, Me.左下ToolStripMenuItem1})
        Me.移動ToolStripMenuItem.Name = "移動ToolStripMenuItem"
        Me.移動ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.移動ToolStripMenuItem.Text = "移動"
        '
        '右ToolStripMenuItem
        '
        Me.右ToolStripMenuItem.Name = "右ToolStripMenuItem"
        Me.右ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.右ToolStripMenuItem.Text = "右"
        '
        '左ToolStripMenuItem
        '
        Me.左ToolStripMenuItem.Name = "左ToolStripMenuItem"
        Me.左ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.左ToolStripMenuItem.Text = "左"
        '
        '上ToolStripMenuItem
        '
        Me.上ToolStripMenuItem.Name = "上ToolStripMenuItem"
        Me.上ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.上ToolStripMenuItem.Text = "上"
        '
        '下ToolStripMenuItem
        '
        Me.下ToolStripMenuItem.Name = "下ToolStripMenuItem"
        Me.下ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.下ToolStripMenuItem.Text = "下"
        '
        '左上ToolStripMenuItem1
        '
        Me.左上ToolStripMenuItem1.Name = "左上ToolStripMenuItem1"
        Me.左上ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.左上ToolStripMenuItem1.Text = "左上"
        '
        '右上ToolStripMenuItem1
        '
        Me.右上ToolStripMenuItem1.Name = "右上ToolStripMenuItem1"
        Me.右上ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.右上ToolStripMenuItem1.Text = "右上"
        '
        '右下ToolStripMenuItem1
        '
        Me.右下ToolStripMenuItem1.Name = "右下ToolStripMenuItem1"
        Me.右下ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.右下ToolStripMenuItem1.Text = "右下"
        '
        '左下ToolStripMenuItem1
        '
        Me.左下ToolStripMenuItem1.Name = "左下ToolStripMenuItem1"
        Me.左下ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.左下ToolStripMenuItem1.Text = "左下"
        '
        '下反転ToolStripMenuItem
        '
        Me.下反転ToolStripMenuItem.Name = "下反転ToolStripMenuItem"
        Me.下反転ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.下反転ToolStripMenuItem.Text = "下反転"
        '
        '右反転ToolStripMenuItem
        '
        Me.右反転ToolStripMenuItem.Name = "右反転ToolStripMenuItem"
        Me.右反転ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.右反転ToolStripMenuItem.Text = "右反転"
        '
        '下コピーToolStripMenuItem1
        '
        Me.下コピーToolStripMenuItem1.Name = "下コピーToolStripMenuItem1"
        Me.下コピーToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.下コピーToolStripMenuItem1.Text = "下コピー"
        '
        '右コピーToolStripMenuItem1
        '
        Me.右コピーToolStripMenuItem1.Name = "右コピーToolStripMenuItem1"
        Me.右コピーToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.右コピーToolStripMenuItem1.Text = "右コピー"
        '
        'グラデーションToolStripMenuItem
        '
        Me.グラデーションToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.左ToolStripMenuItem1, Me.右ToolStripMenuItem1, Me.上ToolStripMenuItem1, Me.下ToolStripMenuItem1, Me.左上ToolStripMenuItem, Me.右上ToolStripMenuItem, Me.右下ToolStripMenuItem, Me.左下ToolStripMenuItem})
        Me.グラデーションToolStripMenuItem.Name = "グラデーションToolStripMenuItem"
        Me.グラデーションToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.グラデーションToolStripMenuItem.Text = "グラデーション"
        '
        '左ToolStripMenuItem1
        '
        Me.左ToolStripMenuItem1.Name = "左ToolStripMenuItem1"
        Me.左ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.左ToolStripMenuItem1.Text = "左"
        '
        '右ToolStripMenuItem1
        '
        Me.右ToolStripMenuItem1.Name = "右ToolStripMenuItem1"
        Me.右ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.右ToolStripMenuItem1.Text = "右"
        '
        '上ToolStripMenuItem1
        '
        Me.上ToolStripMenuItem1.Name = "上ToolStripMenuItem1"
        Me.上ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.上ToolStripMenuItem1.Text = "上"
        '
        '下ToolStripMenuItem1
        '
        Me.下ToolStripMenuItem1.Name = "下ToolStripMenuItem1"
        Me.下ToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.下ToolStripMenuItem1.Text = "下"
        '
        '左上ToolStripMenuItem
        '
        Me.左上ToolStripMenuItem.Name = "左上ToolStripMenuItem"
        Me.左上ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.左上ToolStripMenuItem.Text = "左上"
        '
        '右上ToolStripMenuItem
        '
        Me.右上ToolStripMenuItem.Name = "右上ToolStripMenuItem"
        Me.右上ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.右上ToolStripMenuItem.Text = "右上"
        '
        '右下ToolStripMenuItem
        '
        Me.右下ToolStripMenuItem.Name = "右下ToolStripMenuItem"
        Me.右下ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.右下ToolStripMenuItem.Text = "右下"
        '
        '左下ToolStripMenuItem
        '
        Me.左下ToolStripMenuItem.Name = "左下ToolStripMenuItem"
        Me.左下ToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.左下ToolStripMenuItem.Text = "左下"
        '
        '回転ToolStripMenuItem
        '
        Me.回転ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.回転ToolStripMenuItem1, Me.度ToolStripMenuItem7, Me.度ToolStripMenuItem, Me.度ToolStripMenuItem1, Me.度ToolStripMenuItem2, Me.度ToolStripMenuItem3, Me.度ToolStripMenuItem4, Me.度ToolStripMenuItem5, Me.度ToolStripMenuItem6, Me.太さを角度指定ToolStripMenuItem})
        Me.回転ToolStripMenuItem.Name = "回転ToolStripMenuItem"
        Me.回転ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.回転ToolStripMenuItem.Text = "回転"
        '
        '回転ToolStripMenuItem1
        '
        Me.回転ToolStripMenuItem1.Name = "回転ToolStripMenuItem1"
        Me.回転ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.回転ToolStripMenuItem1.Text = "回転"
        '
        '度ToolStripMenuItem7
        '
        Me.度ToolStripMenuItem7.Name = "度ToolStripMenuItem7"
        Me.度ToolStripMenuItem7.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem7.Text = "0度"
        '
        '度ToolStripMenuItem
        '
        Me.度ToolStripMenuItem.Name = "度ToolStripMenuItem"
        Me.度ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem.Text = "45度"
        '
        '度ToolStripMenuItem1
        '
        Me.度ToolStripMenuItem1.Name = "度ToolStripMenuItem1"
        Me.度ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem1.Text = "90度"
        '
        '度ToolStripMenuItem2
        '
        Me.度ToolStripMenuItem2.Name = "度ToolStripMenuItem2"
        Me.度ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem2.Text = "135度"
        '
        '度ToolStripMenuItem3
        '
        Me.度ToolStripMenuItem3.Name = "度ToolStripMenuItem3"
        Me.度ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem3.Text = "180度"
        '
        '度ToolStripMenuItem4
        '
        Me.度ToolStripMenuItem4.Name = "度ToolStripMenuItem4"
        Me.度ToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem4.Text = "225度"
        '
        '度ToolStripMenuItem5
        '
        Me.度ToolStripMenuItem5.Name = "度ToolStripMenuItem5"
        Me.度ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem5.Text = "270度"
        '
        '度ToolStripMenuItem6
        '
        Me.度ToolStripMenuItem6.Name = "度ToolStripMenuItem6"
        Me.度ToolStripMenuItem6.Size = New System.Drawing.Size(152, 22)
        Me.度ToolStripMenuItem6.Text = "315度"
        '
        '太さを角度指定ToolStripMenuItem
        '
        Me.太さを角度指定ToolStripMenuItem.Name = "太さを角度指定ToolStripMenuItem"
        Me.太さを角度指定ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.太さを角度指定ToolStripMenuItem.Text = "太さを角度指定"
        '
        '座標回転ToolStripMenuItem
        '
        Me.座標回転ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.時計方向ToolStripMenuItem, Me.反時計方向ToolStripMenuItem, Me.時計方向９０度ToolStripMenuItem, Me.D回転ToolStripMenuItem})
        Me.座標回転ToolStripMenuItem.Name = "座標回転ToolStripMenuItem"
        Me.座標回転ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.座標回転ToolStripMenuItem.Text = "座標回転"
        '
        '時計方向ToolStripMenuItem
        '
        Me.時計方向ToolStripMenuItem.Name = "時計方向ToolStripMenuItem"
        Me.時計方向ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.時計方向ToolStripMenuItem.Text = "時計方向"
        '
        '反時計方向ToolStripMenuItem
        '
        Me.反時計方向ToolStripMenuItem.Name = "反時計方向ToolStripMenuItem"
        Me.反時計方向ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.反時計方向ToolStripMenuItem.Text = "反時計方向"
        '
        '時計方向９０度ToolStripMenuItem
        '
        Me.時計方向９０度ToolStripMenuItem.Name = "時計方向９０度ToolStripMenuItem"
        Me.時計方向９０度ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.時計方向９０度ToolStripMenuItem.Text = "時計方向９０度"
        '
        'D回転ToolStripMenuItem
        '
        Me.D回転ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.反時計方向ToolStripMenuItem1, Me.時計方向ToolStripMenuItem1, Me.Ｘ軸反時計ToolStripMenuItem, Me.Ｘ軸時計ToolStripMenuItem})
        Me.D回転ToolStripMenuItem.Name = "D回転ToolStripMenuItem"
        Me.D回転ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.D回転ToolStripMenuItem.Text = "3D回転"
        '
        '反時計方向ToolStripMenuItem1
        '
        Me.反時計方向ToolStripMenuItem1.Name = "反時計方向ToolStripMenuItem1"
        Me.反時計方向ToolStripMenuItem1.Size = New System.Drawing.Size(128, 22)
        Me.反時計方向ToolStripMenuItem1.Text = "反時計方向"
        '
        '時計方向ToolStripMenuItem1
        '
        Me.時計方向ToolStripMenuItem1.Name = "時計方向ToolStripMenuItem1"
        Me.時計方向ToolStripMenuItem1.Size = New System.Drawing.Size(128, 22)
        Me.時計方向ToolStripMenuItem1.Text = "時計方向"
        '
        'Ｘ軸反時計ToolStripMenuItem
        '
        Me.Ｘ軸反時計ToolStripMenuItem.Name = "Ｘ軸反時計ToolStripMenuItem"
        Me.Ｘ軸反時計ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.Ｘ軸反時計ToolStripMenuItem.Text = "Ｘ軸反時計"
        '
        'Ｘ軸時計ToolStripMenuItem
        '
        Me.Ｘ軸時計ToolStripMenuItem.Name = "Ｘ軸時計ToolStripMenuItem"
        Me.Ｘ軸時計ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.Ｘ軸時計ToolStripMenuItem.Text = "Ｘ軸時計"
        '
        'ピンポイント移動ToolStripMenuItem
        '
        Me.ピンポイント移動ToolStripMenuItem.Name = "ピンポイント移動ToolStripMenuItem"
        Me.ピンポイント移動ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ピンポイント移動ToolStripMenuItem.Text = "ピンポイント移動"
        '
        'ピンポイント移動ToolStripMenuItem1
        '
        Me.ピンポイント移動ToolStripMenuItem1.Name = "ピンポイント移動ToolStripMenuItem1"
        Me.ピンポイント移動ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.ピンポイント移動ToolStripMenuItem1.Text = "ピンポイント移動"
        '
        '前後入れ替えToolStripMenuItem
        '
        Me.前後入れ替えToolStripMenuItem.Name = "前後入れ替えToolStripMenuItem"
        Me.前後入れ替えToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.前後入れ替えToolStripMenuItem.Text = "前後入れ替え"
        '
        'Line変換ToolStripMenuItem
        '
        Me.Line変換ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ソリッドToolStripMenuItem, Me.ブラシToolStripMenuItem3, Me.戻すToolStripMenuItem})
        Me.Line変換ToolStripMenuItem.Name = "Line変換ToolStripMenuItem"
        Me.Line変換ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Line変換ToolStripMenuItem.Text = "Line変換"
        '
        'ソリッドToolStripMenuItem
        '
        Me.ソリッドToolStripMenuItem.Name = "ソリッドToolStripMenuItem"
        Me.ソリッドToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ソリッドToolStripMenuItem.Text = "ソリッド"
        '
        'ブラシToolStripMenuItem3
        '
        Me.ブラシToolStripMenuItem3.Name = "ブラシToolStripMenuItem3"
        Me.ブラシToolStripMenuItem3.Size = New System.Drawing.Size(116, 22)
        Me.ブラシToolStripMenuItem3.Text = "ブラシ"
        '
        '戻すToolStripMenuItem
        '
        Me.戻すToolStripMenuItem.Name = "戻すToolStripMenuItem"
        Me.戻すToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.戻すToolStripMenuItem.Text = "戻す"
        '
        '自由曲線変換ToolStripMenuItem
        '
        Me.自由曲線変換ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.線に変換ToolStripMenuItem, Me.太さを変換ToolStripMenuItem})
        Me.自由曲線変換ToolStripMenuItem.Name = "自由曲線変換ToolStripMenuItem"
        Me.自由曲線変換ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.自由曲線変換ToolStripMenuItem.Text = "自由曲線変換"
        '
        '線に変換ToolStripMenuItem
        '
        Me.線に変換ToolStripMenuItem.Name = "線に変換ToolStripMenuItem"
        Me.線に変換ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.線に変換ToolStripMenuItem.Text = "線に変換"
        '
        '太さを変換ToolStripMenuItem
        '
        Me.太さを変換ToolStripMenuItem.Name = "太さを変換ToolStripMenuItem"
        Me.太さを変換ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.太さを変換ToolStripMenuItem.Text = "太さを変換"
        '
        'ペイント変換ToolStripMenuItem
        '
        Me.ペイント変換ToolStripMenuItem.Name = "ペイント変換ToolStripMenuItem"
        Me.ペイント変換ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ペイント変換ToolStripMenuItem.Text = "ペイント変換"
        '
        '描画後クリアToolStripMenuItem
        '
        Me.描画後クリアToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.中間のみ変換ToolStripMenuItem, Me.最終行のみ変換ToolStripMenuItem})
        Me.描画後クリアToolStripMenuItem.Name = "描画後クリアToolStripMenuItem"
        Me.描画後クリアToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.描画後クリアToolStripMenuItem.Text = "描画後クリア"
        '
        '中間のみ変換ToolStripMenuItem
        '
        Me.中間のみ変換ToolStripMenuItem.Name = "中間のみ変換ToolStripMenuItem"
        Me.中間のみ変換ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.中間のみ変換ToolStripMenuItem.Text = "中間のみ変換"
        '
        '最終行のみ変換ToolStripMenuItem
        '
        Me.最終行のみ変換ToolStripMenuItem.Name = "最終行のみ変換ToolStripMenuItem"
        Me.最終行のみ変換ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.最終行のみ変換ToolStripMenuItem.Text = "最終行のみ変換"
        '
        '補助ToolStripMenuItem
        '
        Me.補助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.一つ戻すToolStripMenuItem, Me.真縦ToolStripMenuItem1, Me.入りToolStripMenuItem1, Me.はねToolStripMenuItem1, Me.線ToolStripMenuItem1, Me.円ToolStripMenuItem1, Me.四角ToolStripMenuItem1, Me.枠付きToolStripMenuItem, Me.多角形塗りつぶしToolStripMenuItem, Me.自由曲線ToolStripMenuItem, Me.文字列ToolStripMenuItem, Me.升目ToolStripMenuItem, Me.F3補助ToolStripMenuItem, Me.F10補助ToolStripMenuItem, Me.Ren1ToolStripMenuItem})
        Me.補助ToolStripMenuItem.Name = "補助ToolStripMenuItem"
        Me.補助ToolStripMenuItem.Size = New System.Drawing.Size(36, 20)
        Me.補助ToolStripMenuItem.Text = "補助"
        '
        '一つ戻すToolStripMenuItem
        '
        Me.一つ戻すToolStripMenuItem.Name = "一つ戻すToolStripMenuItem"
        Me.一つ戻すToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.一つ戻すToolStripMenuItem.Text = "一つ戻す"
        '
        '真縦ToolStripMenuItem1
        '
        Me.真縦ToolStripMenuItem1.Name = "真縦ToolStripMenuItem1"
        Me.真縦ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.真縦ToolStripMenuItem1.Text = "真縦"
        '
        '入りToolStripMenuItem1
        '
        Me.入りToolStripMenuItem1.Name = "入りToolStripMenuItem1"
        Me.入りToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.入りToolStripMenuItem1.Text = "入り"
        '
        'はねToolStripMenuItem1
        '
        Me.はねToolStripMenuItem1.Name = "はねToolStripMenuItem1"
        Me.はねToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.はねToolStripMenuItem1.Text = "はね"
        '
        '線ToolStripMenuItem1
        '
        Me.線ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ソリドペンToolStripMenuItem, Me.ブラシToolStripMenuItem})
        Me.線ToolStripMenuItem1.Name = "線ToolStripMenuItem1"
        Me.線ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.線ToolStripMenuItem1.Text = "線"
        '
        'ソリドペンToolStripMenuItem
        '
        Me.ソリドペンToolStripMenuItem.Name = "ソリドペンToolStripMenuItem"
        Me.ソリドペンToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.ソリドペンToolStripMenuItem.Text = "ソリドペン"
        '
        'ブラシToolStripMenuItem
        '
        Me.ブラシToolStripMenuItem.Name = "ブラシToolStripMenuItem"
        Me.ブラシToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.ブラシToolStripMenuItem.Text = "ブラシ"
        '
        '円ToolStripMenuItem1
        '
        Me.円ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.塗らないToolStripMenuItem, Me.塗りつぶすToolStripMenuItem2, Me.ハッチブラシToolStripMenuItem1, Me.ブラシToolStripMenuItem1, Me.テクスチャーToolStripMenuItem, Me.グラデーションToolStripMenuItem2})
        Me.円ToolStripMenuItem1.Name = "円ToolStripMenuItem1"
        Me.円ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.円ToolStripMenuItem1.Text = "円"
        '
        '塗らないToolStripMenuItem
        '
        Me.塗らないToolStripMenuItem.Name = "塗らないToolStripMenuItem"
        Me.塗らないToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.塗らないToolStripMenuItem.Text = "塗らない"
        '
        '塗りつぶすToolStripMenuItem2
        '
        Me.塗りつぶすToolStripMenuItem2.Name = "塗りつぶすToolStripMenuItem2"
        Me.塗りつぶすToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.塗りつぶすToolStripMenuItem2.Text = "塗りつぶす"
        '
        'ハッチブラシToolStripMenuItem1
        '
        Me.ハッチブラシToolStripMenuItem1.Name = "ハッチブラシToolStripMenuItem1"
        Me.ハッチブラシToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ハッチブラシToolStripMenuItem1.Text = "ハッチブラシ"
        '
        'ブラシToolStripMenuItem1
        '
        Me.ブラシToolStripMenuItem1.Name = "ブラシToolStripMenuItem1"
        Me.ブラシToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ブラシToolStripMenuItem1.Text = "ブラシ"
        '
        'テクスチャーToolStripMenuItem
        '
        Me.テクスチャーToolStripMenuItem.Name = "テクスチャーToolStripMenuItem"
        Me.テクスチャーToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.テクスチャーToolStripMenuItem.Text = "テクスチャー"
        '
        'グラデーションToolStripMenuItem2
        '
        Me.グラデーションToolStripMenuItem2.Name = "グラデーションToolStripMenuItem2"
        Me.グラデーションToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.グラデーションToolStripMenuItem2.Text = "グラデーション"
        '
        '四角ToolStripMenuItem1
        '
        Me.四角ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.塗らないToolStripMenuItem1, Me.塗りつぶすToolStripMenuItem3, Me.ハッチブラシToolStripMenuItem, Me.ブラシToolStripMenuItem2, Me.テクスチャーToolStripMenuItem1, Me.グラデーションToolStripMenuItem3})
        Me.四角ToolStripMenuItem1.Name = "四角ToolStripMenuItem1"
        Me.四角ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.四角ToolStripMenuItem1.Text = "四角"
        '
        '塗らないToolStripMenuItem1
        '
        Me.塗らないToolStripMenuItem1.Name = "塗らないToolStripMenuItem1"
        Me.塗らないToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.塗らないToolStripMenuItem1.Text = "塗らない"
        '
        '塗りつぶすToolStripMenuItem3
        '
        Me.塗りつぶすToolStripMenuItem3.Name = "塗りつぶすToolStripMenuItem3"
        Me.塗りつぶすToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.塗りつぶすToolStripMenuItem3.Text = "塗りつぶす"
        '
        'ハッチブラシToolStripMenuItem
        '
        Me.ハッチブラシToolStripMenuItem.Name = "ハッチブラシToolStripMenuItem"
        Me.ハッチブラシToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ハッチブラシToolStripMenuItem.Text = "ハッチブラシ"
        '
        'ブラシToolStripMenuItem2
        '
        Me.ブラシToolStripMenuItem2.Name = "ブラシToolStripMenuItem2"
        Me.ブラシToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ブラシToolStripMenuItem2.Text = "ブラシ"
        '
        'テクスチャーToolStripMenuItem1
        '
        Me.テクスチャーToolStripMenuItem1.Name = "テクスチャーToolStripMenuItem1"
        Me.テクスチャーToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.テクスチャーToolStripMenuItem1.Text = "テクスチャー"
        '
        'グラデーションToolStripMenuItem3
        '
        Me.グラデーションToolStripMenuItem3.Name = "グラデーションToolStripMenuItem3"
        Me.グラデーションToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.グラデーションToolStripMenuItem3.Text = "グラデーション"
        '
        '枠付きToolStripMenuItem
        '
        Me.枠付きToolStripMenuItem.Name = "枠付きToolStripMenuItem"
        Me.枠付きToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.枠付きToolStripMenuItem.Text = "枠付き"
        '
        '多角形塗りつぶしToolStripMenuItem
        '
        Me.多角形塗りつぶしToolStripMenuItem.Name = "多角形塗りつぶしToolStripMenuItem"
        Me.多角形塗りつぶしToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.多角形塗りつぶしToolStripMenuItem.Text = "多角形塗りつぶし"
        '
        '自由曲線ToolStripMenuItem
        '
        Me.自由曲線ToolStripMenuItem.Name = "自由曲線ToolStripMenuItem"
        Me.自由曲線ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.自由曲線ToolStripMenuItem.Text = "自由曲線"
        '
        '文字列ToolStripMenuItem
        '
        Me.文字列ToolStripMenuItem.Name = "文字列ToolStripMenuItem"
        Me.文字列ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.文字列ToolStripMenuItem.Text = "文字列"
        '
        '升目ToolStripMenuItem
        '
        Me.升目ToolStripMenuItem.Name = "升目ToolStripMenuItem"
        Me.升目ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.升目ToolStripMenuItem.Text = "升目"
        '
        'F3補助ToolStripMenuItem
        '
        Me.F3補助ToolStripMenuItem.Name = "F3補助ToolStripMenuItem"
        Me.F3補助ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.F3補助ToolStripMenuItem.Text = "F3補助"
        '
        'F10補助ToolStripMenuItem
        '
        Me.F10補助ToolStripMenuItem.Name = "F10補助ToolStripMenuItem"
        Me.F10補助ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.F10補助ToolStripMenuItem.Text = "F10補助"
        '
        'Ren1ToolStripMenuItem
        '
        Me.Ren1ToolStripMenuItem.Name = "Ren1ToolStripMenuItem"
        Me.Ren1ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.Ren1ToolStripMenuItem.Text = "Ren1"
        '
        'スティックピクチャーToolStripMenuItem2
        '
        Me.スティックピクチャーToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｚ座標結合ToolStripMenuItem, Me.キャリブレーションToolStripMenuItem, Me.ポイント色結合ToolStripMenuItem, Me.サイクル数設定ToolStripMenuItem, Me.ポイントサイズ変更ToolStripMenuItem, Me.色指定ToolStripMenuItem, Me.線種変更ToolStripMenuItem, Me.X軸固定ToolStripMenuItem, Me.Y軸固定ToolStripMenuItem, Me.ポイント表示ToolStripMenuItem, Me.座標変換ToolStripMenuItem, Me.Ｚ座標追加ToolStripMenuItem, Me.連続作成保存ToolStripMenuItem, Me.距離計測ToolStripMenuItem, Me.顔面一括作成ToolStripMenuItem, Me.凹面一括処理ToolStripMenuItem})
        Me.スティックピクチャーToolStripMenuItem2.Name = "スティックピクチャーToolStripMenuItem2"
        Me.スティックピクチャーToolStripMenuItem2.Size = New System.Drawing.Size(132, 20)
        Me.スティックピクチャーToolStripMenuItem2.Text = "スティックピクチャー"
        '
        'Ｚ座標結合ToolStripMenuItem
        '
        Me.Ｚ座標結合ToolStripMenuItem.Name = "Ｚ座標結合ToolStripMenuItem"
        Me.Ｚ座標結合ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.Ｚ座標結合ToolStripMenuItem.Text = "Ｚ座標結合"
        '
        'キャリブレーションToolStripMenuItem
        '
        Me.キャリブレーションToolStripMenuItem.Name = "キャリブレーションToolStripMenuItem"
        Me.キャリブレーションToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.キャリブレーションToolStripMenuItem.Text = "キャリブレーション"
        '
        'ポイント色結合ToolStripMenuItem
        '
        Me.ポイント色結合ToolStripMenuItem.Name = "ポイント色結合ToolStripMenuItem"
        Me.ポイント色結合ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ポイント色結合ToolStripMenuItem.Text = "ポイント色結合"
        '
        'サイクル数設定ToolStripMenuItem
        '
        Me.サイクル数設定ToolStripMenuItem.Name = "サイクル数設定ToolStripMenuItem"
        Me.サイクル数設定ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.サイクル数設定ToolStripMenuItem.Text = "サイクル数設定"
        '
        'ポイントサイズ変更ToolStripMenuItem
        '
        Me.ポイントサイズ変更ToolStripMenuItem.Name = "ポイントサイズ変更ToolStripMenuItem"
        Me.ポイントサイズ変更ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ポイントサイズ変更ToolStripMenuItem.Text = "ポイントサイズ変更"
        '
        '色指定ToolStripMenuItem
        '
        Me.色指定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自動設定ToolStripMenuItem, Me.マニュアル設定ToolStripMenuItem, Me.黒ToolStripMenuItem, Me.青ToolStripMenuItem, Me.赤ToolStripMenuItem, Me.ピンクToolStripMenuItem, Me.水色ToolStripMenuItem, Me.緑ToolStripMenuItem, Me.黄色ToolStripMenuItem, Me.白ToolStripMenuItem})
        Me.色指定ToolStripMenuItem.Name = "色指定ToolStripMenuItem"
        Me.色指定ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.色指定ToolStripMenuItem.Text = "色指定"
        '
        '自動設定ToolStripMenuItem
        '
        Me.自動設定ToolStripMenuItem.Name = "自動設定ToolStripMenuItem"
        Me.自動設定ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.自動設定ToolStripMenuItem.Text = "自動設定"
        '
        'マニュアル設定ToolStripMenuItem
        '
        Me.マニュアル設定ToolStripMenuItem.Name = "マニュアル設定ToolStripMenuItem"
        Me.マニュアル設定ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.マニュアル設定ToolStripMenuItem.Text = "マニュアル設定"
        '
        '黒ToolStripMenuItem
        '
        Me.黒ToolStripMenuItem.Name = "黒ToolStripMenuItem"
        Me.黒ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.黒ToolStripMenuItem.Text = "黒"
        '
        '青ToolStripMenuItem
        '
        Me.青ToolStripMenuItem.Name = "青ToolStripMenuItem"
        Me.青ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.青ToolStripMenuItem.Text = "青"
        '
        '赤ToolStripMenuItem
        '
        Me.赤ToolStripMenuItem.Name = "赤ToolStripMenuItem"
        Me.赤ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.赤ToolStripMenuItem.Text = "赤"
        '
        'ピンクToolStripMenuItem
        '
        Me.ピンクToolStripMenuItem.Name = "ピンクToolStripMenuItem"
        Me.ピンクToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ピンクToolStripMenuItem.Text = "ピンク"
        '
        '水色ToolStripMenuItem
        '
        Me.水色ToolStripMenuItem.Name = "水色ToolStripMenuItem"
        Me.水色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.水色ToolStripMenuItem.Text = "水色"
        '
        '緑ToolStripMenuItem
        '
        Me.緑ToolStripMenuItem.Name = "緑ToolStripMenuItem"
        Me.緑ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.緑ToolStripMenuItem.Text = "緑"
        '
        '黄色ToolStripMenuItem
        '
        Me.黄色ToolStripMenuItem.Name = "黄色ToolStripMenuItem"
        Me.黄色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.黄色ToolStripMenuItem.Text = "黄色"
        '
        '白ToolStripMenuItem
        '
        Me.白ToolStripMenuItem.Name = "白ToolStripMenuItem"
        Me.白ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.白ToolStripMenuItem.Text = "白"
        '
        '線種変更ToolStripMenuItem
        '
        Me.線種変更ToolStripMenuItem.Name = "線種変更ToolStripMenuItem"
        Me.線種変更ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.線種変更ToolStripMenuItem.Text = "線種変更"
        '
        'X軸固定ToolStripMenuItem
        '
        Me.X軸固定ToolStripMenuItem.Name = "X軸固定ToolStripMenuItem"
        Me.X軸固定ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.X軸固定ToolStripMenuItem.Text = "X軸固定"
        '
        'Y軸固定ToolStripMenuItem
        '
        Me.Y軸固定ToolStripMenuItem.Name = "Y軸固定ToolStripMenuItem"
        Me.Y軸固定ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.Y軸固定ToolStripMenuItem.Text = "Y軸固定"
        '
        'ポイント表示ToolStripMenuItem
        '
        Me.ポイント表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ポイントToolStripMenuItem, Me.指定ポイントToolStripMenuItem})
        Me.ポイント表示ToolStripMenuItem.Name = "ポイント表示ToolStripMenuItem"
        Me.ポイント表示ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ポイント表示ToolStripMenuItem.Text = "ポイント表示"
        '
        '全ポイントToolStripMenuItem
        '
        Me.全ポイントToolStripMenuItem.Name = "全ポイントToolStripMenuItem"
        Me.全ポイントToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.全ポイントToolStripMenuItem.Text = "全ポイント"
        '
        '指定ポイントToolStripMenuItem
        '
        Me.指定ポイントToolStripMenuItem.Name = "指定ポイントToolStripMenuItem"
        Me.指定ポイントToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.指定ポイントToolStripMenuItem.Text = "指定ポイント"
        '
        '座標変換ToolStripMenuItem
        '
        Me.座標変換ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＺToＸToolStripMenuItem, Me.ＺToＹToolStripMenuItem})
        Me.座標変換ToolStripMenuItem.Name = "座標変換ToolStripMenuItem"
        Me.座標変換ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.座標変換ToolStripMenuItem.Text = "座標変換"
        '
        'ＺToＸToolStripMenuItem
        '
        Me.ＺToＸToolStripMenuItem.Name = "ＺToＸToolStripMenuItem"
        Me.ＺToＸToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.ＺToＸToolStripMenuItem.Text = "ＺToＸ"
        '
        'ＺToＹToolStripMenuItem
        '
        Me.ＺToＹToolStripMenuItem.Name = "ＺToＹToolStripMenuItem"
        Me.ＺToＹToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.ＺToＹToolStripMenuItem.Text = "ＺToＹ"
        '
        'Ｚ座標追加ToolStripMenuItem
        '
        Me.Ｚ座標追加ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.個別追加ToolStripMenuItem, Me.全体追加ToolStripMenuItem})
        Me.Ｚ座標追加ToolStripMenuItem.Name = "Ｚ座標追加ToolStripMenuItem"
        Me.Ｚ座標追加ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.Ｚ座標追加ToolStripMenuItem.Text = "Ｚ座標追加"
        '
        '個別追加ToolStripMenuItem
        '
        Me.個別追加ToolStripMenuItem.Name = "個別追加ToolStripMenuItem"
        Me.個別追加ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.個別追加ToolStripMenuItem.Text = "個別追加"
        '
        '全体追加ToolStripMenuItem
        '
        Me.全体追加ToolStripMenuItem.Name = "全体追加ToolStripMenuItem"
        Me.全体追加ToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.全体追加ToolStripMenuItem.Text = "全体追加"
        '
        '連続作成保存ToolStripMenuItem
        '
        Me.連続作成保存ToolStripMenuItem.Name = "連続作成保存ToolStripMenuItem"
        Me.連続作成保存ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.連続作成保存ToolStripMenuItem.Text = "連続作成保存"
        '
        '距離計測ToolStripMenuItem
        '
        Me.距離計測ToolStripMenuItem.Name = "距離計測ToolStripMenuItem"
        Me.距離計測ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.距離計測ToolStripMenuItem.Text = "距離計測"
        '
        '顔面一括作成ToolStripMenuItem
        '
        Me.顔面一括作成ToolStripMenuItem.Name = "顔面一括作成ToolStripMenuItem"
        Me.顔面一括作成ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.顔面一括作成ToolStripMenuItem.Text = "顔面一括作成"
        '
        '凹面一括処理ToolStripMenuItem
        '
        Me.凹面一括処理ToolStripMenuItem.Name = "凹面一括処理ToolStripMenuItem"
        Me.凹面一括処理ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.凹面一括処理ToolStripMenuItem.Text = "凹面一括処理"
        '
        '拡張設定ToolStripMenuItem
        '
        Me.拡張設定ToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.拡張設定ToolStripMenuItem.Name = "拡張設定ToolStripMenuItem"
        Me.拡張設定ToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.拡張設定ToolStripMenuItem.Text = "拡張設定１"
        '
        '拡張２設定ToolStripMenuItem
        '
        Me.拡張２設定ToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.拡張２設定ToolStripMenuItem.Name = "拡張２設定ToolStripMenuItem"
        Me.拡張２設定ToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.拡張２設定ToolStripMenuItem.Text = "拡張設定２"
        '
        '直前のデータを追加ToolStripMenuItem
        '
        Me.直前のデータを追加ToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.直前のデータを追加ToolStripMenuItem.Name = "直前のデータを追加ToolStripMenuItem"
        Me.直前のデータを追加ToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.直前のデータを追加ToolStripMenuItem.Text = "直前のデータを追加"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンス登録"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ｋ数="
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(46, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(96, 30)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.ReadOnly = True
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 19)
        Me.NumericUpDown1.TabIndex = 0
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(164, 28)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(192, 28)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(224, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(780, 19)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.Location = New System.Drawing.Point(224, 28)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(780, 24)
        Me.PictureBox7.TabIndex = 7
        Me.PictureBox7.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 584)
        Me.Panel1.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1004, 570)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(960, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(900, 30)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(50, 19)
        Me.NumericUpDown2.TabIndex = 10
        Me.NumericUpDown2.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(150, 125)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(800, 56)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(150, 150)
        Me.ToolStripContainer1.TabIndex = 11
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "zalmerix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ﾌｧｲﾙToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 画像ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カラーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カラーパレットToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スクリーン上の色取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全体を現在の色に変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最初の色のRBGを取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最後の色のRGBを取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線の太さ取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最初の太さを取得ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最後の太さを取得ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 描画データ初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スクリーン初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 描画ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通常描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 影付き描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 影付き描画ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 影付き描画ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 真横ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents センタリングToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡大ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 縮小ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下反転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右反転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下コピーToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右コピーToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 補助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一つ戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 真縦ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 入りToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents はねToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 円ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 塗らないToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 塗りつぶすToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 四角ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 塗らないToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 塗りつぶすToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 升目ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 再描画ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 間隔ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 文字列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents 色入れ替えToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｍ１をＭ２へToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｍ２をＭ１へToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左上ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右下ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左下ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グラデーションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右下ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 左下ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右上ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents クリップボードより張り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents クリップボードへ保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 画像操作ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡大ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 縮小ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 回転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 回転ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ピンポイント移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 枠付きToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 左右反転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上下反転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上下左右反転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書き保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書き保存ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ソリドペンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブラシToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ハッチブラシToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ハッチブラシToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブラシToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブラシToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ソリッドToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ブラシToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 太さを角度指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自由曲線ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自由曲線変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線に変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 太さを変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 座標回転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 時計方向ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反時計方向ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 時計方向９０度ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 度ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents テクスチャーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents テクスチャーToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents グラデーションToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グラデーションToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 描画ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全体指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 継続指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ライセンス登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 時間描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アプリケーションの終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents センタリングToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ネガティブイメージToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セピアイメージToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 透明イメージToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 多角形塗りつぶしToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents モノイメージToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景色設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重ね合わせ呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ペイント変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 描画後クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M1M2リセットToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中間のみ変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最終行のみ変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポイント描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 点ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 影付き点ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 円ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡大縮小ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 手書き風描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コマ送り描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 旧呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 旧ｽﾃｨｯｸﾋﾟｸﾁｬｰToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 初回呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 連続呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents サイズ調整呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 手書き風呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スティックピクチャー呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スティックピクチャーToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｚ座標結合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
