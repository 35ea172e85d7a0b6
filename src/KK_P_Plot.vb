''' <summary>
''' Draws the race screen's graphics into picture boxes on the Race表示 form: a countdown bar to post
''' time, the horse column list, and each horse's growth history chart. Each plot routine draws into
''' an off-screen Bitmap, then disposes the box's old image and assigns a copy. 馬柱_Plot and 馬個別_Plot
''' take ChN. A value of 1 draws every horse from 0 to Umax on the "2" boxes, and any other value
''' draws only horse UmNo on the "1" boxes. Both read module-level arrays such as Un, UmP, UmH and
''' UmDP. 馬柱_Plot refreshes the time bar first through 距離時刻, and 着走Plot is the shared marker
''' painter.
''' </summary>
Module KK_P_Plot
    ''' <summary>
    ''' Returns three offsets: element 0 is days from today to RcDay, 1 is minutes from now to the
    ''' post time in R出走, and 2 is minutes from now to noon; positive values lie ahead.
    ''' </summary>
    Public Function 前後何分() As Long()
        Dim Time1 As String = Trim(Race表示.R出走.Text)
        ' A blank, short or "00:00" post time falls back to 17:59, so element 1 can always be
        ' computed.
        If 5 > Len(Time1) Or Time1 = "00:00" Then Time1 = "17:59"
        Time1 = "#" & Time1 & "#"

        ' Formatting Now as a time-only string drops its date, so the minute differences below
        ' compare times of day only.
        Dim NT As Date = Now.ToString("HH:mm:ss")
        Dim NT0 As Date = "#12:00:00#"
        Dim NN(2) As Long
        NN(0) = DateDiff("d", Now.ToString("yyyy\/MM\/dd"), RcDay)
        NN(1) = DateDiff("n", NT, Time1)
        NN(2) = DateDiff("n", NT, NT0)
        Return NN
    End Function
    '--------------------------------------
    Public Sub 距離時刻()
        ' Draws the countdown bar. The x axis runs from 120 minutes before post time at the left
        ' edge to 20 minutes after it at the right, and the part after post time is shaded.
        Dim 時刻 As System.Windows.Forms.PictureBox = Race表示.時刻
        Dim Bmp2 As Bitmap = New Bitmap(時刻.Width, 時刻.Height)
        Dim L_Grp As Graphics = Graphics.FromImage(Bmp2)
        L_Grp.Clear(時刻.BackColor)
        Dim xMax, yMax As Single
        xMax = 時刻.Width
        yMax = 時刻.Height
        ' Element 2 becomes pixels per minute and is negative because the axis counts down from
        ' 120 to -20. With a width of 141 the scale is 140 / -140 = -1, so x = 120 - minutes: 120
        ' maps to 0, 0 maps to 120 and -20 maps to 140.
        Dim 時刻目盛() As Single = {120, -20, 0}
        時刻目盛(2) = (xMax - 1) / (時刻目盛(1) - 時刻目盛(0))
        ' This is the x of post time itself; everything to its right is filled blue.
        Dim Xxx As Single = -時刻目盛(0) * 時刻目盛(2)
        L_Grp.FillRectangle(Brushes.DodgerBlue, Xxx, 0, xMax - Xxx, yMax)
        '現在時刻
        Dim NT() As Long
        ' Grid lines mark 120, 90, 60, 30 and 0 minutes before the start.
        For jT As Integer = 120 To 0 Step -30
            Xxx = (jT - 時刻目盛(0)) * 時刻目盛(2)
            L_Grp.DrawLine(Pens.LightGray, Xxx, 0, Xxx, yMax)
        Next
        NT = 前後何分()
        ' The red current-time dot appears only when RcDay equals today's date in yyyy/MM/dd form.
        If RcDay = Now.ToString("yyyy\/MM\/dd") Then
            Xxx = (NT(1) - 時刻目盛(0)) * 時刻目盛(2)
            ' With more than 120 minutes to go, the dot is pinned at the left edge. Past the right
            ' edge, it is pushed 20 pixels beyond the width, outside the bitmap.
            If 0 > Xxx Then Xxx = 0
            If xMax < Xxx Then Xxx = xMax + 20
            L_Grp.FillEllipse(Brushes.Red, Xxx - 8, yMax / 2 - 8, 16, 16)
        End If
        ' The old image is disposed before the copy is assigned, then the working bitmap and
        ' Graphics are released; every routine here ends this way.
        If 時刻.Image IsNot Nothing Then 時刻.Image.Dispose()
        時刻.Image = New Bitmap(Bmp2)
        Bmp2.Dispose()
        Bmp2 = Nothing
        L_Grp.Dispose()
        L_Grp = Nothing
    End Sub
    '-------------------------------------- 馬柱
    Public Sub 馬柱_Plot(ChN As Integer)
        ' ChN = 1 selects the full list on 馬柱2 (rows 0 to Umax); any other value draws only row
        ' UmNo on 馬柱1.
        Dim UmSta As Integer
        Dim UmEnd As Integer
        Dim InfoPlot As System.Windows.Forms.PictureBox
        If ChN = 1 Then
            InfoPlot = Race表示.馬柱2
            UmSta = 0
            UmEnd = Umax
        Else
            InfoPlot = Race表示.馬柱1
            UmSta = UmNo
            UmEnd = UmNo
        End If
        Dim Bmp2 As Bitmap = New Bitmap(InfoPlot.Width, InfoPlot.Height)
        Dim L_Grp As Graphics = Graphics.FromImage(Bmp2)
        L_Grp.Clear(InfoPlot.BackColor)
        Dim jN1, X2m, UmName As String
        Dim YC1, X2n, YC2 As Integer
        Dim Yyy, Xxx As Single
        距離時刻()
        ' In the full list, the date and name labels take myPen(Baba + 2)'s colour. Every payout
        ' label's text is set to 単1's back colour, so on matching backgrounds it stays hidden
        ' until レース結果 is checked and it turns black.
        If ChN = 1 Then
            Race表示.R日付.BackColor = myPen(Baba + 2).Color
            Race表示.R名.BackColor = myPen(Baba + 2).Color
            Dim myCor1 As System.Drawing.Color
            myCor1 = Race表示.単1.BackColor
            If Race表示.レース結果.Checked = True Then myCor1 = Color.Black
            Race表示.単1.ForeColor = myCor1
            Race表示.単2.ForeColor = myCor1

            Race表示.複1.ForeColor = myCor1
            Race表示.複2.ForeColor = myCor1
            Race表示.複3.ForeColor = myCor1
            Race表示.複4.ForeColor = myCor1
            Race表示.枠1.ForeColor = myCor1
            Race表示.枠2.ForeColor = myCor1
            Race表示.U連1.ForeColor = myCor1
            Race表示.U連2.ForeColor = myCor1
            Race表示.U単1.ForeColor = myCor1
            Race表示.U単2.ForeColor = myCor1
            Race表示.WD1.ForeColor = myCor1
            Race表示.WD2.ForeColor = myCor1
            Race表示.WD3.ForeColor = myCor1
            Race表示.WD4.ForeColor = myCor1
            Race表示.WD5.ForeColor = myCor1
            Race表示.複31.ForeColor = myCor1
            Race表示.複32.ForeColor = myCor1
            Race表示.単31.ForeColor = myCor1
            Race表示.単32.ForeColor = myCor1
        End If
        For ixx As Integer = UmSta To UmEnd
            ' Yyy is the row centre, e.g. row 2 with Yb(4) = 20 sits at 50.
            Yyy = (ixx + 0.5) * Yb(4)
            ' In single-horse mode the selected row gets a background band.
            If 0 = ChN Then L_Grp.FillRectangle(myBrush(4), 0, UmNo * Yb(4), Xb(3), Yb(4))
            ' The colour index comes from the third UmP field: 1 or 2 give brush 0 or 1, and
            ' anything else, including non-numeric text, gives 0.
            YC1 = Val(UmP(Un(ixx), 2)) - 1
            If 0 > YC1 Or 1 < YC1 Then YC1 = 0
            UmName = AN(Un(ixx))
            YC2 = 9
            If 1 < UmH(Un(ixx), 1) Then UmName = AN2(Un(ixx))
            ' UmH(,1) below 1 and a negative UmP(,3) both switch to grey index 4; the negative
            ' case also strikes through the row with a double line.
            If 1 > UmH(Un(ixx), 1) Then
                YC1 = 4
                YC2 = 4
            End If
            If 0 > Val(UmP(Un(ixx), 3)) Then
                YC1 = 4
                YC2 = 4
                L_Grp.DrawLine(myPen(4), Xb(0), Yyy - 2, Xb(2), Yyy - 2)
                L_Grp.DrawLine(myPen(4), Xb(0), Yyy + 2, Xb(2), Yyy + 2)
            End If
            X2n = YC1
            If Race表示.レース結果.Checked = True Then
                ' The finishing position is padded right-aligned to two characters, e.g. 5 becomes
                ' " 5". It is printed only for 1 to 19, and places 1 to 3 use brush 7.
                Dim RNo1 As Integer = UmDP(Un(ixx), 0, 7)
                jN1 = "  " & RNo1
                jN1 = jN1.Substring(Len(jN1) - 2, 2)
                If 0 < RNo1 And RNo1 < 20 Then
                    If 0 < RNo1 And RNo1 < 4 Then
                        X2n = 7
                        YC2 = 7
                    End If
                    L_Grp.DrawString(jN1, myFont(3), myBrush(X2n), 0, Yyy - dR(8))
                End If
            End If
            ' The mark before the name is a full-width blank by default, ＊ when UmH(,1) exceeds 1,
            ' and ○ when it exceeds 2.
            X2m = "　"
            If 1 < UmH(Un(ixx), 1) Then
                X2m = "＊"
                If 2 < UmH(Un(ixx), 1) Then X2m = "○"
            End If
            jN1 = X2m & " " & UmP(Un(ixx), 1)
            L_Grp.DrawString(jN1, myFont(3), myBrush(YC1), Xb(1), Yyy - dR(7))
            ' In the full list, a bar's length follows the logarithm of UmH(,0), shifted by Ozz(0)
            ' and scaled by Ozz(2), with negative lengths clamped to 0. Non-positive values never
            ' reach Math.Log.
            If 0 < ChN And 0 < UmH(Un(ixx), 0) Then
                Xxx = (Math.Log(UmH(Un(ixx), 0)) - Ozz(0)) * Ozz(2)
                If 0 > Xxx Then Xxx = 0
                L_Grp.FillRectangle(myBrush(5), Xb(2), Yyy - Yb(4) / 2 + 1, Xxx, Yb(4) - 2)
            End If
        Next
        If InfoPlot.Image IsNot Nothing Then InfoPlot.Image.Dispose()
        InfoPlot.Image = New Bitmap(Bmp2)
        Bmp2.Dispose()
        Bmp2 = Nothing
        L_Grp.Dispose()
        L_Grp = Nothing
    End Sub
    '--
    Public Sub 着走Plot(Cn As Integer, Grp As Graphics, A As String, C0 As Integer, X0 As Single, Y0 As Single, Y1 As Single, Y2 As Single, N As Integer)
        ' Cn sets how much is drawn. 0 gives only the black disc and label at (X0, Y0), 1 adds a
        ' stem to Y1 ending in a dot, and 2 also fills a bar between Y2 and the rank line RnkY(N).
        ' The disc is drawn after the stem and the label last, so each covers the one before.
        If 0 < Cn Then
            Grp.DrawLine(myPen(C0), X0, Y0, X0, Y1)
            Grp.FillEllipse(myBrush(C0), X0 - dR(2), Y1 - dR(2), dR(6), dR(6))
            If 1 < Cn Then


                ' Y1 is reused as the bar height and Y2 as its top edge, so either order works: Y2
                ' = 80 and RnkY(N) = 50 give top 50 and height 30.
                Y1 = Math.Abs(RnkY(N) - Y2)
                If Y2 > RnkY(N) Then Y2 = RnkY(N)
                Grp.FillRectangle(myBrush(6), X0 - dR(3), Y2, dR(8), Y1)
            End If
        End If
        Grp.FillEllipse(Brushes.Black, X0 - dR(6), Y0 - dR(6), dR(11), dR(11))
        Grp.DrawString(A, myFont(3), myBrush(C0), X0 - dR(9), Y0 - dR(7))
    End Sub
    '---------------------------------------------------------- 馬成長履歴
    Public Sub 馬個別_Plot(ChN As Integer)
        ' Uses the same ChN choice as 馬柱_Plot, drawing on 個別2 for all horses or 個別1 for horse
        ' UmNo.
        Dim UmSta As Integer
        Dim UmEnd As Integer
        Dim InfoPlot As System.Windows.Forms.PictureBox
        If ChN = 1 Then
            InfoPlot = Race表示.個別2
            UmSta = 0
            UmEnd = Umax
        Else
            InfoPlot = Race表示.個別1
            UmSta = UmNo
            UmEnd = UmNo
        End If
        Dim Bmp2 As Bitmap = New Bitmap(InfoPlot.Width, InfoPlot.Height)
        Dim L_Grp As Graphics = Graphics.FromImage(Bmp2)
        L_Grp.Clear(InfoPlot.BackColor)
        Dim jN1, UmName As String
        Dim i1, i2, YC1, YC2 As Integer
        Dim StNo As Integer
        Dim Xxx, YC3 As Single
        Dim Px(7), Py(7) As Single
        ' Maps display order to horse index, starting as a copy of Un; its 18 slots require Umax ≤
        ' 17.
        Dim iFromA(17) As Integer
        For ixx As Integer = 0 To Umax
            iFromA(ixx) = Un(ixx)
        Next
        'TITLE
        If ChN = 1 Then
            ' With the speed-rank option, Basho(Baba) panels are painted for i1 = 1 and 4; the
            ' loop stops at 7.
            If Race表示.速さＲnk速.Checked = True Then
                i1 = 1

                Do
                    Px(0) = Xs(i1) + RnkX(0) * xScl
                    Px(1) = Xs(i1) + RnkX(1) * xScl
                    L_Grp.FillRectangle(Basho(Baba), Px(0), Ys(6), Math.Abs(Px(1) - Px(0)), Math.Abs(Ys(3) - Ys(6)))
                    i1 += 3
                Loop Until i1 > 4
            End If
            L_Grp.DrawString("ﾗﾝｸ " & StrConv(Rank, VbStrConv.Uppercase Or VbStrConv.Wide), myFont(2), myBrush(6), Xs(0) + 3, RnkY(0) - 17)
            L_Grp.DrawLine(myPen(6), Xs(3), RnkY(1), Xs(6), RnkY(1))
            L_Grp.DrawLine(myPen(6), Xs(0), RnkY(0), Xs(6), RnkY(0))
            L_Grp.DrawString("↑", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) - 96)
            L_Grp.DrawString("着", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) - 76)
            L_Grp.DrawString("走", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) - 56)
            L_Grp.DrawString("全馬比較表　速さ→", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) - 20)
            L_Grp.DrawString("↑", myFont(2), Brushes.White, Xs(3) + 3, Ys(3) - 96)
            L_Grp.DrawString("着", myFont(2), Brushes.White, Xs(3) + 3, Ys(3) - 76)
            L_Grp.DrawString("走", myFont(2), Brushes.White, Xs(3) + 3, Ys(3) - 56)
            L_Grp.DrawString("馬マトリクス　速さ→", myFont(2), Brushes.White, Xs(3) + 3, Ys(3) - 20)

            L_Grp.DrawString("馬の成長履歴", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) + 7)
            L_Grp.DrawString("　日数→", myFont(2), Brushes.White, Xs(0) + 3, Ys(3) + 27)
            L_Grp.DrawLine(Pens.White, Xs(3), Ys(6), Xs(3), Ys(3))
            L_Grp.DrawLine(Pens.White, Xs(0), Ys(3), Xs(6), Ys(3))
            ' When results are shown and 単1 is positive, iFromA is rebuilt as raw horse indices
            ' sorted by ascending finishing position using a pairwise swap sort; Un then plays no
            ' part in the order.
            If Race表示.レース結果.Checked = True And Val(Trim(Race表示.単1.Text)) > 0 Then
                Dim RNo1(17) As Integer
                For ixx As Integer = 0 To Umax
                    RNo1(ixx) = UmDP(ixx, 0, 7)
                    iFromA(ixx) = ixx
                Next
                For i1 = 0 To Umax - 1
                    For i2 = i1 + 1 To Umax
                        If RNo1(i1) > RNo1(i2) Then
                            YC1 = RNo1(i1)
                            RNo1(i1) = RNo1(i2)
                            RNo1(i2) = YC1
                            YC1 = iFromA(i1)
                            iFromA(i1) = iFromA(i2)
                            iFromA(i2) = YC1
                        End If
                    Next
                Next
            End If
        End If
        ' The loop runs in reverse, so iFromA's first entry (the winner after sorting) is painted
        ' last, on top.
        For ixx As Integer = UmEnd To UmSta Step -1
            ' Horses with a negative UmP(,3) or with UmH(,1) below 1 are skipped.
            If -1 < Val(UmP(iFromA(ixx), 3)) And 0 < UmH(iFromA(ixx), 1) Then
                YC1 = Val(UmP(iFromA(ixx), 2)) - 1
                If 0 > YC1 Or 1 < YC1 Then YC1 = 0
                UmName = AN(iFromA(ixx))
                YC2 = 9
                If 1 < UmH(iFromA(ixx), 1) Then UmName = AN2(iFromA(ixx))
                If 0 = ChN Then
                    YC1 = 6
                    YC2 = 6
                End If
                Dim RNo1 As Integer = UmDP(iFromA(ixx), 0, 7)
                ' A horse placed 1 to 98 gets a ★ at its hX/hY slot 0, and in the full view the
                ' top three use colour 7.
                If Race表示.レース結果.Checked = True And 0 < RNo1 And RNo1 < 99 Then
                    If 0 < ChN And 0 < RNo1 And RNo1 < 4 Then
                        YC1 = 7
                        YC2 = 7
                    End If
                    Call 着走Plot(0, L_Grp, "★", YC1, hX(iFromA(ixx), 0), hY(iFromA(ixx), 0), 0, 0, 0)
                End If
                ' The marker's x comes from hX slot 1, or slot 2 with the speed-rank option; its
                ' stem runs from hY slot 1 to slot 2.
                i2 = 1
                If Race表示.速さＲnk速.Checked = True Then i2 = 2
                Call 着走Plot(1, L_Grp, UmName, YC1, hX(iFromA(ixx), i2), hY(iFromA(ixx), 1), hY(iFromA(ixx), 2), 0, 0)
            End If
        Next
        ' This block draws detail for the selected horse Un(UmNo); the history chart itself is
        ' drawn only when ChN is 0.
        If -1 < Val(UmP(Un(UmNo), 3)) Then
            YC1 = Val(UmP(Un(UmNo), 2)) - 1
            If 0 > YC1 Or 1 < YC1 Then YC1 = 0
            UmName = AN(Un(UmNo))
            If 1 < UmH(Un(UmNo), 1) Then UmName = AN2(Un(UmNo))
            If 1 > UmH(Un(UmNo), 1) Then YC1 = 4 '馬予定
            YC2 = YC1
            Dim RNo1 As Integer = UmDP(Un(UmNo), 0, 7)
            If Race表示.レース結果.Checked = True And 0 < RNo1 And RNo1 < 99 Then
                jN1 = "  " & RNo1
                jN1 = jN1.Substring(Len(jN1) - 2, 2)
            End If
            If 0 = ChN Then
                ' Age labels for 2 to 10 years: day count i1 is shifted by UmDP(,0,4) and Grw(0),
                ' scaled by Grw(2) and offset from Xs(1). A label is printed only if it lands
                ' between Xs(0) and Xs(5) - 30.
                For i1 = 2 * 365 To 10 * 365 Step 365
                    Xxx = Xs(1) + (i1 - UmDP(Un(UmNo), 0, 4) - Grw(0)) * Grw(2)
                    If Xs(0) < Xxx And Xxx < Xs(5) - 30 Then
                        L_Grp.DrawString(Trim(StrConv(Str(i1 \ 365), VbStrConv.Wide)), myFont(0), myBrush(YC1), Xxx - 35, Ys(0) - 80)
                    End If
                Next
                i2 = 0
                ' Setting Px(0) = -999 means no previous point, so the first point draws no
                ' segment; a wX of -900 or less marks an absent entry.
                Px(0) = -999
                i1 = 1
                Do
                    If wX(Un(UmNo), i1) > -900 Then
                        ' The first present entry also starts the background panel, running from
                        ' just right of its wX to Xs(6).
                        If 0 = i2 Then
                            Xxx = wX(Un(UmNo), i1) + dR(8)
                            L_Grp.FillRectangle(Basho(Baba), Xxx, Ys(3), Xs(6) - Xxx, Math.Abs(Ys(0) - Ys(3)))
                            i2 = 1
                        End If
                        ' Only entries whose UmH slot i1 + 1 exceeds 2 join the polyline and get
                        ' kX markers. UmH(,12) names one entry for large highlight circles, and a
                        ' finish of 1 adds a smaller circle.
                        If 2 < UmH(Un(UmNo), i1 + 1) Then
                            Px(1) = Px(0)
                            Px(0) = wX(Un(UmNo), i1)
                            Py(1) = Py(0)
                            Py(0) = wY(Un(UmNo), i1, 2)
                            If Px(1) > -900 Then L_Grp.DrawLine(myPen(8), Px(1), Py(1), Px(0), Py(0))
                            Xxx = kX(Un(UmNo), i1, 0)
                            If Race表示.速さＲnk速.Checked = True Then Xxx = kX(Un(UmNo), i1, 1)
                            If UmH(Un(UmNo), 12) = i1 Then
                                L_Grp.FillEllipse(myBrush(8), wX(Un(UmNo), i1) - 15, wY(Un(UmNo), i1, 0) - 15, 30, 30)
                                L_Grp.FillEllipse(myBrush(8), Xxx - 15, kY(Un(UmNo), i1, 0) - 15, 30, 30)
                            End If
                            If 1 = UmDP(Un(UmNo), i1, 7) Then
                                L_Grp.FillEllipse(myBrush(6), Xxx - 10, kY(Un(UmNo), i1, 0) - 10, 20, 20)
                            End If
                        End If
                        If 1 = UmDP(Un(UmNo), i1, 7) Then
                            L_Grp.FillEllipse(myBrush(6), wX(Un(UmNo), i1) - 10, wY(Un(UmNo), i1, 0) - 10, 20, 20)
                        End If
                    End If
                    i1 += 1
                Loop Until i1 > 10
                YC3 = 16
                ' Counting down from 10 means lower-index entries are drawn last, on top.
                For i1 = 10 To 1 Step -1
                    If -900 < wX(Un(UmNo), i1) Then
                        ' The colour index is UmDP(,i1,0) + 2, or 8 when UmDP(,i1,1) exceeds 1.
                        StNo = UmDP(Un(UmNo), i1, 0) + 2
                        If 1 < UmDP(Un(UmNo), i1, 1) Then StNo = 8
                        UmName = AN(i1 - 1)
                        If 0 < UmDP(Un(UmNo), i1, 14) Then UmName = AN2(i1 - 1)
                        If 2 < UmH(Un(UmNo), i1 + 1) Then
                            i2 = 0
                            If Race表示.速さＲnk速.Checked = True Then i2 = 1
                            Call 着走Plot(2, L_Grp, UmName, StNo, kX(Un(UmNo), i1, i2), kY(Un(UmNo), i1, 0), kY(Un(UmNo), i1, 1), kY(Un(UmNo), i1, 2), 1)
                            L_Grp.FillRectangle(myBrush(8), wX(Un(UmNo), i1) - dR(8), wY(Un(UmNo), i1, 2) - dR(1), dR(13), dR(4))
                        Else
                            L_Grp.DrawRectangle(myPen(8), wX(Un(UmNo), i1) - dR(9), wY(Un(UmNo), i1, 2) - dR(1), dR(15), dR(4))
                        End If
                        ' Date labels alternate heights: YC3 goes 16, 32, then 48 exceeds 40 and
                        ' it resets to 16.
                        L_Grp.DrawString(UmDt(Un(UmNo), i1), myFont(1), myBrush(StNo), wX(Un(UmNo), i1) - 18, Ys(0) - YC3)
                        YC3 += 16
                        If 40 < YC3 Then YC3 = 16
                        Call 着走Plot(2, L_Grp, UmName, StNo, wX(Un(UmNo), i1), wY(Un(UmNo), i1, 0), wY(Un(UmNo), i1, 1), wY(Un(UmNo), i1, 3), 0)
                    End If
                Next
                ' After the For loop, i1 has stepped from 1 to 0, so these two ★ markers use entry
                ' 0 of kX, kY and wY.
                If Race表示.レース結果.Checked = True Then
                    i2 = 0
                    If Race表示.速さＲnk速.Checked = True Then i2 = 1
                    Call 着走Plot(1, L_Grp, "★", 7, kX(Un(UmNo), i1, i2), kY(Un(UmNo), i1, 0), kY(Un(UmNo), i1, 1), kY(Un(UmNo), i1, 2), 1)
                    Call 着走Plot(1, L_Grp, "★", 7, wX(Un(UmNo), 0), wY(Un(UmNo), i1, 0), wY(Un(UmNo), i1, 1), wY(Un(UmNo), i1, 3), 0)
                End If
            End If

        End If
        If InfoPlot.Image IsNot Nothing Then InfoPlot.Image.Dispose()
        InfoPlot.Image = New Bitmap(Bmp2)
        Bmp2.Dispose()
        Bmp2 = Nothing
        L_Grp.Dispose()
        L_Grp = Nothing
    End Sub
End Module
