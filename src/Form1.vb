''' <summary>
''' Keeps the score of a two-side match, red on the left and blue on the right: a click on a side's
''' label or picture adds a point, and a pair of marks shows which side serves. Each point runs
''' through Lclick or Rclick. These check for a won game (11 points with the other side under 10, or
''' 11 or more with a lead of 2), ask for confirmation, and leave Changeofserve to redraw the serve
''' marks from サーブ権カウンター and 赤先行青先行. Game counts are checked against a best-of-5 or best-of-7 mode
''' chosen by the radio buttons. Layout scaling depends on order: Form1_Load stores each control's
''' bounds and font size in the indexed arrays and only then sets ロード完了, and Form1_SizeChanged
''' reapplies those stored values times the ratio from MagnificationCalculation.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Set to 1 as the last step of Form1_Load; Form1_SizeChanged rescales only while it is 1.
    ''' </summary>
    Public ロード完了 As Integer
    ''' <summary>
    ''' Form width and height read before maximizing; every later scale ratio divides by these.
    ''' </summary>
    Public 最初のフォーム_W As Integer
    Public 最初のフォーム_H As Integer
    Public フォント大きさ As Integer
    Public 画面倍率 As Double
    ''' <summary>
    ''' Form size after maximizing or after the latest resize, compared against the sizes above.
    ''' </summary>
    Public disp_H As Integer
    Public disp_W As Integer
    ''' <summary>
    ''' Set to 1 by a click on the red or blue side just before Lclick or Rclick runs; those methods
    ''' add a point only while their flag is 1, and they clear it afterwards.
    ''' </summary>
    Public LAccCTRL As Integer
    Public RAccCTRL As Integer
    ''' <summary>
    ''' 5 or 7, set by the radio buttons; the Gp label clicks, Akakati, aokati and EndGame_Chk act
    ''' only for these two values.
    ''' </summary>
    Public 最大ゲーム数 As Integer
    ''' <summary>
    ''' 1 when red serves first in the current game, 2 when blue does; Changeofserve mirrors the
    ''' serve marks for 2, and Sv_Koukan flips the value after each confirmed game.
    ''' </summary>
    Public 赤先行青先行 As Long = 1
    ''' <summary>
    ''' Number of the point being played, reset to 1 for each game; Changeofserve turns it into two
    ''' serves per side in turn.
    ''' </summary>
    Public サーブ権カウンター As Long = 1

    ''' <summary>
    ''' Points of the current game shown on L_Label and R_Label; the game counts below are shown on
    ''' Gp_L_Label and Gp_R_Label.
    ''' </summary>
    Public 赤得点 As Integer
    Public 赤得点_string As String
    Public 青得点 As Integer
    Public 青得点_string As String
    Public 赤ゲーム数 As Integer
    Public 赤ゲーム数_string As String
    Public 青ゲーム数 As Integer
    Public 青ゲーム数_string As String

    ''' <summary>
    ''' Stored bounds and font size of each button at slots 1 to 7, in the order Form1_Load passes
    ''' them; slots 0 and 8 are never filled.
    ''' </summary>
    Public ButtonX(8) As Integer
    Public ButtonY(8) As Integer
    Public ButtonW(8) As Integer
    Public ButtonH(8) As Integer
    Public Btn_F_size(8) As Integer

    ''' <summary>
    ''' Labels use slots 1 to 6, from L_Label to R_SV_Label; slot 0 is not used.
    ''' </summary>
    Public LabelX(6) As Integer
    Public LabelY(6) As Integer
    Public LabelW(6) As Integer
    Public LabelH(6) As Integer
    Public Lab_F_size(6) As Integer

    ''' <summary>
    ''' Slot 1 is the five-game radio button and slot 2 the seven-game one.
    ''' </summary>
    Public RadioX(2) As Integer
    Public RadioY(2) As Integer
    Public RadioW(2) As Integer
    Public RadioH(2) As Integer
    Public Rad_B_F_size(2) As Integer

    ''' <summary>
    ''' Slot 1 is the left picture and slot 2 the right one; no font size is kept for pictures.
    ''' </summary>
    Public PicX(2) As Integer
    Public PicY(2) As Integer
    Public PicW(2) As Integer
    Public PicH(2) As Integer

    ''' <summary>
    ''' The size is read once before and once after maximizing, so the ratio compares the starting
    ''' size with the screen-filling one; each control's bounds are then stored and the scaled
    ''' bounds applied at once.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        最初のフォーム_W = GetWindowRectangle(Me).Size.Width
        最初のフォーム_H = GetWindowRectangle(Me).Size.Height

        WindowState = FormWindowState.Maximized


        disp_W = GetWindowRectangle(Me).Size.Width
        disp_H = GetWindowRectangle(Me).Size.Height

        画面倍率 = MagnificationCalculation(最初のフォーム_W, disp_W, 最初のフォーム_H, disp_H)

        ' Each Get call must run before the CTRL call with the same slot, since CTRL reads the
        ' stored values; Form1_SizeChanged relies on the same slot numbers.
        Get_ctrl_Pic(L_PictureBox, 1)
        Get_ctrl_Pic(R_PictureBox, 2)

        CTRL_ctrl_Pic(L_PictureBox, 画面倍率, 1)
        CTRL_ctrl_Pic(R_PictureBox, 画面倍率, 2)

        Get_ctrl_Button(NewGameButton, 1)
        Get_ctrl_Button(Button2, 2)
        Get_ctrl_Button(Button3, 3)
        Get_ctrl_Button(RED_ModosuButton, 4)
        Get_ctrl_Button(BLUE_ModosuButton, 5)
        Get_ctrl_Button(FirstGameButton, 6)
        Get_ctrl_Button(Change_end_Button, 7)


        CTRL_ctrl_Button(NewGameButton, 画面倍率, 1)
        Font_Btn_ctrl(NewGameButton, 画面倍率, 1)
        CTRL_ctrl_Button(Button2, 画面倍率, 2)
        Font_Btn_ctrl(Button2, 画面倍率, 2)
        CTRL_ctrl_Button(Button3, 画面倍率, 3)
        Font_Btn_ctrl(Button3, 画面倍率, 3)
        CTRL_ctrl_Button(RED_ModosuButton, 画面倍率, 4)
        Font_Btn_ctrl(RED_ModosuButton, 画面倍率, 4)
        CTRL_ctrl_Button(BLUE_ModosuButton, 画面倍率, 5)
        Font_Btn_ctrl(BLUE_ModosuButton, 画面倍率, 5)
        CTRL_ctrl_Button(FirstGameButton, 画面倍率, 6)
        Font_Btn_ctrl(FirstGameButton, 画面倍率, 6)
        CTRL_ctrl_Button(Change_end_Button, 画面倍率, 7)
        Font_Btn_ctrl(Change_end_Button, 画面倍率, 7)

        Get_ctrl_Label(L_Label, 1)
        Get_ctrl_Label(R_Label, 2)
        Get_ctrl_Label(Gp_L_Label, 3)
        Get_ctrl_Label(Gp_R_Label, 4)
        Get_ctrl_Label(L_SV_Label, 5)
        Get_ctrl_Label(R_SV_Label, 6)

        CTRL_ctrl_Label(L_Label, 画面倍率, 1)
        Font_Lab_ctrl(L_Label, 画面倍率, 1)
        CTRL_ctrl_Label(R_Label, 画面倍率, 2)
        Font_Lab_ctrl(R_Label, 画面倍率, 2)
        CTRL_ctrl_Label(Gp_L_Label, 画面倍率, 3)
        Font_Lab_ctrl(Gp_L_Label, 画面倍率, 3)
        CTRL_ctrl_Label(Gp_R_Label, 画面倍率, 4)
        Font_Lab_ctrl(Gp_R_Label, 画面倍率, 4)
        CTRL_ctrl_Label(L_SV_Label, 画面倍率, 5)
        Font_Lab_ctrl(L_SV_Label, 画面倍率, 5)
        CTRL_ctrl_Label(R_SV_Label, 画面倍率, 6)
        Font_Lab_ctrl(R_SV_Label, 画面倍率, 6)

        Get_ctrl_Radio(RadioB_Game5, 1)
        Get_ctrl_Radio(RadioB_Game7, 2)

        CTRL_ctrl_Radio(RadioB_Game5, 画面倍率, 1)
        Font_RadBtn_ctrl(RadioB_Game5, 画面倍率, 1)
        CTRL_ctrl_Radio(RadioB_Game7, 画面倍率, 2)
        Font_RadBtn_ctrl(RadioB_Game7, 画面倍率, 2)

        ' The radio button and 最大ゲーム数 are set together, so the mode on screen matches the one the
        ' game logic uses.
        RadioB_Game5.Checked = True
        最大ゲーム数 = 5

        ロード完了 = 1

    End Sub


    ''' <summary>
    ''' Starts a new game by clearing both points and setting the counter to 1; game counts and the
    ''' first-server flag are kept. Lclick and Rclick also reach this through PerformClick after a
    ''' confirmed game.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles NewGameButton.Click
        サーブ権カウンター = 1
        赤得点 = 0 : L_Label.Text = 赤得点.ToString
        青得点 = 0 : R_Label.Text = 青得点.ToString
    End Sub

    ''' <summary>
    ''' Callers use only the Size. For a form the location is mapped to client coordinates; for
    ''' another control it is mapped through its parent's screen coordinates.
    ''' </summary>
    Private Function GetWindowRectangle(ctrl As Control) As Rectangle
        Dim r As Rectangle
        If TypeOf ctrl Is Form Then
            Dim p = ctrl.PointToClient(ctrl.Bounds.Location)
            r = New Rectangle(p, ctrl.Bounds.Size)
        Else
            Dim p = ctrl.Parent.PointToScreen(ctrl.Bounds.Location)
            p = ctrl.PointToClient(p)
            r = New Rectangle(p, ctrl.Bounds.Size)
        End If
        Return r
    End Function
    ''' <summary>
    ''' Label and picture clicks on one side do the same thing: they raise the flag and add one
    ''' point for that side.
    ''' </summary>
    Private Sub L_Label_Click(sender As Object, e As EventArgs) Handles L_Label.Click
        LAccCTRL = 1
        Lclick()
    End Sub
    Private Sub R_Label_Click(sender As Object, e As EventArgs) Handles R_Label.Click
        RAccCTRL = 1
        Rclick()
    End Sub
    Private Sub L_PictureBox_Click(sender As Object, e As EventArgs) Handles L_PictureBox.Click
        LAccCTRL = 1
        Lclick()
    End Sub
    Private Sub R_PictureBox_Click(sender As Object, e As EventArgs) Handles R_PictureBox.Click
        RAccCTRL = 1
        Rclick()
    End Sub
    ''' <summary>
    ''' Takes back one red point, with nothing done at 0. The counter steps back only while above 1,
    ''' then the marks are redrawn. For example, after three points the counter is 4; undoing makes
    ''' it 3, which is the value after two points.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If 赤得点 >= 1 Then
            赤得点 -= 1
            L_Label.Text = 赤得点.ToString
            If サーブ権カウンター > 1 Then
                サーブ権カウンター -= 1
                Changeofserve()
            End If
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If 青得点 >= 1 Then
            青得点 -= 1
            R_Label.Text = 青得点.ToString
            If サーブ権カウンター > 1 Then
                サーブ権カウンター -= 1
                Changeofserve()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Takes back one red game; the count never goes below 0.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles RED_ModosuButton.Click
        If 赤ゲーム数 >= 1 Then
            赤ゲーム数 -= 1
            Gp_L_Label.Text = 赤ゲーム数.ToString
        End If
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BLUE_ModosuButton.Click
        If 青ゲーム数 >= 1 Then
            青ゲーム数 -= 1
            Gp_R_Label.Text = 青ゲーム数.ToString
        End If
    End Sub
    ''' <summary>
    ''' Adds a red point and decides the next step: a won game that the user confirms, or an
    ''' ordinary point that advances the counter.
    ''' </summary>
    Private Sub Lclick()
        If LAccCTRL = 1 Then
            赤得点 += 1
            L_Label.Text = 赤得点.ToString
            ' Reaching 5 points lets EndGame_Chk offer a change of ends in the deciding game.
            If 赤得点 = 5 Then
                EndGame_Chk()
            End If
            ' With the flag cleared, a further call to Lclick adds nothing until a click sets it
            ' again.
            LAccCTRL = 0
            ' A score such as 11-9 takes this branch and 12-10 takes the next one; at 11-10
            ' neither matches, so only the counter advances.
            If 赤得点 >= 11 And 青得点 < 10 Then
                ' On Yes the game is scored and a new one set up; on No the point stands as an
                ' ordinary one and the counter advances.
                If MsgBox("赤がこのゲームを取りましたか？", MsgBoxStyle.YesNo, "赤勝利？") = vbYes Then
                    赤ゲーム数 += 1
                    Gp_L_Label.Text = 赤ゲーム数.ToString
                    ' Must follow the game count increase, because Akakati compares 赤ゲーム数 with 3
                    ' or 4.
                    Akakati()
                    ' PerformClick runs the NewGameButton handler, which clears both points and
                    ' sets the counter to 1.
                    NewGameButton.PerformClick()
                    If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                        Change_end_Button.PerformClick()
                    End If
                    ' Runs after the reset, so the next game opens with the other side serving
                    ' first and the counter at 1.
                    Sv_Koukan()
                Else
                    サーブ権カウンター += 1
                End If
            ElseIf 赤得点 >= 11 And (Math.Abs(赤得点 - 青得点)) >= 2 Then
                If MsgBox("赤がこのゲームを取りましたか？", MsgBoxStyle.YesNo, "赤勝利？") = vbYes Then
                    赤ゲーム数 += 1
                    Gp_L_Label.Text = 赤ゲーム数.ToString
                    Akakati()
                    NewGameButton.PerformClick()
                    If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                        Change_end_Button.PerformClick()
                    End If
                    Sv_Koukan()
                Else
                    サーブ権カウンター += 1
                End If
            Else
                サーブ権カウンター += 1
            End If
            ' Redraws the marks after every point, including right after a new game, when the
            ' counter is 1.
            Changeofserve()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of Lclick for blue, using 青得点, 青ゲーム数 and RAccCTRL.
    ''' </summary>
    Private Sub Rclick()
        If RAccCTRL = 1 Then
            青得点 += 1
            R_Label.Text = 青得点.ToString
            If 青得点 = 5 Then
                EndGame_Chk()
            End If
            RAccCTRL = 0
            ' As in Lclick: 11-9 for blue takes this branch, 12-10 the next, and 11-10 neither.
            If 青得点 >= 11 And 赤得点 < 10 Then
                If MsgBox("青がこのゲームを取りましたか？", MsgBoxStyle.YesNo, "青勝利？") = vbYes Then
                    青ゲーム数 += 1
                    Gp_R_Label.Text = 青ゲーム数.ToString
                    aokati()
                    NewGameButton.PerformClick()
                    If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                        Change_end_Button.PerformClick()
                    End If
                    Sv_Koukan()
                Else
                    サーブ権カウンター += 1
                End If
            ElseIf 青得点 >= 11 And (Math.Abs(赤得点 - 青得点)) >= 2 Then
                If MsgBox("青がこのゲームを取りましたか？", MsgBoxStyle.YesNo, "青勝利？") = vbYes Then
                    青ゲーム数 += 1
                    Gp_R_Label.Text = 青ゲーム数.ToString
                    aokati()
                    NewGameButton.PerformClick()
                    If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                        Change_end_Button.PerformClick()
                    End If
                    Sv_Koukan()
                Else
                    サーブ権カウンター += 1
                End If

            Else
                サーブ権カウンター += 1
            End If
            Changeofserve()
        End If
    End Sub
    ''' <summary>
    ''' The serve side is derived from the counter alone; the mark changes every two points.
    ''' </summary>
    Private Sub Changeofserve()
        Dim プラスサーブ権 As Long

        プラスサーブ権 = サーブ権カウンター + 1
        If 赤先行青先行 = 1 Then
            ' For red first: counters 1 and 2 give no multiple of 4, so L_SV_Label (red) is
            ' marked; counters 3 and 4 (3+1 or 4 is a multiple of 4) mark blue; counters 5 and 6
            ' mark red again.
            If サーブ権カウンター Mod 4 = 0 Or プラスサーブ権 Mod 4 = 0 Then
                L_SV_Label.Text = "〇"
                R_SV_Label.Text = "●"
            Else
                L_SV_Label.Text = "●"
                R_SV_Label.Text = "〇"
            End If
        ElseIf 赤先行青先行 = 2 Then
            ' Blue first gives the same pattern with the marks the other way round.
            If サーブ権カウンター Mod 4 = 0 Or プラスサーブ権 Mod 4 = 0 Then
                L_SV_Label.Text = "●"
                R_SV_Label.Text = "〇"
            Else
                L_SV_Label.Text = "〇"
                R_SV_Label.Text = "●"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the smaller of the width and height ratios, so the scaled layout fits both ways with
    ''' its proportions kept.
    ''' </summary>
    Public Function MagnificationCalculation(元_w As Integer, 先_w As Integer, 元_h As Integer, 先_h As Integer) As Double
        Dim 倍率 As Double
        Dim 解像度_W, 解像度_H As Double

        解像度_W = 先_w / 元_w
        解像度_H = 先_h / 元_h

        ' Example: 800x600 maximized to 1920x1040 gives 2.4 and about 1.733, so about 1.733 is
        ' returned.
        If 解像度_W > 解像度_H Then
            倍率 = 解像度_H
        Else
            倍率 = 解像度_W
        End If

        MagnificationCalculation = 倍率
    End Function
    ''' <summary>
    ''' Adds a red game by hand, up to 3 in five-game mode and 4 in seven-game mode; in any other
    ''' mode nothing happens. It does not call Akakati.
    ''' </summary>
    Private Sub Gp_L_Label_Click(sender As Object, e As EventArgs) Handles Gp_L_Label.Click

        If 最大ゲーム数 = 5 Then

            If 赤ゲーム数 <= 2 Then
                赤ゲーム数 += 1
                Gp_L_Label.Text = 赤ゲーム数.ToString
            End If

        ElseIf 最大ゲーム数 = 7 Then

            If 赤ゲーム数 <= 3 Then

                赤ゲーム数 += 1
                Gp_L_Label.Text = 赤ゲーム数.ToString
            End If

        End If


    End Sub
    Private Sub Gp_R_Label_Click(sender As Object, e As EventArgs) Handles Gp_R_Label.Click
        If 最大ゲーム数 = 5 Then

            If 青ゲーム数 <= 2 Then
                青ゲーム数 += 1
                Gp_R_Label.Text = 青ゲーム数.ToString
            End If

        ElseIf 最大ゲーム数 = 7 Then

            If 青ゲーム数 <= 3 Then
                青ゲーム数 += 1
                Gp_R_Label.Text = 青ゲーム数.ToString
            End If

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation once red reaches 3 games in five-game mode or 4 in seven-game mode. On
    ''' Yes both game counts are set to 0; on No they stay. The counter is set to 1 in every case.
    ''' </summary>
    Private Sub Akakati()
        If 最大ゲーム数 = 5 Then

            If 赤ゲーム数 = 3 Then
                If MsgBox("赤の勝利です？", MsgBoxStyle.YesNo, "赤の勝利") = vbYes Then '3ゲーム先取時
                    赤ゲーム数 = 0 : Gp_L_Label.Text = 赤ゲーム数.ToString
                    青ゲーム数 = 0 : Gp_R_Label.Text = 青ゲーム数.ToString
                End If
            End If

        ElseIf 最大ゲーム数 = 7 Then

            If 赤ゲーム数 = 4 Then

                If MsgBox("赤の勝利です？", MsgBoxStyle.YesNo, "赤の勝利") = vbYes Then '4ゲーム先取時

                    赤ゲーム数 = 0 : Gp_L_Label.Text = 赤ゲーム数.ToString
                    青ゲーム数 = 0 : Gp_R_Label.Text = 青ゲーム数.ToString
                End If
            End If
        End If

        サーブ権カウンター = 1

    End Sub
    ''' <summary>
    ''' Blue counterpart of Akakati, with the same limits and resets.
    ''' </summary>
    Private Sub aokati()
        If 最大ゲーム数 = 5 Then

            If 青ゲーム数 = 3 Then

                If MsgBox("青の勝利です？", MsgBoxStyle.YesNo, "青の勝利") = vbYes Then '3ゲーム先取時
                    赤ゲーム数 = 0 : Gp_L_Label.Text = 赤ゲーム数.ToString
                    青ゲーム数 = 0 : Gp_R_Label.Text = 青ゲーム数.ToString
                End If
            End If
        ElseIf 最大ゲーム数 = 7 Then

            If 青ゲーム数 = 4 Then

                If MsgBox("青の勝利です？", MsgBoxStyle.YesNo, "青の勝利") = vbYes Then '4ゲーム先取時
                    赤ゲーム数 = 0 : Gp_L_Label.Text = 赤ゲーム数.ToString
                    青ゲーム数 = 0 : Gp_R_Label.Text = 青ゲーム数.ToString
                End If
            End If
        End If

        サーブ権カウンター = 1

    End Sub
    ''' <summary>
    ''' Clears points and games, but leaves the counter, the first-server flag and the serve marks
    ''' as they are.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles FirstGameButton.Click

        赤得点 = 0 : L_Label.Text = 赤得点.ToString
        青得点 = 0 : R_Label.Text = 青得点.ToString

        赤ゲーム数 = 0 : Gp_L_Label.Text = 赤ゲーム数.ToString
        青ゲーム数 = 0 : Gp_R_Label.Text = 青ゲーム数.ToString

    End Sub
    ''' <summary>
    ''' Stores the location, size and font size in slot Count. Font.Size is stored in an Integer, so
    ''' it is rounded. Under On Error Resume Next a failing line is skipped and its slot keeps its
    ''' previous value.
    ''' </summary>
    Private Sub Get_ctrl_Label(ByRef objCtrl As Control, Count As Long)
        On Error Resume Next

        LabelX(Count) = objCtrl.Location.X
        LabelY(Count) = objCtrl.Location.Y
        LabelW(Count) = objCtrl.Width
        LabelH(Count) = objCtrl.Height
        Lab_F_size(Count) = objCtrl.Font.Size

        On Error GoTo 0

    End Sub
    Private Sub Get_ctrl_Radio(ByRef objCtrl As Control, Count As Long)
        On Error Resume Next
        RadioX(Count) = objCtrl.Location.X
        RadioY(Count) = objCtrl.Location.Y
        RadioW(Count) = objCtrl.Width
        RadioH(Count) = objCtrl.Height
        Rad_B_F_size(Count) = objCtrl.Font.Size
        On Error GoTo 0

    End Sub
    Private Sub Get_ctrl_Button(ByRef objCtrl As Control, Count As Long)
        On Error Resume Next

        ButtonX(Count) = objCtrl.Location.X
        ButtonY(Count) = objCtrl.Location.Y
        ButtonW(Count) = objCtrl.Width
        ButtonH(Count) = objCtrl.Height
        Btn_F_size(Count) = objCtrl.Font.Size

        On Error GoTo 0

    End Sub
    Private Sub Get_ctrl_Pic(ByRef objCtrl As Control, Count As Long)
        On Error Resume Next
        PicX(Count) = objCtrl.Location.X
        PicY(Count) = objCtrl.Location.Y
        PicW(Count) = objCtrl.Width
        PicH(Count) = objCtrl.Height
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scales all four stored bounds by the ratio; each Double product is rounded to an Integer,
    ''' for example an X of 100 at 1.733 becomes 173.
    ''' </summary>
    Private Sub CTRL_ctrl_Button(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        On Error Resume Next

        objCtrl.SetBounds(ButtonX(count) * 画面倍率, ButtonY(count) * 画面倍率, ButtonW(count) * 画面倍率, ButtonH(count) * 画面倍率, BoundsSpecified.All)

        On Error GoTo 0

    End Sub
    Private Sub CTRL_ctrl_Radio(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        On Error Resume Next

        objCtrl.SetBounds(RadioX(count) * 画面倍率, RadioY(count) * 画面倍率, RadioW(count) * 画面倍率, RadioH(count) * 画面倍率, BoundsSpecified.All)

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Labels get only a new location; because of BoundsSpecified.Location the 0, 0 size is ignored
    ''' and the current width and height stay.
    ''' </summary>
    Private Sub CTRL_ctrl_Label(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        On Error Resume Next

        objCtrl.SetBounds(LabelX(count) * 画面倍率, LabelY(count) * 画面倍率, 0, 0, BoundsSpecified.Location)

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Pictures, like buttons and radio buttons, get both location and size scaled.
    ''' </summary>
    Private Sub CTRL_ctrl_Pic(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        On Error Resume Next

        objCtrl.SetBounds(PicX(count) * 画面倍率, PicY(count) * 画面倍率, PicW(count) * 画面倍率, _
                          PicH(count) * 画面倍率, BoundsSpecified.All)

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Each call builds a new bold font from the stored size times the ratio, rounded to whole
    ''' points; for example 12 at 1.733 gives 20.8, so 21.
    ''' </summary>
    Private Sub Font_Btn_ctrl(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        Dim フォント大きさ As Integer
        フォント大きさ = Btn_F_size(count) * 画面倍率
        On Error Resume Next
        objCtrl.Font() = New Font("ＭＳ ゴシック", フォント大きさ, FontStyle.Bold)
        On Error GoTo 0
    End Sub
    Private Sub Font_RadBtn_ctrl(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        Dim フォント大きさ As Integer
        フォント大きさ = Rad_B_F_size(count) * 画面倍率
        On Error Resume Next
        objCtrl.Font() = New Font("ＭＳ ゴシック", フォント大きさ, FontStyle.Bold)
        On Error GoTo 0
    End Sub

    Private Sub Font_Lab_ctrl(ByRef objCtrl As Control, 画面倍率 As Double, count As Integer)
        Dim フォント大きさ As Integer
        フォント大きさ = Lab_F_size(count) * 画面倍率
        On Error Resume Next
        objCtrl.Font() = New Font("ＭＳ ゴシック", フォント大きさ, FontStyle.Bold)
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sets red as first server by hand; the marks are drawn directly and the counter is left as it
    ''' is.
    ''' </summary>
    Private Sub L_SV_Label_Click(sender As Object, e As EventArgs) Handles L_SV_Label.Click
        赤先行青先行 = 1
        L_SV_Label.Text = "●"
        R_SV_Label.Text = "〇"
    End Sub
    Private Sub R_SV_Label_Click(sender As Object, e As EventArgs) Handles R_SV_Label.Click
        赤先行青先行 = 2
        L_SV_Label.Text = "〇"
        R_SV_Label.Text = "●"
    End Sub
    ''' <summary>
    ''' Swaps the Text of the two controls and returns 1 in every case.
    ''' </summary>
    Public Function Koukan(ByRef objCtrl1 As Control, ByRef objCtrl2 As Control) As Long
        Dim 変数1, 変数2 As String

        変数1 = objCtrl1.Text
        変数2 = objCtrl2.Text
        objCtrl1.Text = 変数2
        objCtrl2.Text = 変数1

        Return 1

    End Function
    ''' <summary>
    ''' Hands first serve to the other side and redraws the marks to match; the counter goes back to
    ''' 1 even if the flag is neither 1 nor 2.
    ''' </summary>
    Private Sub Sv_Koukan()
        If 赤先行青先行 = 1 Then
            赤先行青先行 = 2
            L_SV_Label.Text = "〇"
            R_SV_Label.Text = "●"
        ElseIf 赤先行青先行 = 2 Then
            赤先行青先行 = 1
            L_SV_Label.Text = "●"
            R_SV_Label.Text = "〇"
        End If
        サーブ権カウンター = 1
    End Sub
    Private Sub RadioB_Game5_Click(sender As Object, e As EventArgs) Handles RadioB_Game5.Click
        最大ゲーム数 = 5
    End Sub
    Private Sub RadioB_Game7_Click(sender As Object, e As EventArgs) Handles RadioB_Game7.Click
        最大ゲーム数 = 7
    End Sub

    ''' <summary>
    ''' Offers a change of ends only in the deciding game: at 2-2 in five-game mode or 3-3 in
    ''' seven-game mode. Lclick and Rclick call it when a side reaches 5 points.
    ''' </summary>
    Private Sub EndGame_Chk()
        If 最大ゲーム数 = 5 Then
            If 赤ゲーム数 = 2 And 青ゲーム数 = 2 Then

                If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                    Change_end_Button.PerformClick()
                End If

            End If

        ElseIf 最大ゲーム数 = 7 Then

            If 赤ゲーム数 = 3 And 青ゲーム数 = 3 Then

                If MsgBox("チェンジエンドしますか？", MsgBoxStyle.YesNo, "チェンジエンド？") = vbYes Then
                    Change_end_Button.PerformClick()
                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Derives the first-server flag from the marks, checking the left mark first; if neither mark
    ''' shows ●, the flag is left unchanged.
    ''' </summary>
    Private Sub SenkouHantei()
        If L_SV_Label.Text = "●" Then
            赤先行青先行 = 1
        ElseIf R_SV_Label.Text = "●" Then
            赤先行青先行 = 2
        End If
    End Sub

    ''' <summary>
    ''' Rescales only after Form1_Load has set ロード完了 to 1, so the resize raised by maximizing during
    ''' Load is skipped until the design bounds are stored. Rescaling puts every control back at its
    ''' scaled design position, which undoes a change of ends.
    ''' </summary>
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        If ロード完了 = 1 Then
            disp_W = GetWindowRectangle(Me).Size.Width
            disp_H = GetWindowRectangle(Me).Size.Height

            画面倍率 = MagnificationCalculation(最初のフォーム_W, disp_W, 最初のフォーム_H, disp_H)

            ' Only the CTRL and Font calls are repeated here; the stored arrays are not refreshed,
            ' so every resize scales from the values stored at load.
            CTRL_ctrl_Pic(L_PictureBox, 画面倍率, 1)
            CTRL_ctrl_Pic(R_PictureBox, 画面倍率, 2)

            CTRL_ctrl_Button(NewGameButton, 画面倍率, 1)
            Font_Btn_ctrl(NewGameButton, 画面倍率, 1)
            CTRL_ctrl_Button(Button2, 画面倍率, 2)
            Font_Btn_ctrl(Button2, 画面倍率, 2)
            CTRL_ctrl_Button(Button3, 画面倍率, 3)
            Font_Btn_ctrl(Button3, 画面倍率, 3)
            CTRL_ctrl_Button(RED_ModosuButton, 画面倍率, 4)
            Font_Btn_ctrl(RED_ModosuButton, 画面倍率, 4)
            CTRL_ctrl_Button(BLUE_ModosuButton, 画面倍率, 5)
            Font_Btn_ctrl(BLUE_ModosuButton, 画面倍率, 5)
            CTRL_ctrl_Button(FirstGameButton, 画面倍率, 6)
            Font_Btn_ctrl(FirstGameButton, 画面倍率, 6)
            CTRL_ctrl_Button(Change_end_Button, 画面倍率, 7)
            Font_Btn_ctrl(Change_end_Button, 画面倍率, 7)

            CTRL_ctrl_Label(L_Label, 画面倍率, 1)
            Font_Lab_ctrl(L_Label, 画面倍率, 1)
            CTRL_ctrl_Label(R_Label, 画面倍率, 2)
            Font_Lab_ctrl(R_Label, 画面倍率, 2)
            CTRL_ctrl_Label(Gp_L_Label, 画面倍率, 3)
            Font_Lab_ctrl(Gp_L_Label, 画面倍率, 3)
            CTRL_ctrl_Label(Gp_R_Label, 画面倍率, 4)
            Font_Lab_ctrl(Gp_R_Label, 画面倍率, 4)
            CTRL_ctrl_Label(L_SV_Label, 画面倍率, 5)
            Font_Lab_ctrl(L_SV_Label, 画面倍率, 5)
            CTRL_ctrl_Label(R_SV_Label, 画面倍率, 6)
            Font_Lab_ctrl(R_SV_Label, 画面倍率, 6)

            CTRL_ctrl_Radio(RadioB_Game5, 画面倍率, 1)
            Font_RadBtn_ctrl(RadioB_Game5, 画面倍率, 1)
            CTRL_ctrl_Radio(RadioB_Game7, 画面倍率, 2)
            Font_RadBtn_ctrl(RadioB_Game7, 画面倍率, 2)
        End If
    End Sub

    ''' <summary>
    ''' Each pair of red and blue controls swaps locations through the temporary X and Y, so the two
    ''' sides trade places while keeping their sizes, texts and score bindings.
    ''' </summary>
    Private Sub Change_end_Button_Click(sender As Object, e As EventArgs) Handles Change_end_Button.Click
        Dim 位置_X, 位置_Y As Integer

        位置_X = R_PictureBox.Location.X
        位置_Y = R_PictureBox.Location.Y
        R_PictureBox.SetBounds(L_PictureBox.Location.X, L_PictureBox.Location.Y, 0, 0, BoundsSpecified.Location)
        L_PictureBox.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

        位置_X = R_Label.Location.X
        位置_Y = R_Label.Location.Y
        R_Label.SetBounds(L_Label.Location.X, L_Label.Location.Y, 0, 0, BoundsSpecified.Location)
        L_Label.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

        位置_X = Gp_R_Label.Location.X
        位置_Y = Gp_R_Label.Location.Y
        Gp_R_Label.SetBounds(Gp_L_Label.Location.X, Gp_L_Label.Location.Y, 0, 0, BoundsSpecified.Location)
        Gp_L_Label.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

        位置_X = Button3.Location.X
        位置_Y = Button3.Location.Y
        Button3.SetBounds(Button2.Location.X, Button2.Location.Y, 0, 0, BoundsSpecified.Location)
        Button2.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

        位置_X = BLUE_ModosuButton.Location.X
        位置_Y = BLUE_ModosuButton.Location.Y
        BLUE_ModosuButton.SetBounds(RED_ModosuButton.Location.X, RED_ModosuButton.Location.Y, 0, 0, BoundsSpecified.Location)
        RED_ModosuButton.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

        位置_X = L_SV_Label.Location.X
        位置_Y = L_SV_Label.Location.Y
        ' This pair is written in the opposite order from the others, but the result is the same
        ' exchange of locations.
        L_SV_Label.SetBounds(R_SV_Label.Location.X, R_SV_Label.Location.Y, 0, 0, BoundsSpecified.Location)
        R_SV_Label.SetBounds(位置_X, 位置_Y, 0, 0, BoundsSpecified.Location)

    End Sub
End Class
