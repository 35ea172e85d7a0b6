<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Race表示
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.R日付 = New System.Windows.Forms.Label()
        Me.R名 = New System.Windows.Forms.Label()
        Me.R出走 = New System.Windows.Forms.Label()
        Me.単1 = New System.Windows.Forms.Label()
        Me.単2 = New System.Windows.Forms.Label()
        Me.枠1 = New System.Windows.Forms.Label()
        Me.枠2 = New System.Windows.Forms.Label()
        Me.複1 = New System.Windows.Forms.Label()
        Me.複2 = New System.Windows.Forms.Label()
        Me.複3 = New System.Windows.Forms.Label()
        Me.複4 = New System.Windows.Forms.Label()
        Me.U連1 = New System.Windows.Forms.Label()
        Me.U連2 = New System.Windows.Forms.Label()
        Me.U単1 = New System.Windows.Forms.Label()
        Me.U単2 = New System.Windows.Forms.Label()
        Me.WD1 = New System.Windows.Forms.Label()
        Me.WD2 = New System.Windows.Forms.Label()
        Me.WD3 = New System.Windows.Forms.Label()
        Me.WD4 = New System.Windows.Forms.Label()
        Me.WD5 = New System.Windows.Forms.Label()
        Me.複31 = New System.Windows.Forms.Label()
        Me.複32 = New System.Windows.Forms.Label()
        Me.単31 = New System.Windows.Forms.Label()
        Me.単32 = New System.Windows.Forms.Label()
        Me.時刻 = New System.Windows.Forms.PictureBox()
        Me.馬柱2 = New System.Windows.Forms.PictureBox()
        Me.馬柱1 = New System.Windows.Forms.PictureBox()
        Me.個別2 = New System.Windows.Forms.PictureBox()
        Me.個別1 = New System.Windows.Forms.PictureBox()
        Me.お気に入り = New System.Windows.Forms.ComboBox()
        Me.お気に入り追加 = New System.Windows.Forms.Button()
        Me.レース結果 = New System.Windows.Forms.CheckBox()
        Me.速さＲnk速 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.R日付.Location = New System.Drawing.Point(8, 8)
        Me.R日付.Name = "R日付"
        Me.R日付.Size = New System.Drawing.Size(140, 24)
        Me.R名.Location = New System.Drawing.Point(152, 8)
        Me.R名.Name = "R名"
        Me.R名.Size = New System.Drawing.Size(336, 24)
        Me.R出走.Location = New System.Drawing.Point(8, 36)
        Me.R出走.Name = "R出走"
        Me.R出走.Size = New System.Drawing.Size(56, 24)
        Me.単1.Location = New System.Drawing.Point(8, 564)
        Me.単1.Name = "単1"
        Me.単1.Size = New System.Drawing.Size(118, 24)
        Me.単2.Location = New System.Drawing.Point(130, 564)
        Me.単2.Name = "単2"
        Me.単2.Size = New System.Drawing.Size(118, 24)
        Me.枠1.Location = New System.Drawing.Point(252, 564)
        Me.枠1.Name = "枠1"
        Me.枠1.Size = New System.Drawing.Size(118, 24)
        Me.枠2.Location = New System.Drawing.Point(374, 564)
        Me.枠2.Name = "枠2"
        Me.枠2.Size = New System.Drawing.Size(118, 24)
        Me.複1.Location = New System.Drawing.Point(8, 590)
        Me.複1.Name = "複1"
        Me.複1.Size = New System.Drawing.Size(118, 24)
        Me.複2.Location = New System.Drawing.Point(130, 590)
        Me.複2.Name = "複2"
        Me.複2.Size = New System.Drawing.Size(118, 24)
        Me.複3.Location = New System.Drawing.Point(252, 590)
        Me.複3.Name = "複3"
        Me.複3.Size = New System.Drawing.Size(118, 24)
        Me.複4.Location = New System.Drawing.Point(374, 590)
        Me.複4.Name = "複4"
        Me.複4.Size = New System.Drawing.Size(118, 24)
        Me.U連1.Location = New System.Drawing.Point(8, 616)
        Me.U連1.Name = "U連1"
        Me.U連1.Size = New System.Drawing.Size(118, 24)
        Me.U連2.Location = New System.Drawing.Point(130, 616)
        Me.U連2.Name = "U連2"
        Me.U連2.Size = New System.Drawing.Size(118, 24)
        Me.U単1.Location = New System.Drawing.Point(252, 616)
        Me.U単1.Name = "U単1"
        Me.U単1.Size = New System.Drawing.Size(118, 24)
        Me.U単2.Location = New System.Drawing.Point(374, 616)
        Me.U単2.Name = "U単2"
        Me.U単2.Size = New System.Drawing.Size(118, 24)
        Me.WD1.Location = New System.Drawing.Point(8, 642)
        Me.WD1.Name = "WD1"
        Me.WD1.Size = New System.Drawing.Size(93, 24)
        Me.WD2.Location = New System.Drawing.Point(105, 642)
        Me.WD2.Name = "WD2"
        Me.WD2.Size = New System.Drawing.Size(93, 24)
        Me.WD3.Location = New System.Drawing.Point(202, 642)
        Me.WD3.Name = "WD3"
        Me.WD3.Size = New System.Drawing.Size(93, 24)
        Me.WD4.Location = New System.Drawing.Point(299, 642)
        Me.WD4.Name = "WD4"
        Me.WD4.Size = New System.Drawing.Size(93, 24)
        Me.WD5.Location = New System.Drawing.Point(396, 642)
        Me.WD5.Name = "WD5"
        Me.WD5.Size = New System.Drawing.Size(93, 24)
        Me.複31.Location = New System.Drawing.Point(8, 668)
        Me.複31.Name = "複31"
        Me.複31.Size = New System.Drawing.Size(118, 24)
        Me.複32.Location = New System.Drawing.Point(130, 668)
        Me.複32.Name = "複32"
        Me.複32.Size = New System.Drawing.Size(118, 24)
        Me.単31.Location = New System.Drawing.Point(252, 668)
        Me.単31.Name = "単31"
        Me.単31.Size = New System.Drawing.Size(118, 24)
        Me.単32.Location = New System.Drawing.Point(374, 668)
        Me.単32.Name = "単32"
        Me.単32.Size = New System.Drawing.Size(118, 24)
        Me.時刻.BackColor = System.Drawing.Color.White
        Me.時刻.Location = New System.Drawing.Point(68, 36)
        Me.時刻.Name = "時刻"
        Me.時刻.Size = New System.Drawing.Size(420, 24)
        Me.馬柱2.BackColor = System.Drawing.Color.Black
        Me.馬柱2.Location = New System.Drawing.Point(8, 124)
        Me.馬柱2.Name = "馬柱2"
        Me.馬柱2.Size = New System.Drawing.Size(480, 432)
        Me.馬柱1.BackColor = System.Drawing.Color.Transparent
        Me.馬柱1.Location = New System.Drawing.Point(0, 0)
        Me.馬柱1.Name = "馬柱1"
        Me.馬柱1.Size = New System.Drawing.Size(480, 432)
        Me.個別2.BackColor = System.Drawing.Color.Black
        Me.個別2.Location = New System.Drawing.Point(496, 8)
        Me.個別2.Name = "個別2"
        Me.個別2.Size = New System.Drawing.Size(768, 684)
        Me.個別1.BackColor = System.Drawing.Color.Transparent
        Me.個別1.Location = New System.Drawing.Point(0, 0)
        Me.個別1.Name = "個別1"
        Me.個別1.Size = New System.Drawing.Size(768, 684)
        Me.お気に入り.Location = New System.Drawing.Point(8, 66)
        Me.お気に入り.Name = "お気に入り"
        Me.お気に入り.Size = New System.Drawing.Size(380, 24)
        Me.お気に入り追加.Location = New System.Drawing.Point(392, 64)
        Me.お気に入り追加.Name = "お気に入り追加"
        Me.お気に入り追加.Size = New System.Drawing.Size(96, 26)
        Me.お気に入り追加.Text = "追加"
        Me.レース結果.Location = New System.Drawing.Point(8, 94)
        Me.レース結果.Name = "レース結果"
        Me.レース結果.Size = New System.Drawing.Size(110, 26)
        Me.レース結果.Text = "レース結果"
        Me.速さＲnk速.Location = New System.Drawing.Point(120, 94)
        Me.速さＲnk速.Name = "速さＲnk速"
        Me.速さＲnk速.Size = New System.Drawing.Size(110, 26)
        Me.速さＲnk速.Text = "速さランク"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1272, 700)
        Me.Controls.Add(Me.R日付)
        Me.Controls.Add(Me.R名)
        Me.Controls.Add(Me.R出走)
        Me.Controls.Add(Me.単1)
        Me.Controls.Add(Me.単2)
        Me.Controls.Add(Me.枠1)
        Me.Controls.Add(Me.枠2)
        Me.Controls.Add(Me.複1)
        Me.Controls.Add(Me.複2)
        Me.Controls.Add(Me.複3)
        Me.Controls.Add(Me.複4)
        Me.Controls.Add(Me.U連1)
        Me.Controls.Add(Me.U連2)
        Me.Controls.Add(Me.U単1)
        Me.Controls.Add(Me.U単2)
        Me.Controls.Add(Me.WD1)
        Me.Controls.Add(Me.WD2)
        Me.Controls.Add(Me.WD3)
        Me.Controls.Add(Me.WD4)
        Me.Controls.Add(Me.WD5)
        Me.Controls.Add(Me.複31)
        Me.Controls.Add(Me.複32)
        Me.Controls.Add(Me.単31)
        Me.Controls.Add(Me.単32)
        Me.Controls.Add(Me.時刻)
        Me.Controls.Add(Me.馬柱2)
        Me.馬柱2.Controls.Add(Me.馬柱1)
        Me.Controls.Add(Me.個別2)
        Me.個別2.Controls.Add(Me.個別1)
        Me.Controls.Add(Me.お気に入り)
        Me.Controls.Add(Me.お気に入り追加)
        Me.Controls.Add(Me.レース結果)
        Me.Controls.Add(Me.速さＲnk速)
        Me.Name = "Race表示"
        Me.Text = "Race表示"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents R日付 As Label
    Friend WithEvents R名 As Label
    Friend WithEvents R出走 As Label
    Friend WithEvents 単1 As Label
    Friend WithEvents 単2 As Label
    Friend WithEvents 枠1 As Label
    Friend WithEvents 枠2 As Label
    Friend WithEvents 複1 As Label
    Friend WithEvents 複2 As Label
    Friend WithEvents 複3 As Label
    Friend WithEvents 複4 As Label
    Friend WithEvents U連1 As Label
    Friend WithEvents U連2 As Label
    Friend WithEvents U単1 As Label
    Friend WithEvents U単2 As Label
    Friend WithEvents WD1 As Label
    Friend WithEvents WD2 As Label
    Friend WithEvents WD3 As Label
    Friend WithEvents WD4 As Label
    Friend WithEvents WD5 As Label
    Friend WithEvents 複31 As Label
    Friend WithEvents 複32 As Label
    Friend WithEvents 単31 As Label
    Friend WithEvents 単32 As Label
    Friend WithEvents 時刻 As PictureBox
    Friend WithEvents 馬柱2 As PictureBox
    Friend WithEvents 馬柱1 As PictureBox
    Friend WithEvents 個別2 As PictureBox
    Friend WithEvents 個別1 As PictureBox
    Friend WithEvents お気に入り As ComboBox
    Friend WithEvents お気に入り追加 As Button
    Friend WithEvents レース結果 As CheckBox
    Friend WithEvents 速さＲnk速 As CheckBox
End Class
