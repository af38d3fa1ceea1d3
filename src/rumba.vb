''' <summary>
''' A colored ball wanders one random grid step per timer tick inside PictureBox1, nudged by four
''' buttons, and a black speck of dirt appears every tenth tick. Load resets the position and nudge
''' fields and sets a one-second interval. Each tick then picks a color, moves and clamps the ball,
''' sometimes picks a dirt spot, draws, and finally zeroes the nudges. Button clicks between ticks
''' pile up in the shared nudge fields and are used up by the next tick.
''' </summary>
Public Class rumba

    Dim rnd As New Random()   '乱数用
    Dim xlocate, ylocate As Short             'レンガの座標
    Dim oldxlocate, oldylocate As Short       '前回のレンガの座標
    Dim xup, xdn, yup, ydn As Short           'ボタン格納用
    Dim colorcd As Short                      '色のNo
    Dim colorname As String                   '色の名前
    Dim count As Short                        'タイマーのカウント
    Dim xgomi, ygomi As Short                 'ゴミの座標
    ''' <summary>
    ''' Each click adds one grid step to the right on the next move, and clicks stack, so three
    ''' clicks give +3 on top of the random step; the other three buttons do the same downward,
    ''' upward and leftward.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        xup += 1
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ydn += 1
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        yup -= 1
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        xdn -= 1
    End Sub

    Private Sub kiraiji_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clearset(0)    '座標の初期化
        clearset(1)    '値用変数の初期化
        Timer1.Interval = 1000  'タイマー間隔を1000（1秒）に変更
    End Sub
    ''' <summary>
    ''' Case 0 also sets the old position to the start, so the first erase paints over the ball's
    ''' own spot.
    ''' </summary>
    Private Sub clearset(ByVal setcd As Short)   '初期設定用
        Select Case setcd
            Case 0
                xlocate = 10                     '座標の初期化
                ylocate = 9
                oldxlocate = 10
                oldylocate = 9
            Case 1
                xup = 0
                xdn = 0
                yup = 0
                ydn = 0
        End Select
    End Sub
    Private Sub randset(ByVal randcd As Short)   '乱数作成用
        Select Case randcd
            Case 0
                colorcd = rnd.Next(10)           ' 0～9を作成し、それを色コードに割り当ててる
            Case 1
                ' rnd.Next(3) gives 0 to 2, so the random step is -1 to 1; for example x = 20, a
                ' draw of 2 and xup = 2 give 23, which is clamped to 20.
                xlocate = xlocate + rnd.Next(3) - 1 + xup + xdn  '乱数で-1～1をつくり、その移動幅に
                If xlocate > 20 Then xlocate = 20                '移動ボタンの移動量を加える
                If xlocate < 0 Then xlocate = 0                  '座標の上限と下限を設定
                ylocate = ylocate + rnd.Next(3) - 1 + yup + ydn   '同上
                If ylocate > 18 Then ylocate = 18
                If ylocate < 0 Then ylocate = 0
            Case 2
                ' The dirt range (x 0 to 22, y 0 to 20) is wider than the ball's range, so dirt
                ' can land where the ball never reaches.
                xgomi = rnd.Next(23)
                ygomi = rnd.Next(21)
        End Select
    End Sub
    Private Sub dispset()                        '描画用
        Dim g As Graphics
        g = Me.PictureBox1.CreateGraphics    'PictureBoxに直接描画する

        ' Painting a white circle over the old spot also wipes out any dirt underneath it, because
        ' dirt is never redrawn.
        g.FillEllipse(Brushes.White, oldxlocate * 10 + 2, oldylocate * 10 + 2, 20, 20) '前回の移動場所を消す
        oldxlocate = xlocate                  '最新座標を過去変数に移動
        oldylocate = ylocate

        ' Dirt is drawn before the ball, so the ball covers it. Resetting count here makes dirt
        ' appear every tenth tick.
        If count >= 10 Then             'ゴミを出現させる
            g.FillEllipse(Brushes.Black, xgomi * 10 + 2, ygomi * 10 + 2, 3, 3)
            count = 0
        End If
        ' Each grid unit is 10 pixels, so the 20-pixel ball spans two cells, offset 2 pixels from
        ' the edge.
        Select Case colorcd                  'レンガの描画もろもろ
            Case 0
                g.FillEllipse(Brushes.Gold, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 1
                g.FillEllipse(Brushes.GreenYellow, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 2
                g.FillEllipse(Brushes.Aquamarine, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 3
                g.FillEllipse(Brushes.MediumBlue, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 4
                g.FillEllipse(Brushes.Plum, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 5
                g.FillEllipse(Brushes.Orange, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 6
                g.FillEllipse(Brushes.Tomato, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 7
                g.FillEllipse(Brushes.Maroon, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 8
                g.FillEllipse(Brushes.Lime, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
            Case 9
                g.FillEllipse(Brushes.Crimson, xlocate * 10 + 2, ylocate * 10 + 2, 20, 20)
        End Select
        g.Dispose()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        count += 1    'タイマーカウント（ゴミの出現制御に使う）
        randset(0)    '色出し
        randset(1)    '座標出し
        ' This must run before dispset, which resets count to 0.
        If count >= 10 Then randset(2)    'ゴミの座標出し
        dispset()      '描画
        ' Zeroing the nudges after drawing means each click affects only one move.
        clearset(1)
    End Sub
End Class
