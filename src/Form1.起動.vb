' Sets up the main window at load time. It sizes the drawing and text areas to the form, seeds the
' drawing colour, line width and rotation, and stores two preset colours in their swatch boxes. It
' also refuses a second running copy by using a named mutex. The mutex in objMutex is taken in
' Load and closed in FormClosed. The shared 赤, 緑 and 青 fields are reused as scratch values several
' times in Load, so they end holding 0, 0, 0.
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents 上移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チェックリスト呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 画像切取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カレンダー呼び出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 卓球呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents テニス呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バドミントン呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡張設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ユーザー指定呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景から戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 結合呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スライドショーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents 文字入替呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Full画面ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拡張２設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 短歌等ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鍵盤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIDIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 直前のデータを追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F3補助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F10補助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 楽器呼出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents D回転ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反時計方向ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 時計方向ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｘ軸反時計ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ｘ軸時計ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 入力時交互に色をToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景描画ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイルからToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景からToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景と入替ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 顔面一括作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 凹面一括処理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ren1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Named system mutex kept for the life of the form: created in Form1_Load and closed in
    ''' Form1_FormClosed.
    ''' </summary>
    Private objMutex As Mutex

    Private Sub Form1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ライセンス = 1


        ' Both controls fill the form less a fixed margin of 20 pixels across and 70 down; an
        ' 800×600 form gives 780×530.
        PictureBox1.Width = Me.Width - 20
        PictureBox1.Height = Me.Height - 70
        TextBox1.Width = Me.Width - 20
        TextBox1.Height = Me.Height - 70
        ' With this off, the up and down arrow keys no longer step NumericUpDown1's value.
        NumericUpDown1.InterceptArrowKeys = False
        PictureBox1.Cursor = Cursors.Cross
        PictureBox7.BackColor = Nothing       'その点を見える様にする
        赤 = 255
        緑 = 0
        青 = 255
        ren = 1
        太さ = NumericUpDown1.Value
        回転角 = 0
        PictureBox7.Refresh()
        線情報()
        ' Stretches PictureBox7 from its current left edge to 20 pixels short of the form's width.
        PictureBox7.Width = Me.Width - PictureBox7.Left - 20
        ' These are picture size minus form size, so with the sizing above they come out negative:
        ' 780−800 = −20 and 530−600 = −70.
        x_max = PictureBox1.Width - Me.Width
        y_max = PictureBox1.Height - Me.Height
        ' The working folder starts at the current user's desktop.
        stCurrentDir = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        赤 = 255
        緑 = 255
        青 = 255
        ' White is shown in PictureBox6 and kept as the M2 colour, so it survives the scratch
        ' colour fields being overwritten next.
        PictureBox6.BackColor = Color.FromArgb(赤, 緑, 青)
        M2赤 = 赤
        M2緑 = 緑
        M2青 = 青

        赤 = 0
        緑 = 0
        青 = 0

        ' Black is shown in PictureBox5 and kept as the M1 colour, and it is also what 赤, 緑 and 青
        ' hold once Load ends.
        PictureBox5.BackColor = Color.FromArgb(赤, 緑, 青)
        M1赤 = 赤
        M1緑 = 緑
        M1青 = 青

        'Form_Loadイベントハンドラやコンストラクタ内に以下のようなコードを記述します。
        'これで、同じプログラム・同じユーザーであれば多重起動を防止できます。
        'Form1のLoadイベントにこれを置いてあるので同時起動の瞬間にはぶつかりそうだが
        'どちらが先に起動しているかを判断するのは無理そう
        objMutex = New Mutex(False, "app476")
        ' A zero timeout tries to take the mutex without waiting; False means another process
        ' already owns the same name. Load still runs to its end after Close, so the background
        ' setup below runs either way.
        If Not objMutex.WaitOne(0, False) Then
            MessageBox.Show("すでにアプリケーションが起動しています")
            Close()
        End If

        ' The im colour fields are set to a light grey of 225 each before 背景イメージ() is called.
        im赤 = 225                                              '①②設定
        im緑 = 225
        im青 = 225
        背景イメージ()                              '③処理呼び出し

    End Sub

    ''' <summary>
    ''' Closing this handle lets the named mutex be freed when no other handle remains, so a later
    ''' launch can acquire it.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Mutexを解放する
        objMutex.Close()
    End Sub

End Class         '初めのフォーム
