Imports tormenia.My

''' <summary>Moving between heats, the display options, the lane walk and live results.</summary>
Public Class OperationTests
    Inherits FormTest

    <Fact>
    Public Sub ButtonsAndListMoveBetweenHeatsAndReloadRereadsTheFile()
        Dim main = Meet.Open()
        ' 次競技 steps to the next list entry. On heat 2 of 2 of No.1, LblLast is shown.
        main.btn次競技.PerformClick()
        Assert.Equal(1, main.cmbPro.SelectedIndex)
        Assert.Equal("伊藤 七郎", main.DGV.Rows(1).Cells("氏名").Value)
        Assert.True(main.LblLast.Visible)
        main.btn前競技.PerformClick()
        Assert.Equal(0, main.cmbPro.SelectedIndex)
        Assert.Equal("佐藤 次郎", main.DGV.Rows(0).Cells("氏名").Value)
        ' On the last entry, index 3, 次競技 leaves the selection where it is.
        main.cmbPro.SelectedIndex = 3
        main.btn次競技.PerformClick()
        Assert.Equal(3, main.cmbPro.SelectedIndex)
        Assert.Equal("東京SC", main.DGV.Rows(0).Cells("チーム名").Value)

        main.cmbPro.SelectedIndex = 0
        ' Giving 101 a faster goal than the current winner only shows after 再読込み rereads the file,
        ' which puts 山田 太郎 first.
        Meet.Run(MySettings.Default.ResultDataFileName, "UPDATE 記録マスター SET ゴール = '2:00.00' WHERE 選手番号 = 101;")
        main.btn再読込み.PerformClick()
        Assert.Equal("山田 太郎", main.DGV.Rows(0).Cells("氏名").Value)
    End Sub

    <Fact>
    Public Sub FederationAndKanaOptionsExtendTheAffiliation()
        Dim main = Meet.Open()
        ' chkKamei prefixes the affiliation with the federation and "・". chkYomi adds the kana on
        ' a second line, and the relay's チーム名 gets the same treatment.
        main.chkKamei.Checked = True
        Assert.Equal("大阪・大阪高校", main.DGV.Rows(0).Cells("所属").Value)
        main.chkYomi.Checked = True
        Assert.Equal("大阪・大阪高校" & vbCrLf & "オオサカコウコウ", main.DGV.Rows(0).Cells("所属").Value)
        main.cmbPro.SelectedIndex = 3
        Assert.Equal("東京・東京SC" & vbCrLf & "トウキョウエスシー", main.DGV.Rows(0).Cells("チーム名").Value)
    End Sub

    <Fact>
    Public Sub CombineShowsThisRaceAndTheNextTogether()
        Dim main = Meet.Open()
        ' Combine shows this race together with the next, No.1-2 by the monitor label. The grid
        ' has 8 rows mixing swimmers of both races, and selecting another entry clears the box.
        main.CbxCombine.Checked = True
        Assert.Equal("No.1-2", MyProject.Forms.MiniMonitor.LblMMNoClass.Text)
        Assert.Equal("合同レース 1組", MyProject.Forms.MiniMonitor.LblMMTitle.Text)
        Assert.Equal(8, main.DGV.Rows.Count)
        Assert.Contains("小林 花子", Meet.Column(main.DGV, "氏名"))
        Assert.Contains("佐藤 次郎", Meet.Column(main.DGV, "氏名"))
        main.cmbPro.SelectedIndex = 1
        Assert.False(main.CbxCombine.Checked)
    End Sub

    ''' <summary>
    ''' Records the selected row's lane, then clicks each button in turn and records the lane after
    ''' each click, so the result holds one more entry than there are steps.
    ''' </summary>
    Private Function Walk(main As MainForm, ParamArray steps As Button()) As String()
        Dim lanes As New List(Of String) From {main.DGV.SelectedRows(0).Cells("レーン").Value}
        For Each b In steps
            b.PerformClick()
            lanes.Add(main.DGV.SelectedRows(0).Cells("レーン").Value)
        Next
        Return lanes.ToArray()
    End Function

    <Fact>
    Public Sub CenterEntryWalksLanesFromTheOutsideInSkippingEmptyOnes()
        ' These rows fill lanes 1, 4, 6, 7 and 8 of heat 2 of No.1, so together with the sample's
        ' lanes 2, 3 and 5 every lane is taken.
        Const fullHeat As String = "INSERT INTO 記録マスター (UID, 組, 水路, 選手番号) VALUES (1, 2, 1, 101), (1, 2, 4, 102), (1, 2, 6, 103), (1, 2, 7, 104), (1, 2, 8, 106);"
        Dim main = Meet.Open(fullHeat)
        main.cmbPro.SelectedIndex = 1
        Assert.True(main.ButtonRA.Visible)
        main.CbxCenter.Checked = True
        Dim ra = main.ButtonRA
        ' With every lane taken, ButtonRA walks from the outside in, 8, 1, 7, 2, 6, 3, 5, 4, and
        ' then wraps back to 8. ButtonLA walks the same order backwards, from 8 to 4 to 5.
        Assert.Equal({"8", "1", "7", "2", "6", "3", "5", "4", "8"}, Walk(main, ra, ra, ra, ra, ra, ra, ra, ra))
        Assert.Equal({"8", "4", "5"}, Walk(main, main.ButtonLA, main.ButtonLA))
        Meet.CloseAll()

        ' With 使用水路予選 set to 9, the walk starts on lane 1 and steps to 2.
        main = Meet.Open(fullHeat & "UPDATE 大会設定 SET 使用水路予選 = 9;")
        main.cmbPro.SelectedIndex = 1
        main.CbxCenter.Checked = True
        Assert.Equal({"1", "2"}, Walk(main, main.ButtonRA))
        Meet.CloseAll()

        ' The sample's heat 2 uses lanes 2, 3 and 5. Without center entry, ButtonRA goes to the
        ' next row. With it, the outside-in order keeps only filled lanes, 2, 3, 5, so the walk
        ' goes 2 to 3 to 5, and ButtonLA goes back to 3.
        main = Meet.Open()
        main.cmbPro.SelectedIndex = 1
        Assert.Equal({"2", "3"}, Walk(main, main.ButtonRA))
        main.CbxCenter.Checked = True
        Assert.Equal({"2", "3", "5", "3"}, Walk(main, main.ButtonRA, main.ButtonRA, main.ButtonLA))
        main.cmbPro.SelectedIndex = 0
        ' On heat 1, which has results, the lane walk buttons are hidden.
        Assert.False(main.ButtonRA.Visible)
    End Sub

    <Fact>
    Public Sub EntryListRedrawsWithResultsOnceEverySwimmerHasAGoal()
        Dim main = Meet.Open()
        ' Heat 2 has no goals yet, so TmrRT polls the file. Two goals out of three leave the grid
        ' as an entry list. The third goal stops the timer and redraws with ranks: 中村 九郎's 2:05.00
        ' first and the two 2:06.00 times tied at 【2】.
        main.cmbPro.SelectedIndex = 1
        Assert.True(main.TmrRT.Enabled)
        Dim file As String = MySettings.Default.ResultDataFileName
        Meet.Run(file, "UPDATE 記録マスター SET ゴール = '2:06.00' WHERE 選手番号 IN (107, 108);")
        Meet.Pump(1500)
        Assert.True(main.TmrRT.Enabled)
        Assert.Null(main.DGV.Rows(1).Cells("着順").Value)
        Meet.Run(file, "UPDATE 記録マスター SET ゴール = '2:05.00' WHERE 選手番号 = 109;")
        Meet.Pump(1500)
        Assert.False(main.TmrRT.Enabled)
        Assert.Equal({"【1】", "【2】", "【2】"}, Meet.Column(main.DGV, "着順"))
        Assert.Equal("中村 九郎", main.DGV.Rows(0).Cells("氏名").Value)

        ' The goals are cleared, the file is reread, and the event view is chosen before the goals
        ' are set again. After the poll, the grid must stay in the event view with all 9 rows.
        Meet.Run(file, "UPDATE 記録マスター SET ゴール = NULL WHERE 選手番号 > 106 AND 選手番号 < 110;")
        main.btn再読込み.PerformClick()
        main.btn種目別競技結果.PerformClick()
        Meet.Run(file, "UPDATE 記録マスター SET ゴール = '2:05.00' WHERE 選手番号 > 106 AND 選手番号 < 110;")
        Meet.Pump(1500)
        Assert.Equal("組別競技結果に変更" & vbCrLf & "(&C)", main.btn種目別競技結果.Text)
        Assert.Equal(9, main.DGV.Rows.Count)
    End Sub
End Class
