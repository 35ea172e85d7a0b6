''' <summary>
''' Holds the shared state for one race display and fills it from fixed-width text. Rデータ展開 slices
''' the lines already stored in HDoc into captions on the Race表示 form and into per-horse arrays,
''' then calls ユーザファイル読み to lay per-race user settings over them. 位置の計算 later turns those arrays
''' into screen coordinates using Xs, Ys, Grw, xScl and yScl, so it must run after loading and after
''' the layout fields are set. Favourites are read, sorted, de-duplicated and rewritten through one
''' shared text file. Horse arrays use indices 0 to 17, and past-run rows use 0 to 10.
''' </summary>
Module KK_P_Calc
    Public RaceFname As String = ""
    Public D_dir As String
    Public SiteName As String
    Public HDoc(100) As String
    Public RcDay As String

    Public Un(17) As Integer
    Public DtCmp As Integer = 0
    Public OknirSu As Integer = 0
    '##### 表題出場馬関連 #####
    Public Umax As Integer           '馬の頭数
    Public UmNo As Integer           '選択した馬の行
    Public UmP(,) As String       '馬データ
    Public UmDt(,) As String      '日付データ
    Public UmD(,) As Single   ' y軸、日付、開催場所、距離、馬場、連対タイム
    Public UmDP(,,) As Single  '0単勝1人気002通過順3生成速度4生成時間5上がり6タイム7着順
    Public UmH(,) As Single   'ユーザー設定0y軸1連2単3着色4消去5ボックス6印
    Public RcCmt As String     ' コメント
    Public Oknir() As String   'お気に入りテキスト

    '##### 馬番位置関連 #####
    Public hX(,) As Single  '比較用馬番
    Public hY(,) As Single
    Public wX(,) As Single  ' 馬番位置
    Public wY(,,) As Single ' 馬番白色マーク
    Public kX(,,) As Single ' 馬番色
    Public kY(,,) As Single
    Public Rank As Integer  ' 勝利タイムの順位
    Public RnkY() As Single       ' Rank mark
    Public RnkX() As Single

    ' T軸、時刻、位置範囲 Grw(0～2) = 最大～最小、開始時刻、１ピクセルの時間
    Public Grw() As Single = {-900, 0, 0}
    Public Ozz() As Single = {Math.Log(200), Math.Log(1), 0}
    Public Gscl As Single = 90  ' １秒の目盛り
    ' X0 = 距離基準線,X1-X3 = 表題情報,X4 = グラフ１秒,
    Public Xb(3) As Single
    ' Y0 - Y4 = 選択情報、馬+-,上部情報,グラフ一秒、グラフ20秒
    Public Yb(4) As Single
    ' X0 - X6 = 馬名左端、馬名右端、単勝、複勝、枠、上がり、タイム
    ' Y0 - Y6 = Y軸0秒、Y軸最小
    Public Xs(6) As Single
    Public Ys(6) As Single
    Public Baba As Integer
    Public PgCancelFlag As Integer
    Public KaisaiBasho() As String = {"札幌", "函館", "福島", "新潟", "東京",
                                      "中山", "中京", "京都", "阪神", "小倉"
        }

    Public AN() As String = {"➀", "②", "③", "④", "⑤", "⑥", "⑦", "⑧", "⑨", "⑩", "⑪", "⑫", "⑬", "⑭", "⑮", "⑯", "⑰", "⑱"}
    Public AN2() As String = {"❶", "❷", "❸", "❹", "❺", "❻", "❼", "❽", "❾", "❿", "⓫", "⓬", "⓭", "⓮", "⓯", "⓰", "⓱", "⓲"}
    Public Sub Rデータ展開()
        Dim I, J, Ptr, HPtr As Integer
        Dim WkStr As String
        Dim WkC(5) As String
        ' Loading needs a positive DtCmp, a non-empty first header line and a RaceFname of at
        ' least 18 characters, because its first 18 characters name the user file read later.
        If DtCmp < 1 Or Len(HDoc(0)) < 1 Or Len(RaceFname) < 18 Then Exit Sub
        Dim WRacefile As String = RaceFname & "_Rdat.txt"
        ' ReDim discards earlier contents, so every load starts from zeros and Nothing rather than
        ' from the previous race.
        ReDim UmP(17, 3)
        ReDim UmDt(17, 10)
        ReDim UmD(17, 12)
        ReDim UmDP(17, 10, 14)
        ReDim RnkY(2)
        ReDim RnkX(1)

        Race表示.R日付.Text = Trim(HDoc(0))
        Race表示.R名.Text = Trim(HDoc(1)) & "　　" & Trim(HDoc(2))
        ' Padding with spaces lets each fixed-width slice read blanks on a short line, and Val of
        ' blanks gives 0.
        WkStr = HDoc(3) & Space(30)
        RcDay = Mid(WkStr, 1, 10)
        Race表示.R出走.Text = Mid(WkStr, 11, 5)
        Baba = Val(Mid(WkStr, 16, 1))
        RnkY(2) = Val(Mid(WkStr, 17, 6))
        ' Rank is derived from the stored rank offset: with Gscl 90 and RnkY(2) = -45, the result
        ' is 16 * -45 / -90 = 8.
        Rank = 16 * RnkY(2) / -Gscl
        RnkX(0) = CInt(Val(Mid(WkStr, 23, 6)))
        ' The second rank mark sits a quarter second to the right of the first, which is 22.5
        ' units with the default Gscl.
        RnkX(1) = RnkX(0) + Gscl / 4

        WkStr = HDoc(4) & Space(30)
        Ptr = 1
        J = 0
        For I = 8 To 9
            WkC(J) = Mid(WkStr, Ptr, 11)
            Ptr = Ptr + 12
            J = J + 1
        Next
        Race表示.単1.Text = WkC(0)
        Race表示.単2.Text = WkC(1)
        WkStr = HDoc(5) & Space(50)
        Ptr = 1
        J = 0
        For I = 10 To 13
            WkC(J) = Mid(WkStr, Ptr, 9)
            Ptr = Ptr + 10
            J = J + 1
        Next
        Race表示.複1.Text = WkC(0)
        Race表示.複2.Text = WkC(1)
        Race表示.複3.Text = WkC(2)
        Race表示.複4.Text = WkC(3)

        WkStr = HDoc(6) & Space(30)
        Ptr = 1
        J = 0
        For I = 14 To 15
            WkC(J) = Mid(WkStr, Ptr, 11)
            Ptr = Ptr + 12
            J = J + 1
        Next
        Race表示.枠1.Text = WkC(0)
        Race表示.枠2.Text = WkC(1)
        WkStr = HDoc(7) & Space(30)
        Ptr = 1
        J = 0
        For I = 16 To 17
            WkC(J) = Mid(WkStr, Ptr, 13)
            Ptr = Ptr + 14
            J = J + 1
        Next
        Race表示.U連1.Text = WkC(0)
        Race表示.U連2.Text = WkC(1)
        WkStr = HDoc(8) & Space(30)
        Ptr = 1
        J = 0
        For I = 18 To 19
            WkC(J) = Mid(WkStr, Ptr, 13)
            Ptr = Ptr + 14
            J = J + 1
        Next
        Race表示.U単1.Text = WkC(0)
        Race表示.U単2.Text = WkC(1)

        WkStr = HDoc(9) & Space(70)
        Ptr = 1
        J = 0
        For I = 20 To 24
            WkC(J) = Mid(WkStr, Ptr, 13)
            Ptr = Ptr + 14
            J = J + 1
        Next
        Race表示.WD1.Text = WkC(0)
        Race表示.WD2.Text = WkC(1)
        Race表示.WD3.Text = WkC(2)
        Race表示.WD4.Text = WkC(3)
        Race表示.WD5.Text = WkC(4)

        WkStr = HDoc(10) & Space(40)
        Ptr = 1
        J = 0
        For I = 25 To 26
            WkC(J) = Mid(WkStr, Ptr, 18)
            Ptr = Ptr + 19
            J = J + 1
        Next
        Race表示.複31.Text = WkC(0)
        Race表示.複32.Text = WkC(1)
        WkStr = HDoc(11) & Space(40)
        Ptr = 1
        J = 0
        For I = 27 To 28
            WkC(J) = Mid(WkStr, Ptr, 18)
            Ptr = Ptr + 19
            J = J + 1
        Next
        Race表示.単31.Text = WkC(0)
        Race表示.単32.Text = WkC(1)

        ' Horse records start at HDoc(12), and each takes 13 lines: a name line, a settings line
        ' and 11 past-run lines.
        HPtr = 12
        Umax = 0
        For I = 0 To 17
            UmP(I, 1) = HDoc(HPtr)
            ' Umax ends as the last index whose name line has more than 5 non-blank characters. It
            ' is not the first blank slot, and it stays 0 if no name qualifies.
            If 5 < Len(Trim(UmP(I, 1))) Then
                Umax = I
            End If
            ' Columns 28 to 32 of the name line give the horse's y-axis value.
            UmD(I, 0) = Val(Mid(UmP(I, 1) & Space(30), 28, 5))
            WkStr = HDoc(HPtr + 1) & Space(7)
            UmP(I, 2) = Mid(WkStr, 1, 1)    'ユーザーの記号
            UmP(I, 3) = Mid(WkStr, 2, 2)    '人気
            UmD(I, 12) = Val(Mid(WkStr, 4, 2))   '通過順超過馬数
            For J = 0 To 10
                ' Each run line packs fields of width 1, 1, 1, 3, 2, six fields of 6, then 1 and
                ' 6, about 51 characters. Slot 14 is read before slot 13 because of the column
                ' order.
                WkStr = HDoc(HPtr + 2 + J) & Space(55)
                Ptr = 1
                UmDP(I, J, 0) = Val(Mid(WkStr, Ptr, 1))
                Ptr = Ptr + 1
                UmDP(I, J, 1) = Val(Mid(WkStr, Ptr, 1))
                Ptr = Ptr + 1
                ' One digit per run fills UmD(I, 1) to UmD(I, 11), which later serve as defaults
                ' for the user settings.
                UmD(I, 1 + J) = Val(Mid(WkStr, Ptr, 1))
                Ptr = Ptr + 1
                UmDt(I, J) = Mid(WkStr, Ptr, 3)
                Ptr = Ptr + 3
                UmDP(I, J, 7) = Val(Mid(WkStr, Ptr, 2))
                Ptr = Ptr + 2
                UmDP(I, J, 4) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 8) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 9) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 10) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 11) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 12) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
                UmDP(I, J, 14) = Val(Mid(WkStr, Ptr, 1))
                Ptr = Ptr + 1
                UmDP(I, J, 13) = Val(Mid(WkStr, Ptr, 6))
                Ptr = Ptr + 6
            Next
            HPtr = HPtr + 13
        Next
        ユーザファイル読み()
        Race表示.お気に入り.Text = Race表示.お気に入り_Name()
    End Sub
    Public Sub ユーザファイル読み()
        Dim I, J, Ptr As Integer
        Dim WkStr As String
        Dim ChkR As Integer = 0
        Dim Wfname As String

        ' Settings and comment are cleared first, so a missing user file leaves nothing from the
        ' previous race.
        ReDim UmH(17, 12)
        RcCmt = ""

        ' Any failure in opening or reading jumps to L0. ChkR then holds the number of lines
        ' parsed before the failure.
        On Error GoTo L0
        Wfname = D_dir & "User\" & Mid(RaceFname, 1, 18) & "_Udat.txt"
        Using sr As New IO.StreamReader(Wfname, System.Text.Encoding.UTF8)
            For I = 0 To 17
                If sr.EndOfStream Then Exit For
                WkStr = sr.ReadLine & Space(60)
                ChkR = ChkR + 1
                Ptr = 1
                ' Each line holds eleven one-digit settings followed by a two-digit run selector,
                ' which is the layout ユーザファイル記録 writes.
                For J = 1 To 11
                    UmH(I, J) = Val(Mid(WkStr, Ptr, 1))
                    Ptr = Ptr + 1
                Next
                UmH(I, 12) = Val(Mid(WkStr, Ptr, 2))
                Ptr = Ptr + 2
            Next
            ' Everything after the 18 setting lines is the race comment.
            RcCmt = sr.ReadToEnd
        End Using
