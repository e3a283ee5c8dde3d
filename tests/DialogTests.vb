Imports System.IO
Imports tormenia.My

''' <summary>The new records list, the notes for the operator and the emergency speech.</summary>
Public Class DialogTests
    Inherits FormTest

    ''' <summary>
    ''' Clicks the new-records button and captures the modal ShinKiroku dialog it opens. WithDialog
    ''' closes the dialog after the capture, so callers only read its grids.
    ''' </summary>
    Private Function NewRecords(main As MainForm) As ShinKiroku
        Dim list As ShinKiroku = Nothing
        Meet.WithDialog(Sub() main.btnShinkiroku.PerformClick(), Sub(dialog) list = dialog)
        Return list
    End Function

    ''' <summary>
    ''' Flattens each grid row into its cell values joined by "|". Convert.ToString turns Nothing
    ''' into an empty string, so a row with an empty note ends in "|".
    ''' </summary>
    Private Function Rows(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub NewRecordsListsGoalAndSplitRecordsAndCountsEachMark()
        Dim list = NewRecords(Meet.Open())
        ' The sample meet's new marks come from goals, a split and a relay's first leg, and the
        ' last two carry a note in the final column.
        Assert.Equal({"少年A|男子| 200m|自由形|予選|佐藤 次郎|高校新 大会新|2:01.20|",
                      "少年A|男子|  50m|自由形|予選|佐藤 次郎|大会新|58.10|中間記録",
                      "一般|女子| 400m|リレー|タイム決勝|東京SC|大会新|4:01.00|",
                      "一般|女子| 100m|自由形|タイム決勝|吉田 一美|大会新|59.80|第１泳者"}, Rows(list.dgvIchiran))
        ' Each mark is counted once per row it appears in: 大会新 appears in four rows, and 高校新 only
        ' in the row that reads "高校新 大会新". The rows are sorted so the assertion doesn't depend on
        ' their order.
        Assert.Equal({"大会新|4個", "高校新|1個"}, Rows(list.dgvKirokuCount).OrderBy(Function(r) r))
    End Sub

    <Fact>
    Public Sub NewRecordsHaveNoClassColumnWithoutClasses()
        ' With クラス分け set to 0, the class column is dropped, so 性別 becomes the first column and the
        ' first row loses its leading field.
        Dim list = NewRecords(Meet.Open("UPDATE 大会設定 SET クラス分け = 0;"))
        Assert.Equal("性別", list.dgvIchiran.Columns(0).HeaderText)
        Assert.Equal("男子| 200m|自由形|予選|佐藤 次郎|高校新 大会新|2:01.20|", Rows(list.dgvIchiran)(0))
    End Sub

    <Fact>
    Public Sub NotesOpenAndTheirButtonClosesThem()
        Dim main = Meet.Open()
        Dim notes As Attention = Nothing
        Meet.WithDialog(Sub() main.Button2.PerformClick(),
                        Sub(dialog)
                            notes = dialog
                            ' The close button is clicked inside the check, so WithDialog finds
                            ' the dialog already hidden and leaves the closing to the button.
                            notes.btnClose.PerformClick()
                        End Sub)
        Assert.Contains("YouTube-Monitor", notes.lblNotes.Text)
        Assert.False(notes.Visible)
    End Sub

    <Fact>
    Public Sub EmergencySpeaksBothSentences()
        Dim main = Meet.Open()
        ' A fresh folder per run means no .wav files exist before the click. Each Speak names its
        ' file by counting the .wav files already there.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("SPEECHLIB_WAV_DIR", folder)
        Try
            main.btnEmergency.Visible = True
            main.btnEmergency.PerformClick()
        Finally
            ' The variable is cleared in Finally, so later tests speak normally even if the click
            ' throws.
            Environment.SetEnvironmentVariable("SPEECHLIB_WAV_DIR", Nothing)
        End Try
        Dim wavs = Directory.GetFiles(folder, "*.wav")
        ' Two files show two separate Speak calls, and the size check rules out files that hold
        ' almost no audio.
        Assert.Equal(2, wavs.Length)
        Assert.All(wavs, Sub(w) Assert.True(New FileInfo(w).Length > 1000))
    End Sub
End Class
