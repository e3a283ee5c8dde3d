Imports tormenia.My

''' <summary>The monitor window (YouTube-Monitor), its settings (設), 競技 and Order.</summary>
Public Class MonitorTests
    Inherits FormTest

    ''' <summary>
    ''' Opens the main window on the given heat and toggles the monitor on. It then pumps 700 ms so
    ''' the timers can fill the monitor grid before My.Forms' monitor is returned.
    ''' </summary>
    Private Function OpenMonitor(Optional heat As Integer = 0) As MiniMonitor
        Dim main = Meet.Open()
        main.cmbPro.SelectedIndex = heat
        main.BtnVScreen.PerformClick()
        Meet.Pump(700)
        Return MyProject.Forms.MiniMonitor
    End Function

    <Fact>
    Public Sub MonitorOpensAsAWindowThenBorderlessThenCloses()
        Dim monitor = OpenMonitor()
        Dim main = MyProject.Forms.MainForm
        ' The monitor button cycles three states. The first click shows the monitor as a sizable
        ' window and starts TimerSub. The next makes it borderless at the screen origin. The third
        ' disposes it and stops TimerSub.
        Assert.True(monitor.Visible)
        Assert.Equal(FormBorderStyle.Sizable, monitor.FormBorderStyle)
        Assert.True(main.TimerSub.Enabled)
        Assert.Equal(6, monitor.DgvVScreen.Rows.Count)
        Assert.Equal("佐藤 次郎", monitor.DgvVScreen.Rows(0).Cells("氏名").Value)
        ' The monitor holds the same six rows as the main grid, and each of them must be tall
        ' enough for its text.
        Meet.AssertRowsFitTheirText(monitor.DgvVScreen)
        main.BtnVScreen.PerformClick()
        Assert.Equal(FormBorderStyle.None, monitor.FormBorderStyle)
        Assert.Equal(New Point(0, 0), monitor.Location)
        main.BtnVScreen.PerformClick()
        Assert.True(monitor.IsDisposed)
        Assert.False(main.TimerSub.Enabled)
    End Sub

    <Fact>
    Public Sub MonitorCopiesTheGridWithoutKanaWithAffiliationInBracketsAndNoTimeForADisqualification()
        Dim monitor = OpenMonitor()
        ' The monitor keeps only these six columns, so the kana column is gone. The affiliation is
        ' wrapped in full-width brackets, and a disqualified row's time is blank while 備考 still
        ' reads 失格.
        Assert.Equal({"着順", "レーン", "氏名", "所属", "ゴールタイム", "備考"},
                     monitor.DgvVScreen.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        Assert.Equal("（大阪高校）", monitor.DgvVScreen.Rows(0).Cells("所属").Value)
        Assert.Equal(" 2:01.20", monitor.DgvVScreen.Rows(0).Cells("ゴールタイム").Value)
        Assert.Equal("", monitor.DgvVScreen.Rows(5).Cells("ゴールタイム").Value)
        Assert.Equal("失格", monitor.DgvVScreen.Rows(5).Cells("備考").Value)
    End Sub

    <Fact>
    Public Sub MainGridKeepsItsColumnHeadersInAHeatAndInTheEventView()
        OpenMonitor()
        Dim main = MyProject.Forms.MainForm
        For Each view In {"heat", "event"}
            ' After each view change, every column's header cell must still belong to the main
            ' grid, so copying to the monitor leaves the main grid's headers in place.
            Assert.All(main.DGV.Columns.Cast(Of DataGridViewColumn), Sub(c) Assert.Same(main.DGV, c.HeaderCell.DataGridView))
            main.btn種目別競技結果.PerformClick()
            Meet.Pump(700)
        Next
    End Sub

    <Fact>
    Public Sub KillHidesTheGridAndItStaysHiddenWhenTheMonitorReopens()
        Dim monitor = OpenMonitor()
        Dim main = MyProject.Forms.MainForm
        ' Kill hides the monitor grid and flips the button to 競-表. The three monitor clicks that
        ' follow go borderless, close, and reopen, and the new monitor must start with its grid
        ' still hidden.
        main.BtnKill.PerformClick()
        Assert.False(monitor.DgvVScreen.Visible)
        Assert.Equal("競-表", main.BtnKill.Text)
        main.BtnVScreen.PerformClick()
        main.BtnVScreen.PerformClick()
        main.BtnVScreen.PerformClick()
        Assert.True(MyProject.Forms.MiniMonitor.Visible)
        Assert.False(MyProject.Forms.MiniMonitor.DgvVScreen.Visible)
        main.BtnKill.PerformClick()
        Assert.True(MyProject.Forms.MiniMonitor.DgvVScreen.Visible)
        Assert.Equal("競-消", main.BtnKill.Text)
    End Sub

    <Fact>
    Public Sub OrderHidesAndShowsTheRelaySwimmers()
        Dim monitor = OpenMonitor(3)
        Dim main = MyProject.Forms.MainForm
        ' On the monitor, each swimmer's name is prefixed with the leg number, such as "1." for
        ' the first.
        Assert.Equal("1.吉田 一美", monitor.DgvVScreen.Rows(0).Cells("第１泳者").Value)
        ' Order hides the swimmer columns but keeps チーム名, and the pumps give the timers time to
        ' redraw the monitor.
        main.BtnOrder.PerformClick()
        Meet.Pump(700)
        Assert.Equal("O-表", main.BtnOrder.Text)
        Assert.False(monitor.DgvVScreen.Columns("第４泳者").Visible)
        Assert.True(monitor.DgvVScreen.Columns("チーム名").Visible)
        main.BtnOrder.PerformClick()
        Meet.Pump(700)
        Assert.True(monitor.DgvVScreen.Columns("第４泳者").Visible)
    End Sub

    ''' <summary>
    ''' Checks that the dialog loaded the saved font size, then sets the font size and rank cut and
    ''' presses the button chosen by the caller.
    ''' </summary>
    Private Sub Settings(main As MainForm, fontSize As Integer, maxRank As Integer, button As Func(Of MMSetting, Button))
        Meet.WithDialog(Sub() main.MMSetting.PerformClick(),
                        Sub(dialog)
                            Dim settings = DirectCast(dialog, MMSetting)
                            Assert.Equal(CDec(MySettings.Default.FontSize), settings.nudFontSize.Value)
                            settings.nudFontSize.Value = fontSize
                            settings.nudMaxRank.Value = maxRank
                            button(settings).PerformClick()
                        End Sub)
    End Sub

    <Fact>
    Public Sub SettingsApplyFontAndMaxRankKeepsTiesAtTheCut()
        Dim monitor = OpenMonitor()
        Dim main = MyProject.Forms.MainForm
        ' Cancel must leave MaxRank at the 0 that Meet.Open set. OK then saves 2 and sets the
        ' monitor font to 20.
        Settings(main, 30, 1, Function(s) s.btnCancel)
        Assert.Equal(0, MySettings.Default.MaxRank)
        Settings(main, 20, 2, Function(s) s.btnOK)
        Assert.Equal(2, MySettings.Default.MaxRank)
        Assert.Equal(20, monitor.DgvVScreen.DefaultCellStyle.Font.Size)

        ' In the event view, a rank cut of 2 still shows three rows, because both swimmers tied at
        ' 【2】 are kept.
        main.btn種目別競技結果.PerformClick()
        Assert.Equal({"【1】", "【2】", "【2】"}, Meet.Column(monitor.DgvVScreen, "着順"))
        Assert.Equal(" 200m自由形  予選　競技結果", monitor.LblMMTitle.Text)
    End Sub
End Class
