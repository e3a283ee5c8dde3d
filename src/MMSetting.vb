''' <summary>
''' Edits the monitor's settings. OK writes them to My.Settings and applies the border and font to
''' the monitor as MainForm_Load and BtnVScreen_Click do; the redraw that MainForm runs after the
''' dialog places the grid by DGV_Top and DGVLeftMargin. Cancel leaves them.
''' </summary>
Public Class MMSetting

    Private Sub MMSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nudDGVTop.Value = My.Settings.DGV_Top
        nudDGVLeftMargin.Value = My.Settings.DGVLeftMargin
        nudBorderHeight.Value = My.Settings.BorderHeight
        nudFontSize.Value = My.Settings.FontSize
        nudRankWait.Value = My.Settings.RankWait
        nudMaxRank.Value = My.Settings.MaxRank
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        My.Settings.DGV_Top = nudDGVTop.Value
        My.Settings.DGVLeftMargin = nudDGVLeftMargin.Value
        My.Settings.BorderHeight = nudBorderHeight.Value
        My.Settings.FontSize = nudFontSize.Value
        My.Settings.RankWait = nudRankWait.Value
        My.Settings.MaxRank = nudMaxRank.Value

        If My.Settings.BorderHeight = 0 Then
            MiniMonitor.DgvVScreen.CellBorderStyle = DataGridViewCellBorderStyle.SunkenHorizontal
        Else
            MiniMonitor.DgvVScreen.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        End If
        MiniMonitor.DgvVScreen.DefaultCellStyle.Font = New Font(MainForm.DGVFontName, My.Settings.FontSize)
    End Sub

End Class