L0:
        On Error GoTo 0
        ' Defaults apply only when no line was parsed. UmH(I, 1) becomes 1 and columns 2 to 12 are
        ' copied from UmD. A negative popularity zeroes UmD(I, 1) itself, which is not among the
        ' copied columns.
        If ChkR < 1 Then
            For I = 0 To 17
                UmH(I, 1) = 1
                If Val(UmP(I, 3)) < 0 Then UmD(I, 1) = 0
                For J = 2 To 12
                    UmH(I, J) = UmD(I, J)
                Next
            Next
        End If
        ' The y-axis value always comes from the race data, never from the user file.
        For I = 0 To 17
            UmH(I, 0) = UmD(I, 0)
        Next
    End Sub
    Public Sub ユーザファイル記録()
        Dim I, J As Integer
        Dim WkStr As String = ""
        For I = 0 To 17
            For J = 1 To 11
                ' Each setting is cut to one character to fit its one-column field: 7 is written
                ' as "7", but for 12 only "1" is written.
                WkStr = WkStr & (CStr(UmH(I, J)) & Space(1)).Substring(0, 1)
            Next
            ' The selector uses two columns: 3 becomes "3 " and 10 becomes "10".
            WkStr = WkStr & (CStr(UmH(I, 12)) & Space(2)).Substring(0, 2) & vbCrLf
        Next
        ' The comment follows the 18 lines, so ReadToEnd in ユーザファイル読み gets it back.
        WkStr = WkStr & RcCmt

        Dim Wfname As String = D_dir & "User\" & Mid(RaceFname, 1, 18) & "_Udat.txt"
        ' FileMode.Create truncates an existing file. The User folder must already exist, or the
        ' FileStream constructor throws.
        Using fs As New IO.FileStream(Wfname, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Using sw As New IO.StreamWriter(fs, System.Text.Encoding.UTF8)
                sw.Write(WkStr)
            End Using
        End Using

    End Sub
    Public Sub お気に入り＿読み()
        Dim WkStr(1) As String
        ' rC is the index of the last line read, and -1 means no lines. WkStr starts with two
        ' slots, so it grows only from the third line.
        Dim rC As Integer = -1
        Dim I, J As Integer
        Dim Wfname As String

        Wfname = D_dir & "User\お気に入り.txt"
        If IO.File.Exists(Wfname) Then
            Using sr As New IO.StreamReader(Wfname, System.Text.Encoding.UTF8)
                Do Until sr.EndOfStream
                    rC = rC + 1
                    If 1 < rC Then ReDim Preserve WkStr(rC)
                    WkStr(rC) = sr.ReadLine
                Loop
            End Using
        End If
        ' The list and Oknir are reset before the empty check, so a missing or empty file leaves
        ' an empty list and OknirSu at -1.
        Race表示.お気に入り.Items.Clear()
        ReDim Oknir(1)
        OknirSu = -1
        If rC < 0 Then Exit Sub
        '############################# ならべかえ
        Dim Wk As String
        ' An exchange sort on the first 16 characters swaps whenever the earlier key is smaller.
        ' The result is descending: for keys "A" and "B", "B" ends first.
        For I = 0 To rC - 1
            For J = I + 1 To rC
                If Mid(WkStr(I), 1, 16) < Mid(WkStr(J), 1, 16) Then
                    Wk = WkStr(I) : WkStr(I) = WkStr(J) : WkStr(J) = Wk
                End If
            Next
        Next
        '############################# 重複を取り除く
        Wk = ""
        ' Each line is compared only with the last kept line, so only consecutive repeats are
        ' dropped. Because Wk starts empty, an empty line at the start is dropped as well.
        OknirSu = -1
        For I = 0 To rC
            If Wk <> WkStr(I) Then
                OknirSu = OknirSu + 1
                If 1 < OknirSu Then ReDim Preserve Oknir(OknirSu)
                Oknir(OknirSu) = WkStr(I)
                Wk = WkStr(I)
            End If
        Next
        If OknirSu < 0 Then Exit Sub
        For I = 0 To OknirSu
            Race表示.お気に入り.Items.Add(Oknir(I))
        Next
    End Sub
    Public Sub お気に入り＿記録()
        Dim I As Integer
        Dim Wfname As String
        ' With no favourites nothing is written, and the file is left as it was.
        If OknirSu < 0 Then Exit Sub
        Dim WkStr As String = ""
        For I = 0 To OknirSu
            If 0 < Len(Oknir(I)) Then
                WkStr = WkStr & Oknir(I) & vbCrLf
            End If
        Next
        Wfname = D_dir & "User\お気に入り.txt"
        Using fs As New IO.FileStream(Wfname, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Using sw As New IO.StreamWriter(fs, System.Text.Encoding.UTF8)
                sw.Write(WkStr)
            End Using
        End Using
        お気に入り＿読み()
    End Sub
    '###########################################
    ' ＸＹ軸に必要な座標の計算
    '###########################################
    Public Sub 位置の計算()
        Dim I, J As Integer
        Dim WL As Single
        If DtCmp < 1 Then Exit Sub
        ReDim wX(17, 10)    ' 真ん中に置くもの
        ReDim wY(17, 10, 3)
        ReDim kX(17, 10, 1)
        ReDim kY(17, 10, 2)
        ReDim hX(17, 2)
        ReDim hY(17, 2)

        ' Grw(2) is the drawing width divided by the time span. With the defaults the span is 0 -
        ' (-900) = 900, so a width of 450 gives 0.5.
        Grw(2) = (Xs(5) - Xs(1)) / (Grw(1) - Grw(0))
        ' yScl must be set before this runs. The same rank offset is placed against both the Ys(4)
        ' and Ys(1) baselines.
        RnkY(1) = Ys(4) + RnkY(2) * yScl 'Rank Mark
        RnkY(0) = Ys(1) + RnkY(2) * yScl


        For I = 0 To Umax
            WL = Xs(6)
            For J = 0 To 10
                ' -999 marks a run with no passing order, where UmDP(I, J, 7) is 0 or less.
                wX(I, J) = -999
                If 0 < UmDP(I, J, 7) Then   '通過順有り
                    ' x is measured from run 0's time and shifted by Grw(0). With Xs(1) = 100,
                    ' Grw(2) = 0.5 and a difference of -600, x = 100 + (-600 + 900) * 0.5 = 250.
                    wX(I, J) = Xs(1) + (UmDP(I, J, 4) - UmDP(I, 0, 4) - Grw(0)) * Grw(2)

                    ' Each run is kept at least 24 pixels left of the previous drawn run, starting
                    ' from Xs(6). Runs are then clamped at Xs(1), so several can stack there.
                    If WL - 24 < wX(I, J) Then
                        wX(I, J) = WL - 24
                    End If
                    If wX(I, J) < Xs(1) Then
                        wX(I, J) = Xs(1)
                    End If
                    WL = wX(I, J)

                    wY(I, J, 0) = Ys(1) + UmDP(I, J, 8) * yScl
                    wY(I, J, 1) = Ys(1) + UmDP(I, J, 9) * yScl
                    wY(I, J, 2) = Ys(1) + UmDP(I, J, 10) * yScl
                    wY(I, J, 3) = Ys(1) + UmDP(I, J, 11) * yScl
                    kX(I, J, 0) = Xs(4) + UmDP(I, J, 12) * xScl
                    kX(I, J, 1) = Xs(4) + UmDP(I, J, 13) * xScl
                    kY(I, J, 0) = Ys(4) + UmDP(I, J, 8) * yScl
                    kY(I, J, 1) = Ys(4) + UmDP(I, J, 9) * yScl
                    kY(I, J, 2) = Ys(4) + UmDP(I, J, 11) * yScl
                End If
            Next
            ' Run 0 is always placed at Xs(5), even when it had no passing order.
            wX(I, 0) = Xs(5)

            馬の比較位置計算(I)
        Next
    End Sub
    Public Sub 馬の比較位置計算(ByVal Umn As Integer)
        Dim Wk As Integer
        ' The default comparison point is Xs(1), Ys(4). Only a selector from 1 to 10 picks a run
        ' row; otherwise hX(Umn, 2) and hY(Umn, 2) keep the zeros from ReDim.
        hX(Umn, 0) = Xs(2)
        hY(Umn, 0) = Ys(4) + UmDP(Umn, 0, 8) * yScl
        hX(Umn, 1) = Xs(1)
        hY(Umn, 1) = Ys(4)
        Wk = UmH(Umn, 12)
        If 0 < Wk And Wk < 11 Then
            hX(Umn, 1) = Xs(1) + UmDP(Umn, Wk, 12) * xScl
            hX(Umn, 2) = Xs(1) + UmDP(Umn, Wk, 13) * xScl
            hY(Umn, 1) = Ys(4) + UmDP(Umn, Wk, 8) * yScl
            hY(Umn, 2) = Ys(4) + UmDP(Umn, Wk, 9) * yScl
        End If
    End Sub
    ''' <summary>
    ''' Nothing returns today's date and ignores Mv. Text shorter than 8 characters, or text that
    ''' does not parse, returns an empty string. Otherwise the time is dropped and Mv days are
    ''' added. The escaped slash keeps "/" whatever the culture's separator.
    ''' </summary>
    Public Function ChangeDate(ByVal ChgDt As String, ByVal Mv As Integer) As String
        Dim WorkDay As Date
        Dim WorkStr As String = ""
        If IsNothing(ChgDt) Then
            WorkDay = Now()
            WorkStr = WorkDay.ToString("yyyy\/MM\/dd")
        ElseIf 8 <= ChgDt.Length Then
            If IsDate(ChgDt) Then
                WorkDay = Date.Parse(ChgDt)
                WorkDay = DateSerial(WorkDay.Year, WorkDay.Month, WorkDay.Day)
                WorkDay = WorkDay.AddDays(Mv)
                WorkStr = WorkDay.ToString("yyyy\/MM\/dd")
            End If
        End If
        Return WorkStr
    End Function
    Public Function NumChg(ByVal NumChr As String) As Single
        ' Quotes become apostrophes; tabs, spaces, nulls, character 31 and commas are removed
        ' before scanning.
        NumChr = Replace(NumChr, """", "'")
        NumChr = Replace(NumChr, vbTab, "")
        NumChr = Replace(NumChr, " ", "")
        NumChr = Replace(NumChr, vbNullChar, "")
        NumChr = Replace(NumChr, ChrW(31), "")
        NumChr = Replace(NumChr, " ", "")
        NumChr = Replace(NumChr, ",", "")
        ' NumChange 文字列を数字に変換 
        Dim rCode As Single = 0
        Dim I, L As Integer
        L = 0
        If NumChr = vbNullString Then
        Else
            L = NumChr.Length
        End If
        If 0 < L Then
            Dim kk, kst As Integer
            Dim AChr, AStr As String
            AStr = ""
            I = 1
            kst = 0
            Do While I <= L
                AChr = NumChr.Substring(I - 1, 1)
                ' kk records that a digit was seen, so a run made only of signs or points, such as
                ' "-", returns 0.
                If kk < 1 And IsNumeric(AChr) Then kk = 1
                ' Takes the first run of digits and sign or point characters. For "abc12.5kg" the
                ' result is 12.5; Val reads the number at the run's start, so "10-12" gives 10.
                If IsNumeric(AChr) Or AChr = "." Or AChr = "," Or AChr = "-" Or AChr = "+" Then
                    AStr = AStr & AChr
                    kst = 1
                Else
                    If 0 < kst Then
                        Exit Do
                    End If
                End If
                I = I + 1
            Loop
            ' The result is 0 when the text has no digits.
            If 0 < kk And 0 < AStr.Length Then
                rCode = Val(AStr)
            End If
        End If
        Return rCode
    End Function
    ''' <summary>
    ''' These counts fix the array sizes when the module initialises: 10 pens, 10 brushes and 4
    ''' fonts. Changing a count later does not resize the arrays.
    ''' </summary>
    Public myPenSu As Integer = 9
    Public myBrshSu As Integer = 9
    Public MyFontSu As Integer = 3
    Public myPen(myPenSu) As System.Drawing.Pen '　ペン
    Public myBrush(myBrshSu) As System.Drawing.Brush '描画色
    Public myFont(MyFontSu) As Font
    Public Basho(1) As System.Drawing.Brush
    Public dR() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 14, 16, 18, 20, 22, 24, 28, 36}
    Public KsiL(2) As Label
    Public Ksi(11) As RadioButton
    ''' <summary>
    ''' Both scales multiply every offset in 位置の計算 and 馬の比較位置計算. Left at 0, every point falls onto
    ''' its baseline.
    ''' </summary>
    Public xScl As Single
    Public yScl As Single
End Module
