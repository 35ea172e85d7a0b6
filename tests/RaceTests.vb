<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests run the real form and share module state such as DtCmp, RaceFname and UmH, so the
''' assembly attribute turns off parallel runs and 起動 resets the flags each time.
''' </summary>
Public Class RaceTests
    Private Const Sample As String = "20261215-05-11R-Sample"

    ' 新しいデータフォルダ (相対パス): 見本のレースと、あれば User\お気に入り.txt
    Private Shared Function データ(ParamArray Okini() As String) As String
        ' A random name relative to the current folder; the trailing separator lets callers append
        ' file names directly.
        Dim Dir As String = IO.Path.GetRandomFileName() & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(Dir)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Sample & "_Rdat.txt"), Dir & Sample & "_Rdat.txt")
        If 0 < Okini.Length Then
            IO.Directory.CreateDirectory(Dir & "User")
            ' With no names, no User folder is made here; the form's Load creates it.
            IO.File.WriteAllLines(Dir & "User/お気に入り.txt", Okini)
        End If
        Return Dir
    End Function

    ' プログラムと同じく起動し、表示されたウィンドウで Body を実行して閉じる
    Private Shared Sub 起動(Body As Action(Of Race表示), ParamArray Args() As String)
        Dim Fail As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        ' A previous test's race would otherwise still count as open.
        DtCmp = 0
        RaceFname = ""
        Dim T As New Threading.Thread(
            Sub()
                Dim F As Race表示 = Global.Race表示.My.MyProject.Forms.Race表示
                ' Body runs in Shown, after Load has finished; its exception is captured on the UI
                ' thread and the form is still closed so Application.Run returns, and the
                ' exception is rethrown after Join with its original stack.
                AddHandler F.Shown, Sub()
                                        Try
                                            Body(F)
                                        Catch ex As Exception
                                            Fail = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                        End Try
                                        F.Close()
                                    End Sub
                Global.Race表示.My.MyProject.Application.Run(Args)
            End Sub)
        ' Windows Forms needs a single-threaded apartment.
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.Start()
        T.Join()
        If Fail IsNot Nothing Then Fail.Throw()
    End Sub

    Private Shared Sub クリック(Box As Control, Button As MouseButtons, X As Single, Y As Single)
        ' OnMouseClick is protected, so reflection raises MouseClick without real mouse input.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Box, {New MouseEventArgs(Button, 1, X, Y, 0)})
    End Sub

    <Fact>
    Public Sub 起動でお気に入りを新しい順に重複なく読む()
        ' The duplicated older name must appear once, after the newer sample.
        Dim Dir = データ("20261201-05-11R-Older", Sample, "20261201-05-11R-Older")
        起動(Sub(F)
               Assert.Equal(IO.Path.GetFullPath(Dir), D_dir)
               Assert.Equal({Sample, "20261201-05-11R-Older"}, F.お気に入り.Items.Cast(Of String)())
           End Sub, Dir)
    End Sub

    <Fact>
    Public Sub 起動の二つ目の引数でレースを開いて描く()
        起動(Sub(F)
               Assert.Equal("2026/12/15(火)", F.R日付.Text)
               Assert.Equal("15:25", F.R出走.Text)
               Assert.Equal(Sample, F.お気に入り.Text)
               Assert.Equal(4, Umax)
               Assert.Equal(2.8!, UmD(2, 0))
               Assert.Equal(-330.0!, UmDP(0, 1, 8))
               ' ユーザファイルがないのでレースファイルの既定値
               Assert.Equal(1.0!, UmH(1, 1))
               Assert.Equal(2.0!, UmH(1, 12))
               For Each Box In {F.馬柱1, F.馬柱2, F.個別1, F.個別2, F.時刻}
                   Assert.NotNull(Box.Image)
               Next
           End Sub, データ(), Sample)
    End Sub

    <Fact>
    Public Sub ファイルのない名前や短い名前は何も開かない()
        Dim Dir = データ()
        ' A file really exists for this 11-character name, so only the length check stops it.
        IO.File.Copy(Dir & Sample & "_Rdat.txt", Dir & "20261215-05_Rdat.txt")
        起動(Sub(F)
               Dim Shown As String = F.R名.Text
               F.レース表示("20261215-05-11R-Missing")
               F.レース表示("20261215-05")
               Assert.Equal(Sample, RaceFname)
               Assert.Equal(Shown, F.R名.Text)
           End Sub, Dir, Sample)
    End Sub

    <Fact>
    Public Sub 左クリックで選んだ行を描き直す()
        起動(Sub(F)
               クリック(F.馬柱1, MouseButtons.Left, 10, 2.5 * Yb(4))
               Assert.Equal(2, UmNo)
               Dim Img As Bitmap = F.馬柱1.Image
               ' Only the selected row is gray at this column; row 0 stays transparent.
               Assert.Equal(Color.Gray.ToArgb(), Img.GetPixel(Xb(3) - 1, 2.5 * Yb(4)).ToArgb())
               Assert.Equal(0, Img.GetPixel(Xb(3) - 1, 0.5 * Yb(4)).A)
               ' 馬の行より下は選べない
               クリック(F.馬柱1, MouseButtons.Left, 10, 10.5 * Yb(4))
               Assert.Equal(2, UmNo)
           End Sub, データ(), Sample)
    End Sub

    <Fact>
    Public Sub レース結果で払戻しが黒く外すと背景色に戻る()
        起動(Sub(F)
               F.レース結果.Checked = True
               Assert.Equal(Color.Black, F.単1.ForeColor)
               Assert.Equal(Color.Black, F.単32.ForeColor)
               F.レース結果.Checked = False
               Assert.Equal(F.単1.BackColor, F.単1.ForeColor)
               Assert.Equal(F.単32.BackColor, F.単32.ForeColor)
           End Sub, データ(), Sample)
    End Sub

    <Fact>
    Public Sub レースを開く前の操作は何もしない()
        Dim Dir = データ()
        起動(Sub(F)
               クリック(F.馬柱1, MouseButtons.Left, 10, 10)
               クリック(F.馬柱1, MouseButtons.Right, 10, 10)
               クリック(F.個別1, MouseButtons.Left, 100, 600)
               F.レース結果.Checked = True
               F.速さＲnk速.Checked = True
               F.お気に入り追加.PerformClick()
               Assert.Equal(0, F.お気に入り.Items.Count)
               Assert.Null(F.馬柱2.Image)
           End Sub, Dir)
        ' The favourites file exists afterwards yet holds no lines.
        Assert.Empty(IO.File.ReadAllLines(Dir & "User/お気に入り.txt"))
    End Sub

    <Fact>
    Public Sub 印と比較走はユーザファイルに残りコメントも変わらない()
        起動(Sub(F)
               RcCmt = "メモ"
               クリック(F.馬柱1, MouseButtons.Right, 10, 1.5 * Yb(4))
               For I = 1 To 3
                   クリック(F.馬柱1, MouseButtons.Right, 10, 2.5 * Yb(4))
               Next
               クリック(F.個別1, MouseButtons.Left, wX(0, 3) + 3, Ys(3) + 100)
               Assert.Equal(3.0!, UmH(0, 12))
               Assert.Equal(Xs(1) + UmDP(0, 3, 12) * xScl, hX(0, 1))
               ' Reopening reads the user file back, so the marks and the chosen run survive while
               ' RcCmt is untouched.
               F.レース表示(Sample)
               Assert.Equal(2.0!, UmH(1, 1))
               Assert.Equal(0.0!, UmH(2, 1))
               Assert.Equal(3.0!, UmH(0, 12))
               Assert.Equal("メモ", RcCmt)
           End Sub, データ(), Sample)
    End Sub

    <Fact>
    Public Sub お気に入り追加は一度だけ記録する()
        Dim Dir = データ()
        起動(Sub(F)
               ' The second click finds the name already present and writes nothing new.
               F.お気に入り追加.PerformClick()
               F.お気に入り追加.PerformClick()
               Assert.Equal(Sample, F.お気に入り.Text)
           End Sub, Dir, Sample)
        Assert.Equal({Sample}, IO.File.ReadAllLines(Dir & "User/お気に入り.txt"))
    End Sub

    <Fact>
    Public Sub ChangeDateの規則()
        ' Nothing gives today's date; 2026/12/30 plus 3 crosses the year; malformed input gives an
        ' empty string.
        Assert.Equal(Now.ToString("yyyy\/MM\/dd"), ChangeDate(Nothing, 5))
        Assert.Equal("2027/01/02", ChangeDate("2026/12/30", 3))
        Assert.Equal("", ChangeDate("2026/1", 3))
        Assert.Equal("", ChangeDate("not a date", 3))
    End Sub

    <Fact>
    Public Sub NumChgの規則()
        ' Letters and commas are dropped and a leading minus is kept; input with no digits gives
        ' 0.
        Assert.Equal(12.5!, NumChg("abc12.5kg"))
        Assert.Equal(1234.0!, NumChg("1,234円"))
        Assert.Equal(-3.0!, NumChg("-3 頭"))
        Assert.Equal(0.0!, NumChg("kg"))
        Assert.Equal(0.0!, NumChg("-"))
        ' 範囲や点の二つある数は初めの数
        Assert.Equal(10.0!, NumChg("10-12頭"))
        Assert.Equal(1.2!, NumChg("1.2.3"))
    End Sub
End Class
