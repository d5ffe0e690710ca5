' Declares, as one part of the partial Form1 class, the form's menu item fields, each a WithEvents
' ToolStripMenuItem so that any method with a matching Handles clause receives that item's events.
' Nothing here creates the items, so each field stays Nothing until something assigns it. Because
' of WithEvents, assigning a new item moves Handles-bound handlers from the old item to the new
' one.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace these items. Changing a
    ''' field's type or name breaks every Handles clause that refers to it.
    ''' </summary>
    Friend WithEvents キャリブレーションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポイント色結合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents サイクル数設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポイントサイズ変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 色指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自動設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マニュアル設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 線種変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X軸固定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Y軸固定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポイント表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全ポイントToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 指定ポイントToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 座標変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The full-width characters in these two names are part of the identifiers, so every Handles
    ''' clause and reference must spell them exactly the same way.
    ''' </summary>
    Friend WithEvents ＺToＸToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＺToＹToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｚ座標追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These eight fields are independent items: nothing here groups them or makes their checked
    ''' states mutually exclusive.
    ''' </summary>
    Friend WithEvents 黒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 青ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 赤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ピンクToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 水色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 緑ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 黄色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 白ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 連続作成保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 距離計測ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 個別追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全体追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ペイント描画無効ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前後入れ替えToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 射撃呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 連続呼出描画後クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The trailing digit is part of the identifier and must be kept as written wherever the field
    ''' is referenced.
    ''' </summary>
    Friend WithEvents ピンポイント移動ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景に移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ノーマルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like the field above, this name includes a trailing digit that references must match.
    ''' </summary>
    Friend WithEvents センタリングToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ズームToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 碁盤呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 碁盤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 枠線ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 右移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order of these declarations does not set menu order, which comes from how each item is
    ''' added to a menu's item collection.
    ''' </summary>
    Friend WithEvents 左移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
