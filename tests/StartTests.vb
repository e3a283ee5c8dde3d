Imports tormenia.My

''' <summary>
''' Starting from the file picker, refusing an empty path, the first heat's font, and closing.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub SampleFileOpensTheMainWindowWithTheMeetAndItsHeats()
        ' Drives the start window as a user would: entering a sample file and pressing Open saves
        ' it, hides the picker, and shows the main window with the meet's name, its four entries
        ' and heat 1 selected.
        Dim f = MyProject.Forms.frmSelectMDB
        f.Show()
        f.txtMdbFileName.Text = Meet.NewFile()
        f.btnOpen.PerformClick()
        Dim main = MyProject.Forms.MainForm
        Assert.True(main.Visible)
        Assert.False(f.Visible)
        Assert.Equal(f.txtMdbFileName.Text, MySettings.Default.ResultDataFileName)
        Assert.Equal("第１回 サンプル水泳競技大会", main.lbl大会名.Text)
        Assert.Equal(4, main.cmbPro.Items.Count)
        Assert.Equal("No.1 少年男子A  200m自由形 予選 1組/2組 10:00", main.cmbPro.Text)
        Assert.Equal("佐藤 次郎", main.DGV.Rows(0).Cells("氏名").Value)
    End Sub

    <Fact>
    Public Sub EmptyPathIsRefusedAndNoMainWindowOpens()
        Dim f = MyProject.Forms.frmSelectMDB
        f.Show()
        f.txtMdbFileName.Text = ""
        Dim caption As String = Nothing
        ' The message box that refuses the path is the modal form WithDialog catches. Its caption
        ' is the picker's title, and no MainForm appears among the open forms.
        Meet.WithDialog(Sub() f.btnOpen.PerformClick(), Sub(box) caption = box.Text)
        Assert.Equal(f.Text, caption)
        Assert.True(f.Visible)
        Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(w) TypeOf w Is MainForm))
    End Sub

    <Fact>
    Public Sub FirstHeatsRowsShowTheirTextInTheGridsFont()
        Dim main = Meet.Open()
        ' The name cell inherits the grid's own font, and every row must be tall enough for its
        ' text.
        Assert.Equal(main.DGV.Font, main.DGV.Rows(0).Cells("氏名").InheritedStyle.Font)
        Meet.AssertRowsFitTheirText(main.DGV)
    End Sub

    <Fact>
    Public Sub QuitClosesTheMainWindow()
        Dim main = Meet.Open()
        main.btnQuit.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowClosesTheMonitor()
        Dim main = Meet.Open()
        ' Quitting the main window also disposes the monitor it opened.
        main.BtnVScreen.PerformClick()
        Dim monitor = MyProject.Forms.MiniMonitor
        main.btnQuit.PerformClick()
        Assert.True(monitor.IsDisposed)
    End Sub
End Class
