Imports System.Drawing

''' <summary>Heat view and event view of the main grid, and the rules they rest on.</summary>
Public Class HeatViewTests
    Inherits FormTest

    <Fact>
    Public Sub IndividualHeatListsLanesBeforeResultsAndRanksThemAfter()
        Dim main = Meet.Open()
        ' Index 1 is heat 2 of No.1, which is still an entry list. All eight lanes are shown,
        ' empty lanes have a Nothing name and no row has a rank.
        main.cmbPro.SelectedIndex = 1
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8"}, Meet.Column(main.DGV, "レーン"))
        Assert.Equal({Nothing, "伊藤 七郎", "渡辺 八郎", Nothing, "中村 九郎", Nothing, Nothing, Nothing}, Meet.Column(main.DGV, "氏名"))
        Assert.All(Meet.Column(main.DGV, "着順"), Sub(rank) Assert.Null(rank))

        ' Back on heat 1, which has results, rows are in rank order, so row 0 is the winner. The
        ' goal time is padded with a leading space to eight characters.
        main.cmbPro.SelectedIndex = 0
        Assert.Equal("佐藤 次郎", main.DGV.Rows(0).Cells("氏名").Value)
        Assert.Equal("大阪高校", main.DGV.Rows(0).Cells("所属").Value)
        Assert.Equal(" 2:01.20", main.DGV.Rows(0).Cells("ゴールタイム").Value)
    End Sub

    <Fact>
    Public Sub TiesShareARankAndTheUnplacedComeLast()
        Dim main = Meet.Open()
        ' Two equal times both get 【2】 and the next rank skips to 【4】. The two rows without a
        ' rank, a withdrawal and a disqualification by their remarks, come last.
        Assert.Equal({"【1】", "【2】", "【2】", "【4】", Nothing, Nothing}, Meet.Column(main.DGV, "着順"))
        Assert.Equal({"佐藤 次郎", "山田 太郎", "高橋 六郎", "山田 五郎"},
                     Meet.Column(main.DGV, "氏名").Where(Function(n, i) i = 0 OrElse i >= 3))
    End Sub

    <Fact>
    Public Sub RemarksJoinMarksAndStandardsAndWithdrawalsAreYellow()
        Dim main = Meet.Open()
        ' The first remark lists the marks, then the standard reached in 《》, then in 【】 the mark
        ' and standard of the split that the new-records list shows for the same swimmer.
        Assert.Equal({"高校新 大会新《A標準》【大会新《B標準》】", "", "", "", "棄権", "失格"}, Meet.Column(main.DGV, "備考"))
        ' Only the withdrawal row turns yellow; the disqualified row below it does not.
        Assert.Equal(Color.Yellow, main.DGV.Rows(4).DefaultCellStyle.BackColor)
        Assert.NotEqual(Color.Yellow, main.DGV.Rows(5).DefaultCellStyle.BackColor)
    End Sub

    <Fact>
    Public Sub SharedSurnamesAreMarkedInTheKana()
        Dim main = Meet.Open()
        ' ◆ marks the kana of a swimmer whose surname occurs in another row of the heat: both ヤマダ
        ' rows get it, while the single サトウ does not.
        Assert.Equal({"サトウ ジロウ", "◆ヤマダ タロウ", "◆ヤマダ ゴロウ"},
                     Meet.Column(main.DGV, "しめい").Where(Function(n) n.Contains("サトウ") OrElse n.Contains("ヤマダ")))
    End Sub

    <Fact>
    Public Sub RelayHeatShowsTeamsSwimmersWithKanaAndGoalWithSplit()
        Dim main = Meet.Open()
        ' Index 3 is the relay heat. Each swimmer cell holds name and kana on two lines, and the
        ' goal cell adds the first leg's split in parentheses, padded to seven characters.
        main.cmbPro.SelectedIndex = 3
        Assert.Equal({"【1】", "【2】"}, Meet.Column(main.DGV, "着順"))
        Assert.Equal({"東京SC", "大阪SC"}, Meet.Column(main.DGV, "チーム名"))
        Assert.Equal("松本 四美" & vbCrLf & "マツモト ヨツミ", main.DGV.Rows(0).Cells("第４泳者").Value)
        Assert.Equal(" 4:01.00" & vbCrLf & "(  59.80)", main.DGV.Rows(0).Cells("ゴールタイム").Value)
        Assert.Equal("大会新【大会新】", main.DGV.Rows(0).Cells("備考").Value)
        ' These two-line cells must make the rows taller, which is checked against the measured
        ' text.
        Meet.AssertRowsFitTheirText(main.DGV)
    End Sub

    <Fact>
    Public Sub RelaySurnamesAreMarkedOnlyWithinOneTeam()
        Dim main = Meet.Open()
        main.cmbPro.SelectedIndex = 3
        ' Both 吉田 in 東京SC are marked, but 吉田 七美 in 大阪SC is not, so surnames are compared only
        ' within a team.
        Assert.Equal("吉田 一美" & vbCrLf & "◆ヨシダ カズミ", main.DGV.Rows(0).Cells("第１泳者").Value)
        Assert.Equal("吉田 二美" & vbCrLf & "◆ヨシダ フタミ", main.DGV.Rows(0).Cells("第２泳者").Value)
        Assert.Equal("吉田 七美" & vbCrLf & "ヨシダ ナナミ", main.DGV.Rows(1).Cells("第３泳者").Value)
    End Sub

    <Fact>
    Public Sub EventViewRanksEveryHeatTogetherWithTiesPinkAndGoesBack()
        Dim main = Meet.Open()
        ' The event view ranks every heat of the event together: 9 rows, 6 from heat 1 and 3 from
        ' heat 2. The button's text then offers the way back.
        main.btn種目別競技結果.PerformClick()
        Assert.Equal("組別競技結果に変更" & vbCrLf & "(&C)", main.btn種目別競技結果.Text)
        Assert.Equal(9, main.DGV.Rows.Count)
        Assert.Equal({"【1】", "【2】", "【2】", "【4】"}, Meet.Column(main.DGV, "着順").Take(4))
        Assert.Equal({"1", "1", "1", "1"}, Meet.Column(main.DGV, "組").Take(4))
        Assert.Equal(3, Meet.Column(main.DGV, "組").Count(Function(k) k = "2"))
        ' The rank cells of the tied pair are pink, and the untied ones keep the other colour.
        Assert.Equal({Color.FromArgb(249, 201, 93), Color.Pink, Color.Pink, Color.FromArgb(249, 201, 93)},
                     main.DGV.Rows.Cast(Of DataGridViewRow).Take(4).Select(Function(r) r.Cells(0).Style.BackColor))

        ' A second click returns to the heat view, with 6 rows and no 組 column.
        main.btn種目別競技結果.PerformClick()
        Assert.Equal("種目別競技結果に変更" & vbCrLf & "(&C)", main.btn種目別競技結果.Text)
        Assert.Equal(6, main.DGV.Rows.Count)
        Assert.False(main.DGV.Columns.Contains("組"))

        ' The relay event has a single heat, so every row's 組 is 1.
        main.cmbPro.SelectedIndex = 3
        main.btn種目別競技結果.PerformClick()
        Assert.Equal({"1", "1"}, Meet.Column(main.DGV, "組"))
        Assert.Equal({"東京SC", "大阪SC"}, Meet.Column(main.DGV, "チーム名"))
    End Sub

    <Fact>
    Public Sub ZeroCourseShowsTenLanesOneLower()
        ' With the zero course on and 10 lanes in use, lanes run 0 to 9 and 佐藤 shows lane 1. With
        ' the zero course on alone, he shows lane 2.
        Dim main = Meet.Open("UPDATE 大会設定 SET ゼロコース使用 = 1, 使用水路予選 = 10;")
        Assert.Equal("1", main.DGV.Rows(0).Cells("レーン").Value)
        main.cmbPro.SelectedIndex = 1
        Assert.Equal({"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}, Meet.Column(main.DGV, "レーン"))
        ' CloseAll also clears My.Forms' instances, so the next Open builds a new main window on
        ' the new file.
        Meet.CloseAll()

        main = Meet.Open("UPDATE 大会設定 SET ゼロコース使用 = 1;")
        Assert.Equal("2", main.DGV.Rows(0).Cells("レーン").Value)
    End Sub

    <Fact>
    Public Sub HeatListNamesClassSexRelayDistanceAndHeats()
        Dim main = Meet.Open()
        ' Only events with more than one heat show "n組/m組". The start time appears only where one
        ' is set, so heat 2 of No.1 shows none.
        Assert.Equal({"No.1 少年男子A  200m自由形 予選 1組/2組 10:00",
                      "No.1 少年男子A  200m自由形 予選 2組/2組",
                      "No.2 一般女子   50m背泳ぎ 決勝 10:30",
                      "No.3 一般女子 4×100mリレー タイム決勝 11:00"},
                     main.cmbPro.Items.Cast(Of MainForm.ProCmb).Select(Function(p) p.DisplayString))
    End Sub
End Class
