''' <summary>
''' Drives Form1 as the program shows it. A timer answers each MsgBox: Yes for the titles in YesTo,
''' No for any other, and Asked keeps the titles in the order they were asked.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Not ReadOnly, because OpenScoreboard replaces it with the Form1 that the program's entry
    ''' point opens. Dispose then disposes whichever form F refers to last.
    ''' </summary>
    Private F As New Form1
    ''' <summary>
    ''' Tests compare this with whole arrays, so a dialog that is missing, extra or out of order
    ''' fails the assertion.
    ''' </summary>
    Private ReadOnly Asked As New List(Of String)
    Private ReadOnly YesTo As New List(Of String)
    ''' <summary>
    ''' The interval is 20 ms. Its Tick handler is attached through WithEvents and Handles. It runs
    ''' on the UI thread whenever messages are pumped, so it can answer a box while ClickOn is still
    ''' inside the form's click handler.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 20}

    Public Sub New()
        F.Show()
        Dim waited = Diagnostics.Stopwatch.StartNew()
        ' The loop pumps messages until the form is as wide as the primary screen's working area,
        ' giving up after 5 seconds. Every test then starts from that scaled layout rather than
        ' the design size. Each clause of And is evaluated on every pass.
        While F.Width < Screen.PrimaryScreen.WorkingArea.Width And waited.ElapsedMilliseconds < 5000
            Application.DoEvents()
        End While
        ' Answering starts only after the startup wait is over.
        Answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed before the form, so no further tick scans forms during teardown.
        Answerer.Dispose()
        F.Dispose()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        ' Only the first modal form found is answered on each tick. A box that follows waits for a
        ' later tick, which keeps Asked in the order the boxes appeared.
        For Each dialog As Form In Application.OpenForms
            If dialog.Modal Then
                Asked.Add(dialog.Text)
                ' Setting DialogResult on a modal form ends its modal loop and hands that result
                ' back to the code that showed it.
                dialog.DialogResult = If(YesTo.Contains(dialog.Text), DialogResult.Yes, DialogResult.No)
                Exit For
            End If
        Next
    End Sub

    Private Sub ClickOn(name As String, Optional times As Integer = 1)
        For i = 1 To times
            ' Invoking the protected OnClick through reflection raises Click directly, with no
            ' mouse input. Controls(name) finds only direct children of the form. Each call
            ' returns only after the handler, and any boxes the timer answers, have finished.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Controls(name), {EventArgs.Empty})
        Next
    End Sub

    Private Function Shown(name As String) As String
        Return F.Controls(name).Text
    End Function

    Private Function Marks() As String
        ' Concatenates the left and right serve labels, so "●〇" means the left one shows ● and the
        ' right one shows 〇.
        Return Shown("L_SV_Label") & Shown("R_SV_Label")
    End Function

    Private Function Where(name As String) As Point
        Return F.Controls(name).Location
    End Function

    ''' <summary>Every control at its design bounds times the form's ratio, fonts too.</summary>
    Private Sub AssertScaled()
        Dim r = F.画面倍率
        ' The ratio must be the smaller of the width and height ratios. For example, a form 1.2
        ' times as wide and 1.5 times as tall gives 1.2, as in RescaleOnResize.
        Assert.Equal(Math.Min(F.Width / F.最初のフォーム_W, F.Height / F.最初のフォーム_H), r)
        Dim buttons = {"NewGameButton", "Button2", "Button3", "RED_ModosuButton", "BLUE_ModosuButton", "FirstGameButton", "Change_end_Button"}
        ' Form1's design arrays are read from index 1, while the local name arrays start at 0,
        ' hence i - 1. Expected Double coordinates are converted to Integer, which rounds them.
        For i = 1 To 7
            Assert.Equal(New Rectangle(F.ButtonX(i) * r, F.ButtonY(i) * r, F.ButtonW(i) * r, F.ButtonH(i) * r), F.Controls(buttons(i - 1)).Bounds)
            Assert.Equal(CInt(F.Btn_F_size(i) * r), F.Controls(buttons(i - 1)).Font.Size)
        Next
        Dim labels = {"L_Label", "R_Label", "Gp_L_Label", "Gp_R_Label", "L_SV_Label", "R_SV_Label"}
        For i = 1 To 6
            Assert.Equal(New Point(F.LabelX(i) * r, F.LabelY(i) * r), Where(labels(i - 1)))
            Assert.Equal(CInt(F.Lab_F_size(i) * r), F.Controls(labels(i - 1)).Font.Size)
        Next
        For i = 1 To 2
            Assert.Equal(New Point(F.RadioX(i) * r, F.RadioY(i) * r), Where({"RadioB_Game5", "RadioB_Game7"}(i - 1)))
            Assert.Equal(CInt(F.Rad_B_F_size(i) * r), F.Controls({"RadioB_Game5", "RadioB_Game7"}(i - 1)).Font.Size)
            Assert.Equal(New Rectangle(F.PicX(i) * r, F.PicY(i) * r, F.PicW(i) * r, F.PicH(i) * r), F.Controls({"L_PictureBox", "R_PictureBox"}(i - 1)).Bounds)
        Next
    End Sub

    <Fact>
    Public Sub OpenScoreboard()
        ' The constructor's form is discarded, and the program is started through its entry point.
        ' A timer then checks whichever Form1 that opens.
        F.Dispose()
        Dim failure As Exception = Nothing
        Dim waited = Diagnostics.Stopwatch.StartNew()
        Dim check As New Timer With {.Interval = 20}
        AddHandler check.Tick,
            Sub()
                F = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                ' Polling goes on while no Form1 is open yet, or while it is still narrower than
                ' the working area and under 5 seconds have passed.
                If F Is Nothing OrElse (F.Width < Screen.PrimaryScreen.WorkingArea.Width And waited.ElapsedMilliseconds < 5000) Then Return
                check.Stop()
                ' Failures are recorded rather than thrown inside the Tick handler. The form is
                ' then closed whether or not the checks passed.
                failure = Record.Exception(
                    Sub()
                        Assert.True(F.Width >= Screen.PrimaryScreen.WorkingArea.Width, "maximized")
                        Assert.True(F.画面倍率 > 1)
                        AssertScaled()
                        Assert.True(CType(F.Controls("RadioB_Game5"), RadioButton).Checked)
                        Assert.Equal(5, F.最大ゲーム数)
                        Assert.Equal("●〇", Marks())
                    End Sub)
                F.Close()
            End Sub
        check.Start()
        Try
            GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Finally
            check.Dispose()
        End Try
        ' The recorded exception is rethrown here, after the entry point's call has come back.
        If failure IsNot Nothing Then Throw failure
    End Sub

    <Fact>
    Public Sub PointForRed()
        ClickOn("L_Label")
        ' The counter starts at 1 (see UndoStopsAtZero), so one point makes it 2. The marks flip
        ' only after the second point.
        Assert.Equal({1L, 2}, {F.赤得点, F.サーブ権カウンター})
        Assert.Equal("1", Shown("L_Label"))
        Assert.Equal("●〇", Marks())
        ClickOn("L_PictureBox")
        Assert.Equal({2L, 3}, {F.赤得点, F.サーブ権カウンター})
        Assert.Equal("〇●", Marks())
    End Sub

    <Fact>
    Public Sub PointForBlue()
        ClickOn("R_Label")
        ClickOn("R_PictureBox")
        Assert.Equal({2L, 3}, {F.青得点, F.サーブ権カウンター})
        Assert.Equal("2", Shown("R_Label"))
        Assert.Equal("〇●", Marks())
    End Sub

    <Fact>
    Public Sub WinGame()
        ' After 11-0, "赤勝利？" gets Yes and the following "チェンジエンド？" gets No. So points reset, the
        ' game count becomes 1, the counter returns to 1 and the picture box stays where it was.
        YesTo.Add("赤勝利？")
        Dim left = Where("L_PictureBox")
        ClickOn("L_Label", 11)
        Assert.Equal({"赤勝利？", "チェンジエンド？"}, Asked)
        Assert.Equal({0L, 1, 1, 2}, {F.赤得点, F.赤ゲーム数, F.サーブ権カウンター, F.赤先行青先行})
        Assert.Equal("0" & "1", Shown("L_Label") & Shown("Gp_L_Label"))
        Assert.Equal("〇●", Marks())
        Assert.Equal(left, Where("L_PictureBox"))
    End Sub

    <Fact>
    Public Sub WinMatch()
        YesTo.AddRange({"赤勝利？", "赤の勝利"})
        ' The match starts at 2-1 in games, so this game gives red 3 of the 5-game limit. The Yes
        ' to "赤の勝利" then clears both game counts.
        ClickOn("Gp_L_Label", 2)
        ClickOn("Gp_R_Label")
        ClickOn("L_Label", 11)
        Assert.Equal({"赤勝利？", "赤の勝利", "チェンジエンド？"}, Asked)
        Assert.Equal({0, 0}, {F.赤ゲーム数, F.青ゲーム数})
        Assert.Equal("00", Shown("Gp_L_Label") & Shown("Gp_R_Label"))
    End Sub

    <Fact>
    Public Sub UndoPoint()
        ClickOn("L_Label", 3)
        ' Three red points put the counter at 4. Undoing one point gives 2 points and counter 3,
        ' and Button3 then undoes blue's point the same way.
        ClickOn("Button2")
        Assert.Equal({2L, 3}, {F.赤得点, F.サーブ権カウンター})
        Assert.Equal("2", Shown("L_Label"))
        Assert.Equal("〇●", Marks())
        ClickOn("R_Label")
        ClickOn("Button3")
        Assert.Equal({0L, 3}, {F.青得点, F.サーブ権カウンター})
        Assert.Equal("0", Shown("R_Label"))
    End Sub

    <Fact>
    Public Sub UndoGame()
        ClickOn("Gp_L_Label", 2)
        ClickOn("Gp_R_Label")
        ClickOn("RED_ModosuButton")
        ClickOn("BLUE_ModosuButton")
        Assert.Equal({1, 0}, {F.赤ゲーム数, F.青ゲーム数})
        Assert.Equal("10", Shown("Gp_L_Label") & Shown("Gp_R_Label"))
    End Sub

    <Fact>
    Public Sub GameByHand()
        ' Four clicks leave red at 3, so hand entry stops at 3 in a 5-game match.
        ClickOn("Gp_L_Label", 4)
        ClickOn("Gp_R_Label")
        Assert.Equal({3, 1}, {F.赤ゲーム数, F.青ゲーム数})
        Assert.Equal("31", Shown("Gp_L_Label") & Shown("Gp_R_Label"))
    End Sub

    <Fact>
    Public Sub NewGame()
        ClickOn("R_SV_Label")
        ClickOn("L_Label", 2)
        ClickOn("R_Label")
        ClickOn("Gp_L_Label")
        ClickOn("NewGameButton")
        ' Points and the counter reset, while the game count and the first server chosen with
        ' R_SV_Label are kept.
        Assert.Equal({0L, 0, 1, 1, 2}, {F.赤得点, F.青得点, F.サーブ権カウンター, F.赤ゲーム数, F.赤先行青先行})
        Assert.Equal("00", Shown("L_Label") & Shown("R_Label"))
    End Sub

    <Fact>
    Public Sub FirstGame()
        ClickOn("R_SV_Label")
        ClickOn("L_Label", 2)
        ClickOn("R_Label")
        ClickOn("Gp_L_Label")
        ClickOn("Gp_R_Label")
        ClickOn("FirstGameButton")
        ' Games are cleared as well, and the counter becomes 4 with 赤先行青先行 still 2.
        Assert.Equal({0L, 0, 0, 0, 4, 2}, {F.赤得点, F.青得点, F.赤ゲーム数, F.青ゲーム数, F.サーブ権カウンター, F.赤先行青先行})
        Assert.Equal("0000", Shown("L_Label") & Shown("R_Label") & Shown("Gp_L_Label") & Shown("Gp_R_Label"))
    End Sub

    <Fact>
    Public Sub ChooseFirstServer()
        ClickOn("R_SV_Label")
        Assert.Equal(2, F.赤先行青先行)
        Assert.Equal("〇●", Marks())
        ClickOn("L_SV_Label")
        Assert.Equal(1, F.赤先行青先行)
        Assert.Equal("●〇", Marks())
    End Sub

    <Fact>
    Public Sub MatchLength()
        ' For a RadioButton, OnClick also checks it.
        ClickOn("RadioB_Game7")
        Assert.Equal(7, F.最大ゲーム数)
        ClickOn("RadioB_Game5")
        Assert.Equal(5, F.最大ゲーム数)
    End Sub

    <Fact>
    Public Sub ChangeEnds()
        ' The names are listed as left/right pairs. One click must swap each pair's locations, and
        ' a second click must restore them all.
        Dim pairs = {"L_PictureBox", "R_PictureBox", "L_Label", "R_Label", "Gp_L_Label", "Gp_R_Label", "Button2", "Button3", "RED_ModosuButton", "BLUE_ModosuButton", "L_SV_Label", "R_SV_Label"}
        Dim before = pairs.Select(Function(name) Where(name)).ToArray()
        ClickOn("Change_end_Button")
        For i = 0 To pairs.Length - 1 Step 2
            Assert.Equal({before(i + 1), before(i)}, {Where(pairs(i)), Where(pairs(i + 1))})
        Next
        ClickOn("Change_end_Button")
        Assert.Equal(before, pairs.Select(Function(name) Where(name)).ToArray())
    End Sub

    <Fact>
    Public Sub ChangeEndsInDecidingGame()
        YesTo.Add("チェンジエンド？")
        Dim right = Where("R_PictureBox")
        ' At 2-2 in a 5-game match, red's fifth point brings up "チェンジエンド？". Yes moves the left
        ' picture box to where the right one was.
        ClickOn("Gp_L_Label", 2)
        ClickOn("Gp_R_Label", 2)
        ClickOn("L_Label", 5)
        Assert.Equal({"チェンジエンド？"}, Asked)
        Assert.Equal(right, Where("L_PictureBox"))
    End Sub

    <Fact>
    Public Sub RescaleOnResize()
        ' Ends are changed first, so the scaling check runs on the swapped layout. Width is 1.2
        ' and height 1.5 times design, so the ratio is 1.2 to 6 digits.
        ClickOn("Change_end_Button")
        F.Size = New Size(F.最初のフォーム_W * 1.2, F.最初のフォーム_H * 1.5)
        Assert.Equal(1.2, F.画面倍率, 6)
        AssertScaled()
    End Sub

    <Fact>
    Public Sub ServeMarksChangeEveryTwoPointsFromBlue()
        ClickOn("R_SV_Label")
        Dim seen As New List(Of String)
        For Each side In {"L_Label", "R_Label", "L_Label", "R_Label", "L_Label"}
            ClickOn(side)
            seen.Add(Marks())
        Next
        ' With blue serving first, the marks change after points 2 and 4 and stay the same after
        ' points 1, 3 and 5.
        Assert.Equal({"〇●", "●〇", "●〇", "〇●", "〇●"}, seen)
    End Sub

    <Fact>
    Public Sub GameEndsAtElevenOrTwoClearAndNoKeepsPoints()
        ClickOn("L_Label", 9)
        ClickOn("R_Label", 11)
        ' At 9-11 the box gets No, so points stay and no game is counted. The counter is 1 + 20 =
        ' 21.
        Assert.Equal({"青勝利？"}, Asked)
        Assert.Equal({9L, 11, 0, 21, 1}, {F.赤得点, F.青得点, F.青ゲーム数, F.サーブ権カウンター, F.赤先行青先行})
        Assert.Equal("●〇", Marks())
        ClickOn("NewGameButton")
        ClickOn("R_Label", 10)
        ClickOn("L_Label", 11)
        ' At 11-10 there is no box because red is not two clear. At 12-10 there is, and the
        ' counter is 1 + 22 = 23.
        Assert.Equal({"青勝利？"}, Asked)
        ClickOn("L_Label")
        Assert.Equal({"青勝利？", "赤勝利？"}, Asked)
        Assert.Equal({12L, 10, 0, 23, 1}, {F.赤得点, F.青得点, F.赤ゲーム数, F.サーブ権カウンター, F.赤先行青先行})
        Assert.Equal("〇●", Marks())
        ClickOn("NewGameButton")
        ClickOn("R_Label", 9)
        ClickOn("L_Label", 11)
        Assert.Equal({"青勝利？", "赤勝利？", "赤勝利？"}, Asked)
        Assert.Equal({11L, 0, 21, 1}, {F.赤得点, F.赤ゲーム数, F.サーブ権カウンター, F.赤先行青先行})
    End Sub

    <Fact>
    Public Sub SevenGameMatchIsWonAtFourAndCapsHandEntryAtFour()
        YesTo.AddRange({"青勝利？", "青の勝利"})
        ClickOn("RadioB_Game7")
        ' Five clicks stop at 4 in a 7-game match. One undo leaves 3, so the next game won reaches
        ' 4 and ends the match.
        ClickOn("Gp_R_Label", 5)
        Assert.Equal(4, F.青ゲーム数)
        ClickOn("BLUE_ModosuButton")
        ClickOn("R_Label", 11)
        Assert.Equal({"青勝利？", "青の勝利", "チェンジエンド？"}, Asked)
        Assert.Equal({0, 0}, {F.赤ゲーム数, F.青ゲーム数})
    End Sub

    <Fact>
    Public Sub UndoStopsAtZero()
        ClickOn("Button2")
        ClickOn("RED_ModosuButton")
        ' Undoing at zero changes nothing, and the counter stays at its starting 1.
        Assert.Equal({0L, 0, 1}, {F.赤得点, F.赤ゲーム数, F.サーブ権カウンター})
    End Sub

    <Fact>
    Public Sub DecidingGameEndsOfferedOnlyAtTwoAllOrThreeAll()
        ClickOn("Gp_L_Label", 2)
        ClickOn("Gp_R_Label")
        ' No box appears at 2-1 in five games, nor at 2-2 in seven games. After 3-3 in seven games
        ' and a new game, blue's fifth point brings up the box.
        ClickOn("L_Label", 5)
        ClickOn("RadioB_Game7")
        ClickOn("Gp_R_Label")
        ClickOn("R_Label", 5)
        Assert.Empty(Asked)
        ClickOn("Gp_L_Label")
        ClickOn("Gp_R_Label")
        ClickOn("NewGameButton")
        ClickOn("R_Label", 5)
        Assert.Equal({"チェンジエンド？"}, Asked)
    End Sub

    <Fact>
    Public Sub MagnificationTakesTheSmallerRatio()
        ' 2.0 is 1600/800, which is below 1200/450. 1.5 is 600/400, which is below 1600/800.
        Assert.Equal(2.0, F.MagnificationCalculation(800, 1600, 450, 1200))
        Assert.Equal(1.5, F.MagnificationCalculation(800, 1600, 400, 600))
    End Sub
End Class
