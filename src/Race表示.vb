''' <summary>
''' Shows one race in a form. Load takes the data folder from the first command-line argument, or
''' else the startup folder. It builds pens, brushes, fonts and drawing coordinates from the
''' picture-box sizes, reads the favourites and, given a second argument, opens that race. レース表示
''' copies the race file into HDoc, expands it, computes positions and redraws. DtCmp is set to 1
''' only after a race file is read, and drawing and both click handlers do nothing while it is below
''' 1; clicks change marks or the compared run, write the user file and redraw.
''' </summary>
Public Class Race表示
    Private Sub Race表示_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim Args = My.Application.CommandLineArgs
        D_dir = Application.StartupPath
        ' 絶対パスにする: Mono の MONO_IOMAP は File.Exists では相対パスの \ を読み替えない
        If 0 < Args.Count Then D_dir = IO.Path.GetFullPath(Args(0))
        ' Paths below are built by plain concatenation, such as D_dir & "User", so the folder must
        ' end in a separator.
        If Not D_dir.EndsWith(IO.Path.DirectorySeparatorChar) Then D_dir = D_dir & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(D_dir & "User")

        ' 0,1 ユーザーの記号 2,3 芝ダート 4 除外 5 単勝 6 ランク 7 3着内 8 選択馬履歴 9 標準
        Dim Cor() As Color = {Color.White, Color.Yellow, Color.ForestGreen, Color.Peru, Color.Gray,
                              Color.DodgerBlue, Color.Red, Color.Orange, Color.Cyan, Color.LightGray}
        ' The upper bound is inclusive and Cor has ten entries, so myPenSu must not exceed 9.
        For I = 0 To myPenSu
            myPen(I) = New Pen(Cor(I), 2)
            myBrush(I) = New SolidBrush(Cor(I))
        Next
        ' An alpha of 80 out of 255 gives translucent versions of colours 2 and 3.
        Basho(0) = New SolidBrush(Color.FromArgb(80, Cor(2)))
        Basho(1) = New SolidBrush(Color.FromArgb(80, Cor(3)))
        myFont(0) = New Font(Me.Font.FontFamily, 16, FontStyle.Bold)
        myFont(1) = New Font(Me.Font.FontFamily, 8)
        myFont(2) = New Font(Me.Font.FontFamily, 11)
        myFont(3) = New Font(Me.Font.FontFamily, 10)

        ' 馬柱: 18行、馬名、取消線、単勝バー
        Yb(4) = 馬柱2.Height / 18
        Xb(0) = 0
        Xb(1) = 24
        Xb(3) = 馬柱2.Width - 4
        Xb(2) = Xb(3) - 120
        ' Fits the range Ozz(0) to Ozz(1) into the 120 pixels between Xb(2) and Xb(3).
        Ozz(2) = (Xb(3) - Xb(2)) / (Ozz(1) - Ozz(0))
        ' 個別: 上は全馬比較表と馬マトリクス、下は成長履歴
        Xs(0) = 0
        Xs(6) = 個別2.Width
        Xs(3) = Xs(6) / 2
        Xs(1) = Xs(0) + 40
        Xs(2) = Xs(3) - 40
        Xs(4) = Xs(3) + 40
        Xs(5) = Xs(6) - 40
        Ys(6) = 0
        Ys(0) = 個別2.Height
        Ys(3) = Ys(0) / 2
        Ys(4) = Ys(6)
        Ys(1) = Ys(3)
        ' 速さ 0～600 が比較表の幅に、着走 0～-640 が上下各部の高さに入る
        xScl = (Xs(2) - Xs(1)) / 600
        yScl = (Ys(6) - Ys(3)) / 640

        For I = 0 To 17
            Un(I) = I
        Next
        お気に入り＿読み()
        If 1 < Args.Count Then レース表示(Args(1))
    End Sub
    Public Function お気に入り_Name() As String
        Return RaceFname
    End Function
    ' レースを開く。レースファイルのない名前は何も変えない。
    Public Sub レース表示(ByVal Rname As String)
        Dim Wfname As String = D_dir & Rname & "_Rdat.txt"
        ' Returns before touching any state, so the race already shown stays intact.
        If Len(Rname) < 18 OrElse Not IO.File.Exists(Wfname) Then Exit Sub
        Dim Lines() As String = IO.File.ReadAllLines(Wfname, System.Text.Encoding.UTF8)
        ' ReDim to 246 gives 247 slots; longer files are cut and shorter ones leave the remaining
        ' slots Nothing.
        ReDim HDoc(12 + 18 * 13)
        Array.Copy(Lines, HDoc, Math.Min(Lines.Length, HDoc.Length))
        RaceFname = Rname
        DtCmp = 1
        Rデータ展開()
        位置の計算()
        UmNo = 0
        全部描画()
    End Sub
    Private Sub 全部描画()
        If DtCmp < 1 Then Exit Sub
        馬柱_Plot(1)
        馬柱_Plot(0)
        馬個別_Plot(1)
        馬個別_Plot(0)
    End Sub
    Private Sub お気に入り_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles お気に入り.SelectionChangeCommitted
        レース表示(お気に入り.SelectedItem)
    End Sub
    Private Sub お気に入り_KeyDown(sender As Object, e As KeyEventArgs) Handles お気に入り.KeyDown
        If e.KeyCode = Keys.Enter Then レース表示(Trim(お気に入り.Text))
    End Sub
    Private Sub お気に入り追加_Click(sender As Object, e As EventArgs) Handles お気に入り追加.Click
        If Array.IndexOf(Oknir, お気に入り_Name()) < 0 Then
            OknirSu = OknirSu + 1
            If UBound(Oknir) < OknirSu Then ReDim Preserve Oknir(OknirSu)
            Oknir(OknirSu) = お気に入り_Name()
            お気に入り＿記録()
        End If
        お気に入り.Text = お気に入り_Name()
    End Sub
    Private Sub 表示切替_CheckedChanged(sender As Object, e As EventArgs) Handles レース結果.CheckedChanged, 速さＲnk速.CheckedChanged
        全部描画()
    End Sub
    ' 左クリックで馬を選び、右クリックで印を 1→2(＊)→3(○)→0(除外)→1 と変える
    Private Sub 馬柱1_MouseClick(sender As Object, e As MouseEventArgs) Handles 馬柱1.MouseClick
        Dim Row As Integer = Int(e.Y / Yb(4))
        ' Rows past Umax hold no horse and are ignored.
        If DtCmp < 1 Or Umax < Row Then Exit Sub
        If e.Button = MouseButtons.Right Then
            UmH(Un(Row), 1) = (UmH(Un(Row), 1) + 1) Mod 4
            ユーザファイル記録()
            全部描画()
        ElseIf e.Button = MouseButtons.Left Then
            UmNo = Row
            馬柱_Plot(0)
            馬個別_Plot(0)
        End If
    End Sub
    ' 成長履歴で一番近い過去走をその馬の比較走にする
    Private Sub 個別1_MouseClick(sender As Object, e As MouseEventArgs) Handles 個別1.MouseClick
        Dim I, Run As Integer
        If DtCmp < 1 Or e.Y < Ys(3) Then Exit Sub
        For I = 1 To 10
            ' Values of -900 or less are skipped as having no point; on a tie the earlier run is
            ' kept.
            If -900 < wX(Un(UmNo), I) Then
                If Run = 0 OrElse Math.Abs(wX(Un(UmNo), I) - e.X) < Math.Abs(wX(Un(UmNo), Run) - e.X) Then Run = I
            End If
        Next
        If Run = 0 Then Exit Sub
        UmH(Un(UmNo), 12) = Run
        馬の比較位置計算(Un(UmNo))
        ユーザファイル記録()
        全部描画()
    End Sub
End Class
