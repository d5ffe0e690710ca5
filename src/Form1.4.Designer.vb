Partial Class Form1
    Inherits System.Windows.Forms.Form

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
