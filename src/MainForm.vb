' Shows swimming results from a Jet database file for the heat or event picked in a combo box,
' both on a main grid and on a second monitor form. MainForm_Load reads lane counts and the
' zero-lane flag from 大会設定, and ChangeProgram fills cmbPro with one item per heat. ChangeStart
' then rebuilds DGV through ChangeKojin or ChangeRelay (one heat) or their S forms (all heats of a
' program ranked together), and copies the rows to MiniMonitor.DgvVScreen. While a heat has no
' goal times, its grid lists entrants by lane, TmrRT polls until every entrant is done, and the
' arrow buttons walk the lanes in the order SetCenterEP stores in CenterEP. In the heat view the
' monitor is refreshed by TimerSub_Tick whenever BlnMonitorChange is True, and the tick clears the
' flag. Option Compare Text makes every string = and <> in this file compare without regard to
' case.
Option Compare Text
Imports System.Data.OleDb
Imports System.Math
Imports SpeechLib
Public Class MainForm
    'この行を追加　２０１８．２．２１
    Structure StcComp
        Dim Syumoku As String  '種目
        Dim ClassJ As String    'クラス名称出力用
    End Structure
    ''' <summary>
    ''' Holds one heat of one program. ChangeProgram fills one per heat, with Kumi as the heat's
    ''' number and Kumisuu as the program's heat count, and the grid builders read it back from the
    ''' selected ProCmb. Because it is a Structure, it is copied on every assignment, so
    ''' ChangeProgram can reuse a single variable for all items.
    ''' </summary>
    Structure StcProgram
        Dim PId As Short    'Program　ID
        Dim Pnum As Short         '競技番号
        Dim Kumisuu As Short     'レース数
        Dim Syumoku As String   '種目
        Dim Kyori As String     '距離
        Dim KyoriN As Integer   '距離
        Dim SexN As Short       '性別
        Dim SexJ As String      '性別名称
        Dim ClassN As String    'クラス
        Dim ClassJ As String    'クラス名称
        Dim Yoketu As String    '予決
        Dim Time As String      'タイム決勝用
        Dim blnRelay As Boolean 'リレー種目の有無
        Dim blnYosen As Boolean '予選ステータス
        Dim blnTime As Boolean   'タイム決勝ステータス
        ''' <summary>
        ''' These flags are set from the text of 予決 in ChangeProgram. blnKessyou is True for any 予決
        ''' that contains 決勝, which includes タイム決勝. Code that must tell the two apart checks
        ''' blnYosen first, then blnTime, and only then falls back to the final.
        ''' </summary>
        Dim blnKessyou As Boolean  '決勝ステータス
        Dim Kumi As Short       '組
    End Structure
    Structure StcKakunin
        Dim SensyuNo As Short     '選手番号
        Dim GoalTime As String  'ゴールタイム
        Dim Jiyuu As Short      '自由入力
        Dim ShinKiroku As String   '新記録
        Dim Reaction As String   'リアクションタイム
        Dim Chuukan As String    '中間記録
    End Structure
    Structure StcLabTmp
        Dim loca As Point
        Dim size As Short
        Dim text As String
        Dim font As Font
    End Structure
    Structure StcGoal
        Dim Juni As Short
        Dim Shimei As String
        Dim GoalTime As String
        Dim Shinkiroku As String
        Dim Syozoku As String
        Dim RelayMember12 As String
        Dim RelayMember34 As String
        Dim Team As String
        Dim Kubun As String
        Dim KCode As Integer
    End Structure
    ''' <summary>
    ''' Item stored in cmbPro. DisplayString is the text the list shows (DisplayMember), and Stc
    ''' carries the heat's data, read back by ChangeStart, TmrRT_Tick and CbxCenter_CheckedChanged
    ''' from SelectedItem.
    ''' </summary>
    Public Class ProCmb
        Public Property Stc As StcProgram
        Public Property DisplayString As String
    End Class


    ''' <summary>
    ''' Starting height in pixels of every row the grid builders add. FitRows only ever raises rows,
    ''' so no row ends up shorter than this.
    ''' </summary>
    Dim RowHeight As Integer = 65
    ''' <summary>
    ''' Lane counts for the 予選, タイム決勝 and 決勝 rounds, read from 大会設定 in MainForm_Load. They give the
    ''' number of rows in the entry list shown before a heat has any goal time.
    ''' </summary>
    Dim intLaneYosen As Integer = 10
    Dim intLaneTimeK As Integer = 10
    Dim intLaneKessyou As Integer = 10

    ''' <summary>
    ''' Builds the class-and-sex label used in the combo texts. For the four 少年 class spellings, the
    ''' character at index 2 goes after the sex: 少年A with 男子 gives 少年男子A. Any other class just has
    ''' the sex appended, so an empty class with 女子 gives 女子.
    ''' </summary>
    Private Function SyounenAB(ClassName As String, Sex As String)
        If ClassName = "少年A" OrElse ClassName = "少年Ａ" OrElse ClassName = "少年B" OrElse ClassName = "少年Ｂ" Then    '2014.9.11
            Return "少年" & Sex & ClassName.Substring(2, 1)
        Else
            Return ClassName & Sex
        End If
    End Function

    ''' <summary>
    ''' Reads the first row of 大会設定 for the meet title, the lane counts of each round and the
    ''' zero-lane flag, then fills the program list and draws the first heat. ChangeProgram must run
    ''' before ChangeStart, because ChangeStart reads cmbPro.SelectedItem.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strMdb As String
        strMdb = My.Settings.ResultDataFileName
        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Me.Text = "belrador～ズ" & "  Version" & My.Application.Info.Version.ToString & "　イラ～ズ　シリーズ　第３弾　by caltedor"
        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
                & ";Data Source=" & strMdb & ";Persist Security Info=False"
        objConnection.Open()
        objCommand = objConnection.CreateCommand
        objCommand.CommandText = "SELECT 大会設定.* FROM 大会設定"
        objReader = objCommand.ExecuteReader
        ' Only the first row of 大会設定 is read; any later rows are ignored.
        objReader.Read()

        lbl大会名.Text = objReader.Item("大会名１")
        intLaneYosen = objReader.Item("使用水路予選")
        intLaneTimeK = objReader.Item("使用水路タイム決勝")
        intLaneKessyou = objReader.Item("使用水路決勝")

        ' The same three counts are kept again in the fields used by NoOfLane, CheckZero and the
        ' arrow walk. intNoOfRace, the largest of the three, sets the cell padding in PaddingSet.
        intNoOfYosen = objReader.Item("使用水路予選")
        intNoOfFinal = objReader.Item("使用水路決勝")
        intNoOfTime = objReader.Item("使用水路タイム決勝")
        intNoOfRace = Math.Max(intNoOfFinal, Math.Max(intNoOfTime, intNoOfYosen))

        ' If the database has no ゼロコース使用 column, the lookup throws and the catch keeps lanes
        ' numbered from 1. If the column is present and true, 10-lane rounds are shown as lanes 0
        ' to 9 (see CheckZero).
        Try
            If objReader.Item("ゼロコース使用") Then
                blnZero = True
            End If
        Catch oExec As Exception
            blnZero = False
        End Try
        objReader.Close()
        objReader = Nothing
        objConnection.Close()
        objConnection = Nothing
        Me.WindowState = FormWindowState.Maximized
        Me.KeyPreview = True
        ' Fills cmbPro and selects the first heat; chkStart is then checked and the heat view is
        ' drawn explicitly.
        ChangeProgram()
        chkStart.Checked = True
        ChangeStart(False)
        ' Places the monitor's panel and grid from the saved layout settings. A BorderHeight of 0
        ' gives sunken row borders and any other value gives single lines; TimerSub_Tick later
        ' uses the same setting as the row divider height.
        MiniMonitor.MMPanel.Location = New Point(0, My.Settings.DGV_Top)
        MiniMonitor.DgvVScreen.GridColor = Color.FromArgb(0, 255, 0)
        MiniMonitor.DgvVScreen.Location = New Point(My.Settings.DGVLeftMargin, 0)
        If My.Settings.BorderHeight = 0 Then
            MiniMonitor.DgvVScreen.CellBorderStyle = DataGridViewCellBorderStyle.SunkenHorizontal
        Else
            MiniMonitor.DgvVScreen.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        End If
        MiniMonitor.DgvVScreen.GridColor = Color.FromArgb(0, 255, 0)
        MiniMonitor.Location = New Point(0, 0)
        ' Swimmer columns start visible on the monitor on every run, whatever was saved; BtnOrder
        ' toggles this later.
        My.Settings.Order_Visible = True
        DGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        ' Padding has to be set before FitRows runs, because the row heights FitRows computes
        ' include the cell padding.
        PaddingSet()
        FitRows(DGV)

    End Sub
    Private Sub PaddingSet()
        Dim top As Integer
        ' Splits the grid height above 460 pixels into top and bottom padding for the largest lane
        ' count. Example: DGV.Height 860 and intNoOfRace 10 give Int(400 / 20) = 20 pixels above
        ' and below each cell's text.
        top = Int((DGV.Height - 460) / (intNoOfRace * 2))
        DGV.DefaultCellStyle.Padding = New Padding(0, top, 0, top)
    End Sub
    ''' <summary>
    ''' Raises each row that is shorter than its cells' text, every line, plus the cell's padding,
    ''' as AutoSizeRowsMode AllCells does on Windows. Mono's DataGridView leaves out the padding,
    ''' sizes rows only when the mode is set and draws no line that doesn't fit whole. On Windows
    ''' the rows already fit, so nothing changes there.
    ''' </summary>
    Private Sub FitRows(grid As DataGridView)
        For Each rw As DataGridViewRow In grid.Rows
            ' Starting from the row's current height means a row is only ever made taller here,
            ' never shorter.
            Dim need As Integer = rw.Height
            For Each cl As DataGridViewCell In rw.Cells
                Dim st As DataGridViewCellStyle = cl.InheritedStyle
                ' A wrapping cell is measured within its column's width, a single line at any width.
                Dim width As Integer = If(st.WrapMode = DataGridViewTriState.True, cl.OwningColumn.Width - st.Padding.Horizontal - 2, 0)
                ' Invisible cells do not count. The tallest visible cell's text, plus its vertical
                ' padding, 5 and the row divider, sets the height.
                If cl.Visible Then need = Math.Max(need, TextRenderer.MeasureText(CStr(cl.FormattedValue), st.Font, New Size(width, 0)).Height + st.Padding.Vertical + 5 + rw.DividerHeight)
            Next
            rw.Height = need
        Next
    End Sub
    ''' <summary>
    ''' The cells take the grid's font (18 pt in ChangeKojin, 13 pt in ChangeRelay), as .NET
    ''' Framework's DataGridView hands a new Font on to its DefaultCellStyle. Mono keeps the
    ''' designer's 12 pt; on Windows the style ends with this font either way.
    ''' </summary>
    Private Sub DGV_FontChanged(sender As Object, e As EventArgs) Handles DGV.FontChanged
        DGV.DefaultCellStyle.Font = DGV.Font
    End Sub
    ''' <summary>
    ''' A copy of a main grid's column for the monitor, with its own copy of the header cell, as
    ''' .NET Framework's Clone gives. Mono's clone shares the header cell, and adding it to the
    ''' monitor's grid would take the header away from the main grid.
    ''' </summary>
    Private Function CloneColumn(col As DataGridViewColumn) As DataGridViewColumn
        CloneColumn = col.Clone
        CloneColumn.HeaderCell = col.HeaderCell.Clone
    End Function
    Private Sub BtnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Closes the forms this window owns (the monitor), as Windows does with an owner. Mono leaves
    ''' them open, and the program would not end.
    ''' </summary>
    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        For Each f As Form In OwnedForms
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Selecting the next heat fires CmbPro_SelectedIndexChanged, which redraws the grid. On the
    ''' last item the new index is out of range and the assignment throws; the catch leaves the
    ''' selection as it was.
    ''' </summary>
    Private Sub Btn次競技_Click(sender As Object, e As EventArgs) Handles btn次競技.Click
        Try
            cmbPro.SelectedIndex = cmbPro.SelectedIndex + 1
        Catch oExec As Exception
        End Try
    End Sub

    Private Sub Btn前競技_Click(sender As Object, e As EventArgs) Handles btn前競技.Click
        Try
            cmbPro.SelectedIndex = cmbPro.SelectedIndex - 1
        Catch oExec As Exception
        End Try
        ' Focus goes back to btn次競技, as it does after most other buttons on this form.
        btn次競技.Focus()
    End Sub

    Private Sub BtnChangeMDB_Click(sender As Object, e As EventArgs)
        Dim fMDB As New frmSelectMDB
        fMDB.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads every program row, joined to its class name and ordered by 競技番号, and adds one cmbPro
    ''' item per heat. A row with 組 = 3 yields three items with Kumi 1, 2 and 3 that share all other
    ''' fields. PId numbers the items from 1 across the whole list.
    ''' </summary>
    Private Sub ChangeProgram()
        Dim strMdb As String
        Dim ProId As Integer = 0
        Dim pNum As Integer = 0
        Dim stcPro As StcProgram
        Dim ObjCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim ObjConnection As New OleDbConnection
        strMdb = My.Settings.ResultDataFileName
        ' The index is the 性別 value: 0 gives no text and 1 to 3 give a label. Any other value
        ' falls outside the array and throws at the lookup below.
        Dim strSexJ(3) As String

        strSexJ(0) = ""
        strSexJ(1) = "男子"
        strSexJ(2) = "女子"
        strSexJ(3) = "混合"

        Dim proItem As ProCmb
        ObjConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
                & ";Data Source=" & strMdb & ";Persist Security Info=False"
        ObjConnection.Open()
        ObjCommand = ObjConnection.CreateCommand
        ObjCommand.CommandText = "SELECT プログラム.*, クラス.クラス名称" _
                        & " FROM プログラム LEFT JOIN クラス ON プログラム.クラス番号 = クラス.番号" _
                        & " ORDER BY プログラム.競技番号;"
        objReader = ObjCommand.ExecuteReader()

        cmbPro.Items.Clear()
        With cmbPro
            .Items.Clear() 'クリアー
            .DisplayMember = "DisplayString"
            .ValueMember = "stc"
        End With
        Dim iKumi As Integer
        Dim ik As Integer
        Dim Display As String
        Do Until objReader.Read() = False
            If pNum < objReader.Item("競技番号") Then
                pNum = objReader.Item("競技番号")
            End If

            ' A program whose 組 is 0 adds no item to the list.
            iKumi = objReader.Item("組")
            ''''''''''競技データ作成'''''''
            For ik = 1 To iKumi
                Display = ""
                proItem = New ProCmb
                ProId = ProId + 1
                With objReader
                    stcPro.PId = ProId
                    stcPro.Pnum = .Item("競技番号")
                    stcPro.Kumisuu = .Item("組")
                    stcPro.Kumi = ik
                    stcPro.Syumoku = .Item("種目")
                    stcPro.blnRelay = .Item("種目").ToString.Contains("リレー")
                    ' Relay distances are stored as the total with a leading space, so " 400m"
                    ' becomes 4×100m. Any other value, and every non-relay event, keeps the stored
                    ' text.
                    If stcPro.blnRelay = True Then
                        Select Case .Item("距離")
                            Case " 100m"
                                stcPro.Kyori = "4×25m"
                            Case " 200m"
                                stcPro.Kyori = "4×50m"
                            Case " 400m"
                                stcPro.Kyori = "4×100m"
                            Case " 800m"
                                stcPro.Kyori = "4×200m"
                            Case Else
                                stcPro.Kyori = .Item("距離")
                        End Select
                    Else
                        stcPro.Kyori = .Item("距離")
                    End If
                    ' Removes the m and lets VB convert the rest to Integer, so " 100m" gives 100.
                    ' Text that is still not a number after the m is removed throws here.
                    stcPro.KyoriN = .Item("距離").ToString.Replace("m", "")
                    stcPro.ClassN = .Item("クラス番号")
                    If IsDBNull(.Item("クラス名称")) Then
                        stcPro.ClassJ = ""
                    Else
                        stcPro.ClassJ = .Item("クラス名称")
                    End If
                    stcPro.SexN = .Item("性別")
                    stcPro.SexJ = strSexJ(stcPro.SexN)
                    ' 予決 is searched as text. 予選 sets blnYosen, and タイム決勝 sets both blnTime and
                    ' blnKessyou because it also contains 決勝.
                    stcPro.Yoketu = .Item("予決")
                    stcPro.blnYosen = .Item("予決").ToString.Contains("予選")
                    stcPro.blnTime = .Item("予決").ToString.Contains("タイム決勝")
                    stcPro.blnKessyou = .Item("予決").ToString.Contains("決勝")
                    If IsDBNull(.Item("時間")) Then
                        stcPro.Time = ""
                    Else
                        stcPro.Time = .Item("時間")
                    End If

                    ' A single-heat program shows its time after the round. With several heats,
                    ' the item adds the heat as " 2組/3組" (PadLeft(2) lines up one- and two-digit
                    ' heats), and only heat 1 gets the time.
                    If stcPro.Kumisuu = 1 Then
                        Display = "No." & stcPro.Pnum & " " _
                            & SyounenAB(stcPro.ClassJ, stcPro.SexJ) & " " _
                            & stcPro.Kyori & stcPro.Syumoku & " " _
                            & stcPro.Yoketu & " " & stcPro.Time

                    Else
                        Display = "No." & stcPro.Pnum & " " _
                         & SyounenAB(stcPro.ClassJ, stcPro.SexJ) & " " _
                         & stcPro.Kyori & stcPro.Syumoku & " " _
                         & stcPro.Yoketu _
                         & ik.ToString.PadLeft(2) & "組/" _
                         & stcPro.Kumisuu.ToString & "組" '2017.02.20

                        If ik = 1 Then
                            Display = Display & " " & stcPro.Time
                        End If
                    End If
                End With
                With proItem
                    .DisplayString = Display
                    .Stc = stcPro
                End With
                ' proItem is created new on each pass and stcPro is copied into it by value, so
                ' later changes to stcPro never reach items already added.
                cmbPro.Items.Add(proItem)
            Next
        Loop
        ' Selecting index 0 fires CmbPro_SelectedIndexChanged while the reader is still open. This
        ' needs at least one item: on an empty list, index 0 is out of range and throws.
        cmbPro.SelectedIndex = 0

        objReader.Close()
        ObjConnection.Close()

    End Sub

    ''' <summary>
    ''' Every change of heat first unchecks CbxCombine. If it was checked, CbxCombine_CheckedChanged
    ''' redraws as well, and the grid is then redrawn again here when chkStart is checked.
    ''' </summary>
    Private Sub CmbPro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPro.SelectedIndexChanged
        CbxCombine.Checked = False
        If chkStart.Checked = True Then
            ChangeStart(False)
        End If
        btn次競技.Focus()
    End Sub
    ''' <summary>
    ''' Redraws the selected heat. With bln種目別 True it shows the whole event ranked across heats
    ''' (ChangeKojinS or ChangeRelayS); with False it shows the single heat (ChangeKojin or
    ''' ChangeRelay). It also sets the monitor's title labels and banner, picks the lane count for
    ''' the arrow walk, and refreshes the monitor grid. The event view fills the monitor at once and
    ''' slides it in; the heat view raises BlnMonitorChange so TimerSub_Tick does the copy. cmbPro
    ''' must have a selected item.
    ''' </summary>
    Sub ChangeStart(bln種目別 As Boolean)
        Dim cPro As ProCmb
        Dim stcPro As StcProgram
        cPro = cmbPro.SelectedItem
        stcPro = cPro.Stc

        ' A combined race covers this program and the next number, which matches the Pnum + 1 that
        ' ChangeKojin and ChangeRelay add to their queries.
        If CbxCombine.Checked = True Then
            MiniMonitor.LblMMNoClass.Text = String.Format("No.{0}-{1}", stcPro.Pnum, stcPro.Pnum + 1)
            MiniMonitor.LblMMTitle.Text = "合同レース"
        Else
            MiniMonitor.LblMMNoClass.Text = String.Format("No.{0} {1}{2}", stcPro.Pnum, stcPro.ClassJ, stcPro.SexJ)
            MiniMonitor.LblMMTitle.Text = String.Format("{0}{1}  {2}", stcPro.Kyori, stcPro.Syumoku, stcPro.Yoketu)
        End If

        MiniMonitor.DgvVScreen.Location = New Point(My.Settings.DGVLeftMargin, 0)
        MiniMonitor.DgvVScreen.Height = MiniMonitor.MMPanel.Height
        MiniMonitor.MMPanel.Location = New Point(0, My.Settings.DGV_Top)
        If bln種目別 = True Then
            ' Polling redraws the heat view, so it stops here; the heat view starts it again.
            TmrRT.Enabled = False
            LblLast.Visible = False
            ' The button's text is the only record of which view is showing. ToggleButton compares
            ' it with the heat-view text, so the two strings set in this method must stay exactly
            ' as they are.
            btn種目別競技結果.Text = "組別競技結果に変更" & Chr(13) & Chr(10) & "(&C)"
            DGV.AlternatingRowsDefaultCellStyle.BackColor =
                Color.FromArgb(255, 248, 228)

            If stcPro.blnRelay = True Then
                ChangeRelayS(stcPro)
            Else
                ChangeKojinS(stcPro)
            End If
            MiniMonitor.LblMMTitle.Text = MiniMonitor.LblMMTitle.Text & _
                "　競技結果"
            ' The title starts at 18 pt and shrinks one point at a time until the label is no
            ' wider than 440 pixels. The loop relies on the label resizing to its text whenever
            ' the font changes.
            MiniMonitor.LblMMTitle.Font = New Font(
                MiniMonitor.LblMMTitle.Font.FontFamily, 18)
            While MiniMonitor.LblMMTitle.Size.Width > 440
                MiniMonitor.LblMMTitle.Font = New Font(
                    MiniMonitor.LblMMTitle.Font.FontFamily,
                    MiniMonitor.LblMMTitle.Font.Size - 1)
            End While
            If stcPro.Yoketu = "予選" Then
                MiniMonitor.LblMMNoClass.ForeColor = Color.DarkRed
                MiniMonitor.LblMMTitle.ForeColor = Color.DarkRed
                MiniMonitor.BackgroundImage = My.Resources.競技タイトルバナーI
            Else
                MiniMonitor.LblMMNoClass.ForeColor = Color.DarkBlue
                MiniMonitor.LblMMTitle.ForeColor = Color.DarkBlue
                MiniMonitor.BackgroundImage = My.Resources.競技タイトルバナーC
            End If
        Else

            ' LblLast marks the final heat of a multi-heat program, for example Kumi 3 of Kumisuu
            ' 3; a single-heat program never shows it.
            If stcPro.Kumisuu > 1 AndAlso stcPro.Kumi = stcPro.Kumisuu Then
                LblLast.Visible = True
            Else
                LblLast.Visible = False
            End If

            btn種目別競技結果.Text = "種目別競技結果に変更" & Chr(13) & Chr(10) & "(&C)"
            DGV.AlternatingRowsDefaultCellStyle.BackColor = Color.Aqua

            ' Only programs with more than one heat get the heat number added to the title, for
            ' example " 2組".
            If stcPro.Kumisuu > 1 Then
                MiniMonitor.LblMMTitle.Text =
                    MiniMonitor.LblMMTitle.Text &
                    String.Format(" {0}組", stcPro.Kumi)
            End If
            MiniMonitor.LblMMTitle.Font = New Font(
                MiniMonitor.LblMMTitle.Font.FontFamily, 18)

            While MiniMonitor.LblMMTitle.Size.Width > 440
                MiniMonitor.LblMMTitle.Font = New Font(
                    MiniMonitor.LblMMTitle.Font.FontFamily,
                    MiniMonitor.LblMMTitle.Font.Size - 1)
            End While

            If stcPro.Yoketu = "予選" Then
                MiniMonitor.LblMMNoClass.ForeColor = Color.DarkBlue
                MiniMonitor.LblMMTitle.ForeColor = Color.DarkBlue
                MiniMonitor.BackgroundImage = My.Resources.競技タイトルバナーH
            Else
                MiniMonitor.LblMMNoClass.ForeColor = Color.White
                MiniMonitor.LblMMTitle.ForeColor = Color.White
                MiniMonitor.BackgroundImage = My.Resources.競技タイトルバナーA
            End If
            If stcPro.blnRelay = True Then
                ChangeRelay(stcPro)
            Else
                ChangeKojin(stcPro)
            End If
        End If

        ' The label is widened to the banner image that whichever branch above assigned, so the
        ' title spans the whole banner.
        MiniMonitor.LblMMTitle.Width = MiniMonitor.BackgroundImage.Width
        Dim i As Integer
        ' Rows whose 備考 is exactly 棄権 get a yellow row background, and rows with no 備考 value are
        ' skipped. This runs after the builders because it colours the row style, not a single
        ' cell.
        For i = 0 To DGV.Rows.Count - 1
            If Not IsNothing(DGV.Rows(i).Cells("備考").Value) Then
                If DGV.Rows(i).Cells("備考").Value.ToString = "棄権" Then
                    DGV.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                End If
            End If
        Next
        FitRows(DGV)

        ' blnEntryList stays True when the first row has no placing, or when there are no rows and
        ' the index throws. In heat view that is the entry-list stage, and only then are the
        ' lane-walk arrows shown.
        Dim blnEntryList As Boolean = True
        Try
            If Not IsNothing(DGV.Rows(0).Cells(0).Value) Then
                blnEntryList = False
            End If
        Catch oExec As Exception

        End Try
        ' The arrow walk uses the lane count of this heat's round: 予選 is checked first, then
        ' タイム決勝, and anything else uses the final count.
        If stcPro.blnYosen = True Then
            intNoOfKesyouRane = intNoOfYosen
        Else
            If stcPro.blnTime = True Then
                intNoOfKesyouRane = intNoOfTime
            Else
                intNoOfKesyouRane = intNoOfFinal
            End If
        End If
        ' Only the heat view at the entry-list stage gets the arrows. The selection is cleared,
        ' the lane order is refilled, and the index is set to -1 so that DrawArrow(1) lands on the
        ' first lane of that order.
        If bln種目別 = False And blnEntryList = True Then
            ButtonRA.Visible = True
            ButtonLA.Visible = True
            DGV.ClearSelection()
            SetCenterEP()
            intArrowIndex = -1
            DrawArrow(1)
        Else
            ButtonRA.Visible = False
            ButtonLA.Visible = False
        End If
        ' The monitor grid is rebuilt only while MiniMonitor is visible.
        If MiniMonitor.Visible = True Then
            If bln種目別 = True Then
                ' ColumnShimei stays 99 when there is no しめい column (the relay views). No column
                ' is then skipped, and iNo equals colCnt below.
                Dim ColumnShimei As Integer = 99
                Dim iCntOfMMaxRank As Integer = DGV.Rows.Count
                ' A MaxRank of 0 or less means no limit. Otherwise the monitor shows at most that
                ' many rows, plus any ties at the cut.
                If My.Settings.MaxRank > 0 Then
                    If DGV.Rows.Count > My.Settings.MaxRank Then
                        iCntOfMMaxRank = My.Settings.MaxRank
                    End If
                End If

                MiniMonitor.DgvVScreen.Rows.Clear()
                MiniMonitor.DgvVScreen.Columns.Clear()
                MiniMonitor.DgvVScreen.AlternatingRowsDefaultCellStyle.BackColor = DGV.AlternatingRowsDefaultCellStyle.BackColor
                ' The monitor gets a clone of every main column except しめい, so from that point on
                ' its columns sit one place to the left of DGV's.
                For i = 0 To DGV.Columns.Count - 1
                    If DGV.Columns(i).HeaderText = "しめい" Then
                        ColumnShimei = i
                    Else
                        MiniMonitor.DgvVScreen.Columns.Add(CloneColumn(DGV.Columns(i)))
                    End If
                Next

                Dim Prev着順 As String = "*****"
                Dim iNo As Integer
                For iRowCnt = 0 To DGV.Rows.Count - 1
                    ' Rows past the MaxRank limit are still kept while column 0 (the placing)
                    ' matches the row before, so ties at the cut all appear. Example: MaxRank 3
                    ' with placings 【1】【2】【3】【3】【5】 shows four rows.
                    ' This relies on DGV being sorted by placing so that ties sit next to each
                    ' other. The kept rows then form a prefix of DGV, so iRowCnt is also a valid
                    ' DgvVScreen row index.
                    If (iRowCnt >= iCntOfMMaxRank) And (DGV.Rows(iRowCnt).Cells(0).Value <> Prev着順) Then
                        Continue For
                    End If
                    MiniMonitor.DgvVScreen.Rows.Add()
                    iNo = 0
                    ' iNo maps a DGV column to a monitor column: the index is the same before しめい
                    ' and one less after it. Example: the individual event view has しめい at 4, so
                    ' DGV's 所属 at 5 goes to monitor column 4.
                    For colCnt = 0 To DGV.Columns.Count - 1
                        iNo = colCnt
                        If colCnt = ColumnShimei Then Continue For
                        If colCnt > ColumnShimei Then
                            iNo = colCnt - 1
                        End If

                        If IsNothing(DGV.Rows(iRowCnt).Cells(colCnt).Value) = False Then
                            Dim lbl As String = DGV.Rows(iRowCnt).Cells(colCnt).Value.ToString
                            ' Swimmer cells keep only the text before the first CrLf, which drops
                            ' the reading. They get a prefix made from the header's second
                            ' character in narrow form, so 第２泳者 gives "2.". Other cells lose the ◆
                            ' marks that NameCheck adds. Swimmer names never carry one, because
                            ' NameCheckR puts ◆ after the CrLf.
                            If DGV.Columns(colCnt).HeaderText.Contains("泳者") Then
                                Dim f As Integer = DGV.Rows(iRowCnt).Cells(colCnt).Value.ToString.IndexOf(vbCrLf)
                                MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value = StrConv(DGV.Columns(colCnt).HeaderText.Substring(1, 1), VbStrConv.Narrow, 0) & "." & lbl.Substring(0, f)
                            Else
                                MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value = lbl.Replace("◆", "")
                            End If
                            ' 所属 values are wrapped in full-width parentheses on the monitor.
                            If DGV.Columns(colCnt).HeaderText.Contains("所属") Then
                                MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value =
                                    String.Format("（{0}）", MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value)

                            End If
                            ' A 備考 containing 失格 blanks the monitor cell just left of it, which is
                            ' the goal time, so no time shows for that row.
                            If DGV.Columns(colCnt).HeaderText.Contains("備考") Then
                                If lbl.Contains("失格") Then
                                    MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 1).Value = ""
                                End If
                            End If
                        End If

                        ' Each monitor cell takes the colours set on the matching DGV cell's own
                        ' style, such as the placing colours.
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Style.BackColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.BackColor

                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Style.ForeColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.ForeColor

                    Next
                    Prev着順 = DGV.Rows(iRowCnt).Cells(0).Value
                Next
                MiniMonitor.DgvVScreen.ClearSelection()
                FitRows(MiniMonitor.DgvVScreen)

                Dim iW As Integer
                Dim DgvWidth As Integer

                Dim RowHi As Integer


                ' The monitor grid is sized to the total row height and placed that far above its
                ' panel's top. It then moves down one pixel per step so the rows slide into view.
                ' Each step waits RankWait × 10 ms and processes pending messages; for example,
                ' 300 pixels of rows with RankWait 2 take at least 6 seconds. The loop also stops
                ' as soon as BlnMonitorChange becomes True.
                iW = MiniMonitor.DgvVScreen.Location.X
                DgvWidth = MiniMonitor.Width

                RowHi = 0
                For Each rw As DataGridViewRow In MiniMonitor.DgvVScreen.Rows
                    RowHi = RowHi + rw.Height
                Next
                MiniMonitor.DgvVScreen.Size = New Point(DgvWidth, RowHi + 1)
                MiniMonitor.DgvVScreen.Location = New Point(iW, RowHi * -1)
                Do
                    MiniMonitor.DgvVScreen.Location = New Point(iW, MiniMonitor.DgvVScreen.Location.Y + 1)
                    Threading.Thread.Sleep(My.Settings.RankWait * 10)
                    My.Application.DoEvents()
                Loop Until MiniMonitor.DgvVScreen.Location.Y >= 0 Or BlnMonitorChange = True

                ' Whether the slide finished or was cut short, the grid ends at the top of the
                ' panel with the monitor's full height.
                MiniMonitor.DgvVScreen.Location = New Point(iW, 0)
                MiniMonitor.DgvVScreen.Size = New Point(DgvWidth, MiniMonitor.Height)
            Else
                ' In the heat view the monitor copy is left to TimerSub_Tick, which rebuilds it on
                ' its next tick and then clears the flag.
                BlnMonitorChange = True
            End If

        End If
        ' Processes pending messages so the redrawn grid and monitor paint before this method
        ' returns.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Fills CenterEP with the lane order the arrows walk for intNoOfKesyouRane lanes. With
    ''' CbxCenter checked, 6, 7, 8 and 10 lanes alternate between the highest and lowest lanes
    ''' moving inward (8 lanes: 8,1,7,2,6,3,5,4). 9 lanes start from lane 1 (1,9,2,8,…,5), and 10
    ''' lanes with a zero lane use 9,0,8,1,…,4. With CbxCenter unchecked, lanes go in order from 1,
    ''' or from 0 when there is a zero lane. Any other lane count leaves CenterEP unchanged.
    ''' </summary>
    Private Sub SetCenterEP()
        If CbxCenter.Checked = True Then
            Select Case intNoOfKesyouRane
                Case 6
                    CenterEP(0) = 6
                    CenterEP(1) = 1
                    CenterEP(2) = 5
                    CenterEP(3) = 2
                    CenterEP(4) = 4
                    CenterEP(5) = 3
                Case 7
                    CenterEP(0) = 7
                    CenterEP(1) = 1
                    CenterEP(2) = 6
                    CenterEP(3) = 2
                    CenterEP(4) = 5
                    CenterEP(5) = 3
                    CenterEP(6) = 4
                Case 8
                    CenterEP(0) = 8
                    CenterEP(1) = 1
                    CenterEP(2) = 7
                    CenterEP(3) = 2
                    CenterEP(4) = 6
                    CenterEP(5) = 3
                    CenterEP(6) = 5
                    CenterEP(7) = 4
                Case 9
                    CenterEP(0) = 1
                    CenterEP(1) = 9
                    CenterEP(2) = 2
                    CenterEP(3) = 8
                    CenterEP(4) = 3
                    CenterEP(5) = 7
                    CenterEP(6) = 4
                    CenterEP(7) = 6
                    CenterEP(8) = 5
                Case 10
                    If blnZero = True Then
                        CenterEP(0) = 9
                        CenterEP(1) = 0
                        CenterEP(2) = 8
                        CenterEP(3) = 1
                        CenterEP(4) = 7
                        CenterEP(5) = 2
                        CenterEP(6) = 6
                        CenterEP(7) = 3
                        CenterEP(8) = 5
                        CenterEP(9) = 4
                    Else
                        CenterEP(0) = 10
                        CenterEP(1) = 1
                        CenterEP(2) = 9
                        CenterEP(3) = 2
                        CenterEP(4) = 8
                        CenterEP(5) = 3
                        CenterEP(6) = 7
                        CenterEP(7) = 4
                        CenterEP(8) = 6
                        CenterEP(9) = 5
                    End If
            End Select
        Else
            Select Case intNoOfKesyouRane
                ' For 6 to 9 lanes, entries 0 to 8 get 1 to 9. DrawArrow takes the index Mod the
                ' lane count, so entries past the count are never read.
                Case 6, 7, 8, 9
                    CenterEP(0) = 1
                    CenterEP(1) = 2
                    CenterEP(2) = 3
                    CenterEP(3) = 4
                    CenterEP(4) = 5
                    CenterEP(5) = 6
                    CenterEP(6) = 7
                    CenterEP(7) = 8
                    CenterEP(8) = 9
                Case 10
                    If blnZero = True Then
                        CenterEP(0) = 0
                        CenterEP(1) = 1
                        CenterEP(2) = 2
                        CenterEP(3) = 3
                        CenterEP(4) = 4
                        CenterEP(5) = 5
                        CenterEP(6) = 6
                        CenterEP(7) = 7
                        CenterEP(8) = 8
                        CenterEP(9) = 9
                    Else
                        CenterEP(0) = 1
                        CenterEP(1) = 2
                        CenterEP(2) = 3
                        CenterEP(3) = 4
                        CenterEP(4) = 5
                        CenterEP(5) = 6
                        CenterEP(6) = 7
                        CenterEP(7) = 8
                        CenterEP(8) = 9
                        CenterEP(9) = 10
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Builds the single-heat grid for an individual event. It sets up seven columns at 18 pt, then
    ''' reads the heat's records into an untyped DataTable, adding the next program number's records
    ''' when CbxCombine is checked. If no record has a goal time yet, it lists one row per lane and
    ''' starts TmrRT; otherwise it ranks the rows by goal time. The column order set here is what
    ''' the index-based cell writes, DrawArrow and the monitor copy depend on.
    ''' </summary>
    Private Sub ChangeKojin(stcPro As StcProgram)
        DGV.Columns.Clear()
        ' Setting DGV.Font also fires DGV_FontChanged, which passes the 18 pt font on to the cell
        ' style.
        DGV.Font = New Font(DGV.Font.Name, 18)
        DGV.ColumnHeadersDefaultCellStyle.Font = New Font(DGV.Font.Name, 9)
        DGV.ColumnHeadersHeight = 20

        DGV.Columns.Add("着順", "着順")
        DGV.Columns("着順").Width = 60
        DGV.Columns("着順").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("レーン", "ﾚｰﾝ")
        DGV.Columns("レーン").Width = 35
        DGV.Columns("レーン").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("氏名", "氏名")
        DGV.Columns("氏名").Width = 160

        DGV.Columns.Add("しめい", "しめい")
        DGV.Columns("しめい").Width = 200 '200

        ' Both branches add 所属; with chkKamei the column is wider to fit the federation name that
        ' is prefixed below.
        If chkKamei.Checked Then
            DGV.Columns.Add("所属", "所属")
            DGV.Columns("所属").Width = 300 '300
        Else
            DGV.Columns.Add("所属", "所属")
            DGV.Columns("所属").Width = 200 '200
        End If

        DGV.Columns.Add("ゴールタイム", "ゴールタイム")
        DGV.Columns("ゴールタイム").Width = 100 '100
        DGV.Columns("ゴールタイム").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV.Columns.Add("備考", "備考")
        DGV.Columns("備考").Width = 225

        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim dt_data As New DataTable
        dt_data.Columns.Add("競技番号")
        dt_data.Columns.Add("組")
        dt_data.Columns.Add("有効")
        dt_data.Columns.Add("水路")
        dt_data.Columns.Add("氏名")
        dt_data.Columns.Add("カナ")
        dt_data.Columns.Add("所属名称１")
        dt_data.Columns.Add("ゴール")
        dt_data.Columns.Add("新記録印刷マーク")
        dt_data.Columns.Add("棄権印刷マーク")
        dt_data.Columns.Add("中間新記録マーク")
        dt_data.Columns.Add("標準１")
        dt_data.Columns.Add("中間標準１")

        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"
        ' A failed Open or CreateCommand is tried once more, and a second failure propagates to
        ' the caller.
        Try
            objConnection.Open()
        Catch ex As Exception
            objConnection.Open()
        End Try
        Try
            objCommand = objConnection.CreateCommand
        Catch ex As Exception
            objCommand = objConnection.CreateCommand
        End Try

        ' newPnum is the program itself. Pnum is the next program only when CbxCombine is checked;
        ' otherwise the two are equal and the OR in the WHERE clause matches just one program.
        Dim newPnum As Integer = stcPro.Pnum
        Dim Pnum As Integer = stcPro.Pnum

        If CbxCombine.Checked = True Then
            Pnum = Pnum + 1
        End If

        ' The query marks a record 有効 ○ only when it has no 棄権 mark and a non-empty goal, and ×
        ' otherwise; lanes 20 and above are left out. chkKamei adds a join to 加盟団体 to get the
        ' federation name.
        If chkKamei.Checked Then
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " 記録マスター.水路," _
                & " 選手マスター.氏名, 選手マスター.カナ," _
                & " 選手マスター.所属名称１, 選手マスター.所属名称１カナ, 記録マスター.ゴール," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク, 記録マスター.中間新記録マーク," _
                & " 加盟団体.加盟団体名称, 記録マスター.標準１, 記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN (選手マスター" _
                & " INNER JOIN 記録マスター ON 選手マスター.選手番号 = 記録マスター.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN 加盟団体 ON 選手マスター.加盟団体番号 = 加盟団体.加盟団体番号 " _
                & String.Format(
                "WHERE(((プログラム.競技番号) = {0} OR (プログラム.競技番号) = {1}) And ((記録マスター.組) = ", newPnum, Pnum) & stcPro.Kumi & ") And ((記録マスター.水路) < 20))" _
                & " ORDER BY 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC ," _
                & " 記録マスター.水路;"
        Else
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " 記録マスター.水路," _
                & " 選手マスター.氏名, 選手マスター.カナ," _
                & " 選手マスター.所属名称１, 選手マスター.所属名称１カナ, 記録マスター.ゴール," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク, 記録マスター.中間新記録マーク," _
                & " 記録マスター.標準１, 記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN (選手マスター" _
                & " INNER JOIN 記録マスター ON 選手マスター.選手番号 = 記録マスター.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID) " _
                & String.Format(
                "WHERE(((プログラム.競技番号) = {0} OR (プログラム.競技番号) = {1}) And ((記録マスター.組) = ", newPnum, Pnum) & stcPro.Kumi & ") And ((記録マスター.水路) < 20))" _
                & " ORDER BY 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC ," _
                & " 記録マスター.水路;"
        End If

        objReader = objCommand.ExecuteReader()
        Dim dr As DataRow
        Do Until objReader.Read() = False
            dr = dt_data.NewRow()
            dr("競技番号") = objReader.Item("競技番号")
            dr("組") = objReader.Item("組")
            dr("有効") = objReader.Item("有効")
            ' With a zero lane in a 10-lane round, stored lanes 1 to 10 become 0 to 9 here, and
            ' the lane filters below apply the same shift.
            If CheckZero(stcPro) Then
                dr("水路") = objReader.Item("水路") - 1
            Else
                dr("水路") = objReader.Item("水路")
            End If
            dr("氏名") = objReader.Item("氏名").ToString.Trim
            dr("カナ") = objReader.Item("カナ")
            If chkKamei.Checked Then
                ' With chkKamei, the affiliation reads as the federation and the club joined by ・.
                ' chkYomi then adds the club's reading on a second line.
                dr("所属名称１") = objReader.Item("加盟団体名称").ToString.Trim & "・" &
                    objReader.Item("所属名称１").ToString.Trim
            Else
                dr("所属名称１") = objReader.Item("所属名称１").ToString.Trim
            End If

            If chkYomi.Checked Then
                dr("所属名称１") = dr("所属名称１") & vbCrLf & objReader.Item("所属名称１カナ").ToString.Trim
            End If

            dr("ゴール") = objReader.Item("ゴール")
            dr("新記録印刷マーク") = objReader.Item("新記録印刷マーク").ToString.Trim
            dr("棄権印刷マーク") = objReader.Item("棄権印刷マーク").ToString.Trim
            dr("中間新記録マーク") = objReader.Item("中間新記録マーク").ToString.Trim
            ' PadRight(10) lets Substring(0, 6) work on short or empty values: "AB" stays "AB" and
            ' a null becomes "". Longer values keep only their first six characters.
            dr("標準１") = objReader.Item("標準１").ToString.PadRight(10).Substring(0, 6).Trim

            dr("中間標準１") = objReader.Item("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim

            dt_data.Rows.Add(dr)
        Loop
        Dim dv As New DataView(dt_data)
        ' If no record has a non-blank goal, nobody in the heat has finished, so an entry list is
        ' shown instead of results.
        Dim results = From race In dt_data
                      Where Len(race("ゴール").ToString.Trim) > 0
        If results.Count = 0 Then
            ' The lane count for the round is chosen by checking 予選, then タイム決勝, then 決勝; any
            ' other 予決 keeps the 予選 count.
            Dim laneCnt As Integer = intLaneYosen
            If stcPro.blnYosen = True Then
                laneCnt = intLaneYosen
            ElseIf stcPro.blnTime = True Then
                laneCnt = intLaneTimeK
            ElseIf stcPro.blnKessyou = True Then
                laneCnt = intLaneKessyou
            End If

            For roop As Integer = 1 To laneCnt
                Dim objRow As New DataGridViewRow()
                objRow.CreateCells(DGV)
                If CheckZero(stcPro) Then
                    dv.RowFilter = "水路 = " & (roop - 1)
                Else
                    dv.RowFilter = "水路 = " & roop
                End If
                ' Only a lane with exactly one record shows its entrant. A lane with no record, or
                ' with two (possible in a combined race), shows just the lane number.
                If dv.Count = 1 Then
                    For Each drv As DataRowView In dv
                        With objRow
                            .Cells(1).Value = drv("水路").ToString.Trim()
                            .Cells(2).Value = drv("氏名").ToString.Trim()
                            .Cells(3).Value = drv("カナ").ToString.Trim()
                            .Cells(4).Value = drv("所属名称１").ToString.Trim()
                            .Cells(5).Value = drv("ゴール").ToString.Trim().PadLeft(8)
                            .Cells(6).Value = drv("棄権印刷マーク").ToString.Trim()
                        End With
                    Next
                Else
                    With objRow
                        If CheckZero(stcPro) Then
                            ' Example: roop 1 shows lane 0.
                            .Cells(1).Value = roop - 1
                        Else
                            .Cells(1).Value = roop.ToString
                        End If
                    End With
                End If
                objRow.Height = RowHeight
                DGV.Rows.Add(objRow)
            Next
            ' Polling starts only in the entry-list case. TmrRT_Tick rebuilds the grid once every
            ' entrant has a goal.
            TmrRT.Enabled = True
        Else
            ' Every DataTable column was added without a type, so the sort compares strings: 有効
            ' first, then goal time, then the 棄権 mark.
            dv.Sort = "有効 desc ,ゴール,棄権印刷マーク"
            Dim prevGoalTime As String = ""
            Dim assignRank As Integer = 1
            Dim sameRank As Integer = 0
            ' Tied goal times share a rank, and the next different time skips ahead by the size of
            ' the tie. Trace for times T, T, U: row 1 sets prevGoalTime to T and sameRank to 1
            ' (rank 1); row 2 matches, so sameRank becomes 2 (rank 1); row 3 differs, so
            ' assignRank becomes 1 + 2 = 3 and sameRank resets to 1.
            For Each drv As DataRowView In dv
                If prevGoalTime = "" Then
                    prevGoalTime = drv("ゴール").ToString
                End If
                If prevGoalTime <> drv("ゴール").ToString Then
                    prevGoalTime = drv("ゴール").ToString
                    assignRank = assignRank + sameRank
                    sameRank = 1
                Else
                    sameRank += 1
                End If

                Dim objRow As New DataGridViewRow()
                objRow.CreateCells(DGV)
                With objRow
                    ' Only ○ rows get a placing, shown as 【n】 in white on blue; × rows leave the
                    ' 着順 cell empty.
                    If drv("有効") = "○" Then
                        .Cells(0).Value = "【" & assignRank.ToString & "】"
                        .Cells(0).Style.BackColor = Color.FromArgb(91, 149, 249)
                        .Cells(0).Style.ForeColor = Color.White
                    End If

                    .Cells(1).Value = drv("水路").ToString.Trim()
                    .Cells(2).Value = drv("氏名").ToString.Trim()
                    .Cells(3).Value = drv("カナ").ToString.Trim()
                    .Cells(4).Value = drv("所属名称１").ToString.Trim()
                    .Cells(5).Value = drv("ゴール").ToString.Trim().PadLeft(8)
                    Dim strStd1 As String
                    If drv("標準１").ToString.Length <> 0 Then
                        strStd1 = String.Format("《{0}》", drv("標準１"))
                    Else
                        strStd1 = ""
                    End If
                    Dim strChuuStd1 As String
                    If drv("中間標準１").ToString.Length <> 0 Then
                        strChuuStd1 = String.Format("《{0}》", drv("中間標準１"))
                    Else
                        strChuuStd1 = ""
                    End If
                    ' 備考 is the new-record mark followed by 《standard》, then either the split
                    ' record mark with its own 《standard》 inside 【】, or the 棄権 mark when there is
                    ' no split mark. Example: new-record mark R, standard X, no split mark and 棄権
                    ' mark D give R《X》D.
                    Dim strShinki As String = ""
                    If Len(drv("中間新記録マーク").ToString.Trim()) > 0 Then
                        strShinki = drv("新記録印刷マーク").ToString.Trim() &
                            strStd1 & "【" & drv("中間新記録マーク").ToString.Trim() & strChuuStd1 & "】"
                    Else
                        strShinki = drv("新記録印刷マーク").ToString.Trim() &
                            strStd1 & drv("棄権印刷マーク").ToString.Trim()
                    End If
                    .Cells(6).Value = strShinki
                End With
                objRow.Height = RowHeight
                DGV.Rows.Add(objRow)

            Next
        End If
        objConnection.Close()
        objConnection.Dispose()

        ' NameCheck runs last, after every row exists, because it compares surnames across the
        ' whole grid.
        NameCheck()
    End Sub
    ''' <summary>
    ''' Marks with ◆ every しめい value whose surname (the text before its first space) appears in more
    ''' than one row of the grid. The first pass counts surnames and the second adds the prefixes.
    ''' Values with no space, or that start with one, are neither counted nor marked. Example:
    ''' readings A B, A C and D E mark only the first two.
    ''' </summary>
    Private Sub NameCheck()
        Dim NameDic As New Dictionary(Of String, Integer)
        For i = 0 To DGV.Rows.Count - 1
            If DGV.Rows.Item(i).Cells("しめい").Value Is Nothing Then Continue For
            Dim wkstr = DGV.Rows.Item(i).Cells("しめい").Value.ToString
            Dim fp = wkstr.IndexOf(" ")
            If fp < 0 Then Continue For
            Dim sei As String = wkstr.Substring(0, fp)
            If sei = "" Then Continue For
            If NameDic.ContainsKey(sei) Then
                NameDic(sei) += 1
            Else
                NameDic(sei) = 1
            End If
        Next
        For i = 0 To DGV.Rows.Count - 1
            If DGV.Rows.Item(i).Cells("しめい").Value Is Nothing Then Continue For
            Dim wkstr = DGV.Rows.Item(i).Cells("しめい").Value.ToString
            Dim fp = wkstr.IndexOf(" ")
            If fp < 0 Then Continue For
            Dim sei As String = wkstr.Substring(0, fp)
            If sei = "" Then Continue For
            If NameDic(sei) > 1 Then DGV.Rows.Item(i).Cells("しめい").Value = "◆" & DGV.Rows.Item(i).Cells("しめい").Value
        Next
    End Sub
    ''' <summary>
    ''' Event view of an individual program. It follows the same steps as ChangeKojin, but over
    ''' every heat of stcPro.Pnum, with a 組 column after 着順 and no entry-list case, so all records
    ''' are ranked together by goal time. Tied placings are shown in pink on both rows.
    ''' </summary>
    Private Sub ChangeKojinS(stcPro As StcProgram) '種目別用
        DGV.Columns.Clear()
        DGV.Font = New Font(DGV.Font.Name, 18)
        DGV.ColumnHeadersDefaultCellStyle.Font = New Font(DGV.Font.Name, 9)
        DGV.ColumnHeadersHeight = 20

        DGV.Columns.Add("着順", "着順")
        DGV.Columns("着順").Width = 70
        DGV.Columns("着順").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("組", "組")
        DGV.Columns("組").Width = 35
        DGV.Columns("組").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("レーン", "ﾚｰﾝ")
        DGV.Columns("レーン").Width = 35
        DGV.Columns("レーン").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("氏名", "氏名")
        DGV.Columns("氏名").Width = 150

        DGV.Columns.Add("しめい", "しめい")
        DGV.Columns("しめい").Width = 200

        If chkKamei.Checked Then
            DGV.Columns.Add("所属", "所属")
            DGV.Columns("所属").Width = 300
        Else
            DGV.Columns.Add("所属", "所属")
            DGV.Columns("所属").Width = 200
        End If

        DGV.Columns.Add("ゴールタイム", "ゴールタイム")
        DGV.Columns("ゴールタイム").Width = 100
        DGV.Columns("ゴールタイム").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV.Columns.Add("備考", "備考")
        DGV.Columns("備考").Width = 250

        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim dt_data As New DataTable
        dt_data.Columns.Add("競技番号")
        dt_data.Columns.Add("組")
        dt_data.Columns.Add("有効")
        dt_data.Columns.Add("水路")
        dt_data.Columns.Add("氏名")
        dt_data.Columns.Add("カナ")
        dt_data.Columns.Add("所属名称１")
        dt_data.Columns.Add("ゴール")
        dt_data.Columns.Add("新記録印刷マーク")
        dt_data.Columns.Add("棄権印刷マーク")
        dt_data.Columns.Add("中間新記録マーク")
        dt_data.Columns.Add("標準１")
        dt_data.Columns.Add("中間標準１")

        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"
        objConnection.Open()
        objCommand = objConnection.CreateCommand

        ' There is no 組 filter and no combined program here: every heat of this program is read.
        If chkKamei.Checked Then
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " 記録マスター.水路," _
                & " 選手マスター.氏名, 選手マスター.カナ," _
                & " 選手マスター.所属名称１, 選手マスター.所属名称１カナ, 記録マスター.ゴール," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク, 記録マスター.中間新記録マーク," _
                & " 加盟団体.加盟団体名称,記録マスター.標準１,記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN (選手マスター" _
                & " INNER JOIN 記録マスター ON 選手マスター.選手番号 = 記録マスター.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN 加盟団体 ON 選手マスター.加盟団体番号 = 加盟団体.加盟団体番号" _
                & " WHERE(((プログラム.競技番号) = " _
                & stcPro.Pnum _
                & ")  And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC ," _
                & " 記録マスター.水路;"
        Else
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " 記録マスター.水路," _
                & " 選手マスター.氏名, 選手マスター.カナ," _
                & " 選手マスター.所属名称１, 選手マスター.所属名称１カナ, 記録マスター.ゴール," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク, 記録マスター.中間新記録マーク,記録マスター.標準１,記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN (選手マスター" _
                & " INNER JOIN 記録マスター ON 選手マスター.選手番号 = 記録マスター.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " WHERE(((プログラム.競技番号) = " _
                & stcPro.Pnum _
                & ")  And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC ," _
                & " 記録マスター.水路;"
        End If

        objReader = objCommand.ExecuteReader()
        Dim dr As DataRow
        Do Until objReader.Read() = False
            dr = dt_data.NewRow()
            dr("競技番号") = objReader.Item("競技番号")
            dr("組") = objReader.Item("組")
            dr("有効") = objReader.Item("有効")
            If CheckZero(stcPro) Then
                dr("水路") = objReader.Item("水路") - 1
            Else
                dr("水路") = objReader.Item("水路")
            End If
            dr("氏名") = objReader.Item("氏名").ToString.Trim
            dr("カナ") = objReader.Item("カナ")
            If chkKamei.Checked Then
                dr("所属名称１") = objReader.Item("加盟団体名称").ToString.Trim & "・" &
                    objReader.Item("所属名称１").ToString.Trim
            Else
                dr("所属名称１") = objReader.Item("所属名称１").ToString.Trim
            End If
            If chkYomi.Checked Then
                dr("所属名称１") = dr("所属名称１") & vbCrLf & objReader.Item("所属名称１カナ").ToString.Trim
            End If
            dr("ゴール") = objReader.Item("ゴール")
            dr("新記録印刷マーク") = objReader.Item("新記録印刷マーク").ToString.Trim
            dr("棄権印刷マーク") = objReader.Item("棄権印刷マーク").ToString.Trim
            dr("中間新記録マーク") = objReader.Item("中間新記録マーク").ToString.Trim
            dr("標準１") = objReader.Item("標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dr("中間標準１") = objReader.Item("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dt_data.Rows.Add(dr)
        Loop
        Dim dv As New DataView(dt_data)
        dv.Sort = "有効 desc ,ゴール,棄権印刷マーク"
        Dim prevGoalTime As String = ""
        Dim assignRank As Integer = 1
        Dim sameRank As Integer = 0
        ' PrevPJuni starts with a value no placing can equal, so the first placed row is never a
        ' tie and DGV.Rows(ir - 1) is only read when ir is at least 1. ir counts the rows already
        ' added, so ir - 1 is the row just above.
        Dim PrevPJuni As String = "*****"
        Dim ir As Integer = 0
        For Each drv As DataRowView In dv
            If prevGoalTime = "" Then
                prevGoalTime = drv("ゴール").ToString
            End If
            If prevGoalTime <> drv("ゴール").ToString Then
                prevGoalTime = drv("ゴール").ToString
                assignRank = assignRank + sameRank
                sameRank = 1
            Else
                sameRank += 1
            End If

            Dim objRow As New DataGridViewRow()
            objRow.CreateCells(DGV)
            With objRow
                If drv("有効") = "○" Then
                    .Cells(0).Value = "【" & assignRank.ToString & "】"
                    ' A placing equal to the one above turns both cells pink; with 【2】【2】 the
                    ' earlier row, already in DGV, is recoloured too. All other placings get the
                    ' (249, 201, 93) colour.
                    If .Cells(0).Value = PrevPJuni Then
                        .Cells(0).Style.BackColor = Color.Pink
                        DGV.Rows(ir - 1).Cells(0).Style.BackColor = Color.Pink
                    Else
                        .Cells(0).Style.BackColor = Color.FromArgb(249, 201, 93)
                    End If
                    PrevPJuni = .Cells(0).Value
                End If

                .Cells(1).Value = drv("組").ToString.Trim()
                .Cells(2).Value = drv("水路").ToString.Trim()
                .Cells(3).Value = drv("氏名").ToString.Trim()
                .Cells(4).Value = drv("カナ").ToString.Trim()
                .Cells(5).Value = drv("所属名称１").ToString.Trim()
                .Cells(6).Value = drv("ゴール").ToString.Trim().PadLeft(8)

                Dim strStd1 As String
                If drv("標準１").ToString.Length <> 0 Then
                    strStd1 = String.Format("《{0}》", drv("標準１"))
                Else
                    strStd1 = ""
                End If
                Dim strChuuStd1 As String
                If drv("中間標準１").ToString.Length <> 0 Then
                    strChuuStd1 = String.Format("《{0}》", drv("中間標準１"))
                Else
                    strChuuStd1 = ""
                End If
                Dim strShinki As String = ""
                If Len(drv("中間新記録マーク").ToString.Trim()) > 0 Then
                    strShinki = drv("新記録印刷マーク").ToString.Trim() &
                        strStd1 & "【" & drv("中間新記録マーク").ToString.Trim() &
                        strChuuStd1 & "】"
                Else
                    strShinki = drv("新記録印刷マーク").ToString.Trim() &
                        strStd1 & drv("棄権印刷マーク").ToString.Trim()
                End If
                .Cells(7).Value = strShinki
            End With
            objRow.Height = RowHeight
            DGV.Rows.Add(objRow)
            ir += 1
        Next
        objConnection.Close()
        objConnection.Dispose()
        NameCheck()
    End Sub
    ''' <summary>
    ''' Single-heat grid for a relay: a team name and four swimmer columns at 13 pt, with wrapping
    ''' on. Each swimmer is joined to 選手マスター separately with LEFT JOIN, so a missing swimmer gives
    ''' an empty name instead of dropping the team. Otherwise the flow matches ChangeKojin: an entry
    ''' list by lane with polling while no goal exists, ranked rows afterwards, and the same
    ''' combined-race and zero-lane rules.
    ''' </summary>
    Private Sub ChangeRelay(stcPro As StcProgram)
        DGV.Columns.Clear()
        DGV.Font = New Font(DGV.Font.Name, 13)
        DGV.ColumnHeadersDefaultCellStyle.Font = New Font(DGV.Font.Name, 9)
        ' Wrapping lets the two-line cells (name and reading, goal and split) show both lines, and
        ' FitRows measures wrapping cells within the column width.
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True



        DGV.Columns.Add("着順", "着順")
        DGV.Columns("着順").Width = 53
        DGV.Columns("着順").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("レーン", "ﾚｰﾝ")
        DGV.Columns("レーン").Width = 45
        DGV.Columns("レーン").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        If chkKamei.Checked Then
            DGV.Columns.Add("チーム名", "チーム名")
            DGV.Columns("チーム名").Width = 200
        Else
            DGV.Columns.Add("チーム名", "チーム名")
            DGV.Columns("チーム名").Width = 140
        End If

        DGV.Columns.Add("第１泳者", "第１泳者")
        DGV.Columns("第１泳者").Width = 120

        DGV.Columns.Add("第２泳者", "第２泳者")
        DGV.Columns("第２泳者").Width = 120

        DGV.Columns.Add("第３泳者", "第３泳者")
        DGV.Columns("第３泳者").Width = 120

        DGV.Columns.Add("第４泳者", "第４泳者")
        DGV.Columns("第４泳者").Width = 120

        DGV.Columns.Add("ゴールタイム", "ゴールタイム")
        DGV.Columns("ゴールタイム").Width = 85
        DGV.Columns("ゴールタイム").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV.Columns.Add("備考", "備考")
        DGV.Columns("備考").Width = 180

        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim dt_data As New DataTable
        dt_data.Columns.Add("競技番号")
        dt_data.Columns.Add("組")
        dt_data.Columns.Add("有効")
        dt_data.Columns.Add("水路")

        dt_data.Columns.Add("チーム名")
        dt_data.Columns.Add("第１泳者")
        dt_data.Columns.Add("第２泳者")
        dt_data.Columns.Add("第３泳者")
        dt_data.Columns.Add("第４泳者")

        dt_data.Columns.Add("第１カナ")
        dt_data.Columns.Add("第２カナ")
        dt_data.Columns.Add("第３カナ")
        dt_data.Columns.Add("第４カナ")

        dt_data.Columns.Add("ゴール")
        dt_data.Columns.Add("中間記録")
        dt_data.Columns.Add("新記録印刷マーク")
        dt_data.Columns.Add("棄権印刷マーク")
        dt_data.Columns.Add("中間新記録マーク")
        dt_data.Columns.Add("標準１")
        dt_data.Columns.Add("中間標準１")

        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"
        objConnection.Open()
        objCommand = objConnection.CreateCommand


        ' As in ChangeKojin, Pnum moves to the next program only for a combined race.
        Dim Pnum As Integer = stcPro.Pnum
        Dim newPnum As Integer = stcPro.Pnum
        If CbxCombine.Checked = True Then
            Pnum = Pnum + 1
        End If

        ' The team is found by matching 記録マスター.選手番号 to チームマスター.チーム番号.
        If chkKamei.Checked Then
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " チームマスター.チーム名, チームマスター.ヨミガナ," _
                & " 記録マスター.標準１, 記録マスター.中間標準１," _
                & " 選手マスター_1.氏名 AS 第１泳者," _
                & " 選手マスター_2.氏名 AS 第２泳者," _
                & " 選手マスター_3.氏名 AS 第３泳者," _
                & " 選手マスター_4.氏名 AS 第４泳者," _
                & " 選手マスター_1.カナ AS 第１カナ," _
                & " 選手マスター_2.カナ AS 第２カナ," _
                & " 選手マスター_3.カナ AS 第３カナ," _
                & " 選手マスター_4.カナ AS 第４カナ," _
                & " 記録マスター.ゴール, 記録マスター.中間記録," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク," _
                & " 記録マスター.中間新記録マーク, 加盟団体.加盟団体名称" _
                & " FROM ((プログラム INNER JOIN ((((記録マスター" _
                & " LEFT JOIN 選手マスター AS 選手マスター_1 ON 記録マスター.第１泳者 = 選手マスター_1.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_2 ON 記録マスター.第２泳者 = 選手マスター_2.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_3 ON 記録マスター.第３泳者 = 選手マスター_3.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_4 ON 記録マスター.第４泳者 = 選手マスター_4.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN チームマスター ON 記録マスター.選手番号 = チームマスター.チーム番号)" _
                & " INNER JOIN 加盟団体 ON チームマスター.加盟団体番号 = 加盟団体.加盟団体番号 " _
                & String.Format(
                "WHERE(((プログラム.競技番号) = {0} OR (プログラム.競技番号) = {1}) And ((記録マスター.組) = ", newPnum, Pnum) & stcPro.Kumi & ") And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組, 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC;"
        Else
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " チームマスター.チーム名, チームマスター.ヨミガナ," _
                & " 選手マスター_1.氏名 AS 第１泳者," _
                & " 選手マスター_2.氏名 AS 第２泳者," _
                & " 選手マスター_3.氏名 AS 第３泳者," _
                & " 選手マスター_4.氏名 AS 第４泳者," _
                & " 選手マスター_1.カナ AS 第１カナ," _
                & " 選手マスター_2.カナ AS 第２カナ," _
                & " 選手マスター_3.カナ AS 第３カナ," _
                & " 選手マスター_4.カナ AS 第４カナ," _
                & " 記録マスター.ゴール, 記録マスター.中間記録," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク," _
                & " 記録マスター.中間新記録マーク, 記録マスター.標準１, 記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN ((((記録マスター" _
                & " LEFT JOIN 選手マスター AS 選手マスター_1 ON 記録マスター.第１泳者 = 選手マスター_1.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_2 ON 記録マスター.第２泳者 = 選手マスター_2.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_3 ON 記録マスター.第３泳者 = 選手マスター_3.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_4 ON 記録マスター.第４泳者 = 選手マスター_4.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN チームマスター ON 記録マスター.選手番号 = チームマスター.チーム番号 " _
                & String.Format(
                "WHERE(((プログラム.競技番号) = {0} OR (プログラム.競技番号) = {1}) And ((記録マスター.組) = ", newPnum, Pnum) & stcPro.Kumi & ") And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組, 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC;"
        End If

        objReader = objCommand.ExecuteReader()
        Dim dr As DataRow
        Do Until objReader.Read() = False
            dr = dt_data.NewRow()
            dr("競技番号") = objReader.Item("競技番号")
            dr("組") = objReader.Item("組")
            dr("有効") = objReader.Item("有効")
            If CheckZero(stcPro) Then
                dr("水路") = objReader.Item("水路") - 1
            Else
                dr("水路") = objReader.Item("水路")
            End If
            If chkKamei.Checked Then
                dr("チーム名") = objReader.Item("加盟団体名称").ToString.Trim & "・" &
                    objReader.Item("チーム名").ToString.Trim
            Else
                dr("チーム名") = objReader.Item("チーム名").ToString.Trim()
            End If
            If chkYomi.Checked Then
                dr("チーム名") = dr("チーム名") & vbCrLf & objReader.Item("ヨミガナ").ToString.Trim
            End If
            dr("第１泳者") = objReader.Item("第１泳者").ToString.Trim()
            dr("第２泳者") = objReader.Item("第２泳者").ToString.Trim()
            dr("第３泳者") = objReader.Item("第３泳者").ToString.Trim()
            dr("第４泳者") = objReader.Item("第４泳者").ToString.Trim()
            dr("第１カナ") = objReader.Item("第１カナ").ToString.Trim()
            dr("第２カナ") = objReader.Item("第２カナ").ToString.Trim()
            dr("第３カナ") = objReader.Item("第３カナ").ToString.Trim()
            dr("第４カナ") = objReader.Item("第４カナ").ToString.Trim()
            dr("ゴール") = objReader.Item("ゴール")
            dr("中間記録") = objReader.Item("中間記録")
            dr("新記録印刷マーク") = objReader.Item("新記録印刷マーク").ToString.Trim
            dr("棄権印刷マーク") = objReader.Item("棄権印刷マーク").ToString.Trim
            dr("中間新記録マーク") = objReader.Item("中間新記録マーク").ToString.Trim
            dr("標準１") = objReader.Item("標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dr("中間標準１") = objReader.Item("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dt_data.Rows.Add(dr)
        Loop
        Dim dv As New DataView(dt_data)
        Dim results = From race In dt_data
                      Where Len(race("ゴール").ToString.Trim) > 0
        ' This is the same entry-list path as ChangeKojin, but it writes the team and swimmer
        ' cells and leaves column 0 empty.
        If results.Count = 0 Then
            Dim laneCnt As Integer = intLaneYosen
            If stcPro.blnYosen = True Then
                laneCnt = intLaneYosen
            ElseIf stcPro.blnTime = True Then
                laneCnt = intLaneTimeK
            ElseIf stcPro.blnKessyou = True Then
                laneCnt = intLaneKessyou
            End If
            For roop As Integer = 1 To laneCnt
                Dim objRow As New DataGridViewRow()
                objRow.CreateCells(DGV)
                If CheckZero(stcPro) Then
                    dv.RowFilter = "水路 = " & (roop - 1)
                Else
                    dv.RowFilter = "水路 = " & roop
                End If
                If dv.Count = 1 Then
                    For Each drv As DataRowView In dv
                        With objRow
                            .Cells(1).Value = drv("水路").ToString.Trim()
                            .Cells(2).Value = drv("チーム名").ToString.Trim()
                            ' Each swimmer cell holds the name, a CrLf, then the reading. GetSei,
                            ' NameCheckR and the monitor copy all split on that CrLf.
                            .Cells(3).Value = drv("第１泳者").ToString.Trim & vbCrLf & drv("第１カナ").ToString.Trim()
                            .Cells(4).Value = drv("第２泳者").ToString.Trim & vbCrLf & drv("第２カナ").ToString.Trim()
                            .Cells(5).Value = drv("第３泳者").ToString.Trim & vbCrLf & drv("第３カナ").ToString.Trim()
                            .Cells(6).Value = drv("第４泳者").ToString.Trim & vbCrLf & drv("第４カナ").ToString.Trim()
                            .Cells(7).Value = drv("ゴール").ToString.Trim.PadLeft(8)
                            .Cells(8).Value = drv("棄権印刷マーク").ToString.Trim()
                        End With
                    Next
                Else
                    With objRow
                        If CheckZero(stcPro) Then
                            .Cells(1).Value = roop - 1
                        Else
                            .Cells(1).Value = roop.ToString
                        End If
                    End With
                End If
                objRow.Height = RowHeight
                DGV.Rows.Add(objRow)
            Next
            TmrRT.Enabled = True
        Else
            dv.Sort = "有効 desc ,ゴール,棄権印刷マーク"
            Dim prevGoalTime As String = ""
            Dim assignRank As Integer = 1
            Dim sameRank As Integer = 0
            For Each drv As DataRowView In dv
                If prevGoalTime = "" Then
                    prevGoalTime = drv("ゴール").ToString
                End If
                If prevGoalTime <> drv("ゴール").ToString Then
                    prevGoalTime = drv("ゴール").ToString
                    assignRank = assignRank + sameRank
                    sameRank = 1
                Else
                    sameRank += 1
                End If
                Dim objRow As New DataGridViewRow()
                objRow.CreateCells(DGV)
                With objRow
                    If drv("有効") = "○" Then
                        .Cells(0).Value = "【" & assignRank.ToString & "】"
                        .Cells(0).Style.BackColor = Color.FromArgb(91, 149, 249)
                        .Cells(0).Style.ForeColor = Color.White
                    End If

                    .Cells(1).Value = drv("水路").ToString.Trim()
                    .Cells(2).Value = drv("チーム名").ToString.Trim()
                    .Cells(3).Value = drv("第１泳者").ToString.Trim & vbCrLf & drv("第１カナ").ToString.Trim()
                    .Cells(4).Value = drv("第２泳者").ToString.Trim & vbCrLf & drv("第２カナ").ToString.Trim()
                    .Cells(5).Value = drv("第３泳者").ToString.Trim & vbCrLf & drv("第３カナ").ToString.Trim()
                    .Cells(6).Value = drv("第４泳者").ToString.Trim & vbCrLf & drv("第４カナ").ToString.Trim()
                    ' The goal cell holds the goal time padded to 8 characters and, on a second
                    ' line, the split in parentheses padded to 7.
                    .Cells(7).Value = drv("ゴール").ToString.Trim.PadLeft(8) & vbCrLf & "(" & drv("中間記録").ToString.Trim.PadLeft(7) & ")"

                    ' 標準１ was already cut to six characters when it was read, so doing it again
                    ' leaves the value unchanged.
                    Dim strStd1 As String = drv("標準１").ToString.PadRight(10).Substring(0, 6).Trim
                    Dim strChuuStd1 As String = drv("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim

                    Dim strStd1_X As String
                    If strStd1.Length <> 0 Then
                        strStd1_X = String.Format("《{0}》", strStd1)
                    Else
                        strStd1_X = ""
                    End If
                    Dim strChuuStd1_X As String
                    If strChuuStd1.Length <> 0 Then
                        strChuuStd1_X = String.Format("《{0}》", strChuuStd1)
                    Else
                        strChuuStd1_X = ""
                    End If
                    Dim strShinki As String = ""
                    If Len(drv("中間新記録マーク").ToString.Trim()) > 0 Then
                        strShinki = drv("新記録印刷マーク").ToString.Trim() & strStd1_X &
                            "【" & drv("中間新記録マーク").ToString.Trim() & strChuuStd1_X & "】"
                    Else
                        strShinki = drv("新記録印刷マーク").ToString.Trim() & strStd1_X &
                            drv("棄権印刷マーク").ToString.Trim()
                    End If

                    .Cells(8).Value = strShinki
                End With
                objRow.Height = RowHeight
                DGV.Rows.Add(objRow)
            Next
        End If
        objConnection.Close()
        objConnection.Dispose()

        ' Relay rows are checked per team by NameCheckR instead of NameCheck, since relay grids
        ' have no しめい column.
        NameCheckR()
    End Sub
    ''' <summary>
    ''' Returns the surname from a swimmer cell: the text after the first CrLf up to the next space,
    ''' so "N" &amp; vbCrLf &amp; "X Y" gives X. Values shorter than 5 characters, and values with
    ''' no space after the CrLf, give "".
    ''' </summary>
    Private Function GetSei(fName As String) As String
        If Len(fName) < 5 Then Return ""
        Dim fn As String = fName
        Dim fp = fn.IndexOf(vbCrLf)
        fn = fn.Substring(fp + 2)
        fp = fn.IndexOf(" ")
        If fp < 0 Then Return ""
        fn = fn.Substring(0, fp)
        Return fn
    End Function

    ''' <summary>
    ''' For each relay row, counts the reading surnames of its four swimmers in a dictionary made
    ''' new for that row. It then inserts ◆ after the CrLf of each swimmer whose surname occurs more
    ''' than once within the same team. Rows where any swimmer cell has no value, such as entry-list
    ''' rows for empty lanes, are skipped. Unlike NameCheck, the same surname in two different teams
    ''' is not marked.
    ''' </summary>
    Private Sub NameCheckR()
        For i = 0 To DGV.Rows.Count - 1
            Dim NameDic As New Dictionary(Of String, Integer)
            If DGV.Rows(i).Cells("第１泳者").Value Is Nothing Or
                DGV.Rows(i).Cells("第２泳者").Value Is Nothing Or
                DGV.Rows(i).Cells("第３泳者").Value Is Nothing Or
                DGV.Rows(i).Cells("第４泳者").Value Is Nothing Then
                Continue For
            End If
            Dim sei = GetSei(DGV.Rows.Item(i).Cells("第１泳者").Value.ToString)
            If NameDic.ContainsKey(sei) Then
                NameDic(sei) += 1
            Else
                NameDic(sei) = 1
            End If
            sei = GetSei(DGV.Rows.Item(i).Cells("第２泳者").Value.ToString)
            If NameDic.ContainsKey(sei) Then
                NameDic(sei) += 1
            Else
                NameDic(sei) = 1
            End If
            sei = GetSei(DGV.Rows.Item(i).Cells("第３泳者").Value.ToString)
            If NameDic.ContainsKey(sei) Then
                NameDic(sei) += 1
            Else
                NameDic(sei) = 1
            End If
            sei = GetSei(DGV.Rows.Item(i).Cells("第４泳者").Value.ToString)
            If NameDic.ContainsKey(sei) Then
                NameDic(sei) += 1
            Else
                NameDic(sei) = 1
            End If
            '１つしゅつげん
            If NameDic(GetSei(DGV.Rows.Item(i).Cells("第１泳者").Value.ToString)) > 1 And GetSei(DGV.Rows.Item(i).Cells("第１泳者").Value.ToString) <> "" Then
                DGV.Rows.Item(i).Cells("第１泳者").Value = DGV.Rows.Item(i).Cells("第１泳者").Value.ToString.Replace(vbCrLf & GetSei(DGV.Rows.Item(i).Cells("第１泳者").Value.ToString), vbCrLf & "◆" & GetSei(DGV.Rows.Item(i).Cells("第１泳者").Value.ToString))
            End If

            If NameDic(GetSei(DGV.Rows.Item(i).Cells("第２泳者").Value.ToString)) > 1 And GetSei(DGV.Rows.Item(i).Cells("第２泳者").Value.ToString) <> "" Then
                DGV.Rows.Item(i).Cells("第２泳者").Value = DGV.Rows.Item(i).Cells("第２泳者").Value.ToString.Replace(vbCrLf & GetSei(DGV.Rows.Item(i).Cells("第２泳者").Value.ToString), vbCrLf & "◆" & GetSei(DGV.Rows.Item(i).Cells("第２泳者").Value.ToString))
            End If

            If NameDic(GetSei(DGV.Rows.Item(i).Cells("第３泳者").Value.ToString)) > 1 And GetSei(DGV.Rows.Item(i).Cells("第３泳者").Value.ToString) <> "" Then
                DGV.Rows.Item(i).Cells("第３泳者").Value = DGV.Rows.Item(i).Cells("第３泳者").Value.ToString.Replace(vbCrLf & GetSei(DGV.Rows.Item(i).Cells("第３泳者").Value.ToString), vbCrLf & "◆" & GetSei(DGV.Rows.Item(i).Cells("第３泳者").Value.ToString))
            End If

            If NameDic(GetSei(DGV.Rows.Item(i).Cells("第４泳者").Value.ToString)) > 1 And GetSei(DGV.Rows.Item(i).Cells("第４泳者").Value.ToString) <> "" Then
                DGV.Rows.Item(i).Cells("第４泳者").Value = DGV.Rows.Item(i).Cells("第４泳者").Value.ToString.Replace(vbCrLf & GetSei(DGV.Rows.Item(i).Cells("第４泳者").Value.ToString), vbCrLf & "◆" & GetSei(DGV.Rows.Item(i).Cells("第４泳者").Value.ToString))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Event view of a relay: ChangeRelay's columns with 組 after 着順, read over all heats of the
    ''' program and ranked together. There is no entry-list case, and ties are coloured pink on both
    ''' rows as in ChangeKojinS.
    ''' </summary>
    Private Sub ChangeRelayS(stcPro As StcProgram)
        DGV.Columns.Clear()
        DGV.Font = New Font(DGV.Font.Name, 13)
        DGV.ColumnHeadersDefaultCellStyle.Font = New Font(DGV.Font.Name, 9)
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        DGV.Columns.Add("着順", "着順")
        DGV.Columns("着順").Width = 53
        DGV.Columns("着順").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("組", "組")
        DGV.Columns("組").Width = 45
        DGV.Columns("組").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DGV.Columns.Add("レーン", "ﾚｰﾝ")
        DGV.Columns("レーン").Width = 45
        DGV.Columns("レーン").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        If chkKamei.Checked Then
            DGV.Columns.Add("チーム名", "チーム名")
            DGV.Columns("チーム名").Width = 200
        Else
            DGV.Columns.Add("チーム名", "チーム名")
            DGV.Columns("チーム名").Width = 140
        End If

        DGV.Columns.Add("第１泳者", "第１泳者")
        DGV.Columns("第１泳者").Width = 120

        DGV.Columns.Add("第２泳者", "第２泳者")
        DGV.Columns("第２泳者").Width = 120

        DGV.Columns.Add("第３泳者", "第３泳者")
        DGV.Columns("第３泳者").Width = 120

        DGV.Columns.Add("第４泳者", "第４泳者")
        DGV.Columns("第４泳者").Width = 120

        DGV.Columns.Add("ゴールタイム", "ゴールタイム")
        DGV.Columns("ゴールタイム").Width = 85
        DGV.Columns("ゴールタイム").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV.Columns.Add("備考", "備考")
        DGV.Columns("備考").Width = 180

        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim dt_data As New DataTable
        dt_data.Columns.Add("競技番号")
        dt_data.Columns.Add("組")
        dt_data.Columns.Add("有効")
        dt_data.Columns.Add("水路")

        dt_data.Columns.Add("チーム名")
        dt_data.Columns.Add("第１泳者")
        dt_data.Columns.Add("第２泳者")
        dt_data.Columns.Add("第３泳者")
        dt_data.Columns.Add("第４泳者")

        dt_data.Columns.Add("第１カナ")
        dt_data.Columns.Add("第２カナ")
        dt_data.Columns.Add("第３カナ")
        dt_data.Columns.Add("第４カナ")

        dt_data.Columns.Add("ゴール")
        dt_data.Columns.Add("中間記録")
        dt_data.Columns.Add("新記録印刷マーク")
        dt_data.Columns.Add("棄権印刷マーク")
        dt_data.Columns.Add("中間新記録マーク")
        dt_data.Columns.Add("標準１")
        dt_data.Columns.Add("中間標準１")


        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"
        objConnection.Open()
        objCommand = objConnection.CreateCommand

        If chkKamei.Checked Then
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " チームマスター.チーム名, チームマスター.ヨミガナ," _
                & " 選手マスター_1.氏名 AS 第１泳者," _
                & " 選手マスター_2.氏名 AS 第２泳者," _
                & " 選手マスター_3.氏名 AS 第３泳者," _
                & " 選手マスター_4.氏名 AS 第４泳者," _
                & " 選手マスター_1.カナ AS 第１カナ," _
                & " 選手マスター_2.カナ AS 第２カナ," _
                & " 選手マスター_3.カナ AS 第３カナ," _
                & " 選手マスター_4.カナ AS 第４カナ," _
                & " 記録マスター.ゴール, 記録マスター.中間記録," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク," _
                & " 記録マスター.中間新記録マーク, 加盟団体.加盟団体名称," _
                & " 記録マスター.標準１, 記録マスター.中間標準１" _
                & " FROM ((プログラム INNER JOIN ((((記録マスター" _
                & " LEFT JOIN 選手マスター AS 選手マスター_1 ON 記録マスター.第１泳者 = 選手マスター_1.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_2 ON 記録マスター.第２泳者 = 選手マスター_2.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_3 ON 記録マスター.第３泳者 = 選手マスター_3.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_4 ON 記録マスター.第４泳者 = 選手マスター_4.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN チームマスター ON 記録マスター.選手番号 = チームマスター.チーム番号)" _
                & " INNER JOIN 加盟団体 ON チームマスター.加盟団体番号 = 加盟団体.加盟団体番号" _
                & " WHERE(((プログラム.競技番号) = " _
                & stcPro.Pnum _
                & ") And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組, 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC;"
        Else
            objCommand.CommandText =
                "SELECT プログラム.競技番号, 記録マスター.組," _
                & " 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') AS 有効," _
                & " チームマスター.チーム名, チームマスター.ヨミガナ," _
                & " 選手マスター_1.氏名 AS 第１泳者," _
                & " 選手マスター_2.氏名 AS 第２泳者," _
                & " 選手マスター_3.氏名 AS 第３泳者," _
                & " 選手マスター_4.氏名 AS 第４泳者," _
                & " 選手マスター_1.カナ AS 第１カナ," _
                & " 選手マスター_2.カナ AS 第２カナ," _
                & " 選手マスター_3.カナ AS 第３カナ," _
                & " 選手マスター_4.カナ AS 第４カナ," _
                & " 記録マスター.ゴール, 記録マスター.中間記録," _
                & " 記録マスター.新記録印刷マーク, 記録マスター.棄権印刷マーク," _
                & " 記録マスター.中間新記録マーク, 記録マスター.標準１, 記録マスター.中間標準１" _
                & " FROM (プログラム INNER JOIN ((((記録マスター" _
                & " LEFT JOIN 選手マスター AS 選手マスター_1 ON 記録マスター.第１泳者 = 選手マスター_1.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_2 ON 記録マスター.第２泳者 = 選手マスター_2.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_3 ON 記録マスター.第３泳者 = 選手マスター_3.選手番号)" _
                & " LEFT JOIN 選手マスター AS 選手マスター_4 ON 記録マスター.第４泳者 = 選手マスター_4.選手番号)" _
                & " ON プログラム.UID = 記録マスター.UID)" _
                & " INNER JOIN チームマスター ON 記録マスター.選手番号 = チームマスター.チーム番号" _
                & " WHERE(((プログラム.競技番号) = " _
                & stcPro.Pnum _
                & ") And ((記録マスター.水路)  < 20))" _
                & " ORDER BY 記録マスター.組, 記録マスター.水路," _
                & " IIf([棄権印刷マーク]='' And [ゴール]<>'' And Not IsNull([ゴール]),'○','×') DESC;"
        End If
        objReader = objCommand.ExecuteReader()
        Dim dr As DataRow
        Do Until objReader.Read() = False
            dr = dt_data.NewRow()
            dr("競技番号") = objReader.Item("競技番号")
            dr("組") = objReader.Item("組")
            dr("有効") = objReader.Item("有効")
            If CheckZero(stcPro) Then
                dr("水路") = objReader.Item("水路") - 1
            Else
                dr("水路") = objReader.Item("水路")
            End If
            If chkKamei.Checked Then
                dr("チーム名") = objReader.Item("加盟団体名称").ToString.Trim & "・" &
                    objReader.Item("チーム名").ToString.Trim
            Else
                dr("チーム名") = objReader.Item("チーム名").ToString.Trim()
            End If
            If chkYomi.Checked Then
                dr("チーム名") = dr("チーム名") & vbCrLf & objReader.Item("ヨミガナ").ToString.Trim
            End If

            dr("第１泳者") = objReader.Item("第１泳者").ToString.Trim()
            dr("第２泳者") = objReader.Item("第２泳者").ToString.Trim()
            dr("第３泳者") = objReader.Item("第３泳者").ToString.Trim()
            dr("第４泳者") = objReader.Item("第４泳者").ToString.Trim()
            dr("第１カナ") = objReader.Item("第１カナ").ToString.Trim()
            dr("第２カナ") = objReader.Item("第２カナ").ToString.Trim()
            dr("第３カナ") = objReader.Item("第３カナ").ToString.Trim()
            dr("第４カナ") = objReader.Item("第４カナ").ToString.Trim()
            dr("ゴール") = objReader.Item("ゴール")
            dr("中間記録") = objReader.Item("中間記録")
            dr("新記録印刷マーク") = objReader.Item("新記録印刷マーク").ToString.Trim
            dr("棄権印刷マーク") = objReader.Item("棄権印刷マーク").ToString.Trim
            dr("中間新記録マーク") = objReader.Item("中間新記録マーク").ToString.Trim
            dr("標準１") = objReader.Item("標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dr("中間標準１") = objReader.Item("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim
            dt_data.Rows.Add(dr)
        Loop
        Dim dv As New DataView(dt_data)
        dv.Sort = "有効 desc ,ゴール,棄権印刷マーク"
        Dim prevGoalTime As String = ""
        Dim assignRank As Integer = 1
        Dim sameRank As Integer = 0
        Dim PrevPJuni As String = "*****"
        Dim ir As Integer = 0
        For Each drv As DataRowView In dv
            If prevGoalTime = "" Then
                prevGoalTime = drv("ゴール").ToString
            End If
            If prevGoalTime <> drv("ゴール").ToString Then
                prevGoalTime = drv("ゴール").ToString
                assignRank = assignRank + sameRank
                sameRank = 1
            Else
                sameRank += 1
            End If

            Dim objRow As New DataGridViewRow()
            objRow.CreateCells(DGV)
            With objRow
                If drv("有効") = "○" Then
                    .Cells(0).Value = "【" & assignRank.ToString & "】"
                    If .Cells(0).Value = PrevPJuni Then
                        .Cells(0).Style.BackColor = Color.Pink
                        DGV.Rows(ir - 1).Cells(0).Style.BackColor = Color.Pink
                    Else
                        .Cells(0).Style.BackColor = Color.FromArgb(249, 201, 93)
                    End If
                    PrevPJuni = .Cells(0).Value
                End If
                ' Every cell index here is one higher than in ChangeRelay, because of the 組 column
                ' at 1.
                .Cells(1).Value = drv("組").ToString.Trim()
                .Cells(2).Value = drv("水路").ToString.Trim()
                .Cells(3).Value = drv("チーム名").ToString.Trim()
                .Cells(4).Value = drv("第１泳者").ToString.Trim & vbCrLf & drv("第１カナ").ToString.Trim()
                .Cells(5).Value = drv("第２泳者").ToString.Trim & vbCrLf & drv("第２カナ").ToString.Trim()
                .Cells(6).Value = drv("第３泳者").ToString.Trim & vbCrLf & drv("第３カナ").ToString.Trim()
                .Cells(7).Value = drv("第４泳者").ToString.Trim & vbCrLf & drv("第４カナ").ToString.Trim()
                .Cells(8).Value = drv("ゴール").ToString.Trim.PadLeft(8) &
                                        vbCrLf & "(" &
                                         drv("中間記録").ToString.Trim.PadLeft(7) & ")"
                Dim strStd1 As String = drv("標準１").ToString.PadRight(10).Substring(0, 6).Trim
                Dim strChuuStd1 As String = drv("中間標準１").ToString.PadRight(10).Substring(0, 6).Trim

                Dim strStd1_X As String
                If strStd1.Length <> 0 Then
                    strStd1_X = String.Format("《{0}》", strStd1)
                Else
                    strStd1_X = ""
                End If
                Dim strChuuStd1_X As String
                If strChuuStd1.Length <> 0 Then
                    strChuuStd1_X = String.Format("《{0}》", strChuuStd1)
                Else
                    strChuuStd1_X = ""
                End If
                Dim strShinki As String = ""
                If Len(drv("中間新記録マーク").ToString.Trim()) > 0 Then
                    strShinki = drv("新記録印刷マーク").ToString.Trim() & strStd1_X &
                            "【" & drv("中間新記録マーク").ToString.Trim() & strChuuStd1_X & "】"
                Else
                    strShinki = drv("新記録印刷マーク").ToString.Trim() & strStd1_X &
                      drv("棄権印刷マーク").ToString.Trim()
                End If
                .Cells(9).Value = strShinki
            End With
            objRow.Height = RowHeight
            DGV.Rows.Add(objRow)
            ir += 1
        Next
        objConnection.Close()
        objConnection.Dispose()

        NameCheckR()

    End Sub
    ''' <summary>
    ''' Speaks two fixed phrases through SAPI's SpVoice. It first switches to the installed voice
    ''' whose Name attribute matches the given value, if there is one, and otherwise keeps the
    ''' default voice. Speak is called with default flags, so it is synchronous and the form waits
    ''' until both phrases have been spoken.
    ''' </summary>
    Private Sub BtnEmergency_Click(sender As Object, e As EventArgs) Handles btnEmergency.Click
        Dim st As New SpeechLib.SpVoice
        For Each oToken As ISpeechObjectToken In st.GetVoices
            If oToken.GetAttribute("Name") = "LH Naoko" Then
                st.Voice = oToken
                Exit For
            End If
        Next
        st.Speak("読み上げ機能をつけるよていのため、あないらーずとしました")
        st.Speak("時間ができたらつけてみます")
        btn次競技.Focus()

    End Sub

    ''' <summary>
    ''' Reloads the selected heat from the database and shows it in the heat view.
    ''' </summary>
    Private Sub Btn再読込み_Click(sender As Object, e As EventArgs) Handles btn再読込み.Click
        ChangeStart(False)
        btn次競技.Focus()
    End Sub

    ''' <summary>
    ''' Unchecking CbxCombine first means the event view never shows a combined race; ToggleButton
    ''' then switches the view.
    ''' </summary>
    Private Sub Btn種目別競技結果_Click(sender As Object, e As EventArgs) Handles btn種目別競技結果.Click
        CbxCombine.Checked = False
        ToggleButton()
        btn次競技.Focus()
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick
        btn次競技.Focus()
    End Sub

    Private Sub MainForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    End Sub
    Private Sub AllowKey(e As KeyEventArgs)

    End Sub
    ''' <summary>
    ''' Picks the view from the button text that ChangeStart sets. If the text offers the event
    ''' view, the event view is drawn; any other text gives the heat view.
    ''' </summary>
    Private Sub ToggleButton()
        If btn種目別競技結果.Text = "種目別競技結果に変更" & Chr(13) & Chr(10) & "(&C)" Then
            CbxCombine.Checked = False
            ChangeStart(True)
        Else
            ChangeStart(False)
        End If
    End Sub
    Private Sub BtnShinkiroku_Click(sender As Object, e As EventArgs) Handles btnShinkiroku.Click
        Dim childForm1 As New ShinKiroku
        childForm1.ShowDialog(Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim childForm1 As New Attention
        childForm1.ShowDialog()

    End Sub
    ''' <summary>
    ''' Lane counts per round. NoOfLane picks one of them from 予決, while SetCenterEP and DrawArrow
    ''' use whichever ChangeStart copied into intNoOfKesyouRane.
    ''' </summary>
    Dim intNoOfFinal As Integer
    Dim intNoOfYosen As Integer
    Dim intNoOfTime As Integer

    ''' <summary>
    ''' True when 大会設定 has ゼロコース使用 set. Together with a 10-lane round, it switches lane numbering to
    ''' 0 to 9 (CheckZero) and selects the zero-lane orders in SetCenterEP.
    ''' </summary>
    Dim blnZero As Boolean = False
    ''' <summary>
    ''' The largest lane count of any round. Only PaddingSet uses it, and the default applies until
    ''' MainForm_Load sets it.
    ''' </summary>
    Dim intNoOfRace As Integer = 10
    ''' <summary>
    ''' Maps 予決 to a lane count: 予選 and タイム決勝 have their own counts, and every other value, Ｂ決勝
    ''' included, uses the final count.
    ''' </summary>
    Private Function NoOfLane(stcpro As StcProgram) As Integer
        Dim strYoketu = stcpro.Yoketu
        If strYoketu = "予選" Then
            Return intNoOfYosen
        ElseIf strYoketu = "タイム決勝" Then
            Return intNoOfTime
        ElseIf strYoketu = "決勝" Then
            Return intNoOfFinal
        ElseIf strYoketu = "Ｂ決勝" Then
            Return intNoOfFinal
        Else
            Return intNoOfFinal
        End If
    End Function
    ''' <summary>
    ''' True only for a 10-lane round with the zero lane enabled. Each grid builder then subtracts 1
    ''' from the stored lanes, so stored lane 1 shows as 0.
    ''' </summary>
    Private Function CheckZero(stcpro As StcProgram) As Boolean
        Dim bln As Boolean = False
        If NoOfLane(stcpro) = 10 And blnZero = True Then
            bln = True
        End If
        Return bln
    End Function

    Private Sub DGV_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentDoubleClick
    End Sub
    ''' <summary>
    ''' Position in CenterEP's lane order. Only its value Mod the lane count is used, and
    ''' ChangeStart and CbxCenter_CheckedChanged set it to -1 before a fresh walk.
    ''' </summary>
    Dim intArrowIndex As Integer = 0
    Dim intNoOfKesyouRane As Integer
    Private Sub ButtonRA_Click(sender As Object, e As EventArgs) Handles ButtonRA.Click
        DrawArrow(1)
    End Sub

    Private Sub ButtonLA_Click(sender As Object, e As EventArgs) Handles ButtonLA.Click
        DrawArrow(-1)
    End Sub
    ''' <summary>
    ''' Steps s places (1 or -1) through the CenterEP order and selects the grid row whose レーン
    ''' equals that lane. Example: 8 lanes in centre order, index moving from 6 to 7, gives
    ''' CenterEP(7) = 4, so the row showing lane 4 is selected. A lane whose row has nothing in
    ''' column 2 is skipped by calling itself again with the same step. It returns without selecting
    ''' when no row has the lane or no row has any entrant.
    ''' </summary>
    Private Sub DrawArrow(s As Integer)
        Dim blnTeam As Boolean = DGV.Columns.Contains("チーム名")

        intArrowIndex += s
        ' Walking left from 0 wraps around: -1 + 8 = 7 for 8 lanes. Forward steps are wrapped by
        ' the Mod below.
        If intArrowIndex < 0 Then
            intArrowIndex += intNoOfKesyouRane
        End If
        Dim i As Integer = intArrowIndex Mod intNoOfKesyouRane
        Try
            rowindex = 999
            Dim lanefound As Boolean = False
            Dim ObjectFound As Boolean = False
            ' The loop runs over every row, so the last row with a matching lane wins. ObjectFound
            ' becomes True if any row holds a team or swimmer name, not only the matching row.
            For ir As Integer = 0 To DGV.Rows.Count - 1
                Try
                    ' A lane cell that is empty or not a number throws in CInt and is skipped.
                    If CInt(DGV.Rows.Item(ir).Cells("レーン").Value.ToString) = CenterEP(i) Then
                        rowindex = ir
                        lanefound = True
                    End If
                Catch oExec As Exception

                End Try

                Try
                    If blnTeam Then
                        If Not IsNothing(DGV.Rows(ir).Cells("チーム名").Value) Then
                            ObjectFound = True
                        End If
                    Else
                        If Not IsNothing(DGV.Rows(ir).Cells("氏名").Value) Then
                            ObjectFound = True
                        End If
                    End If
                Catch oExec As Exception

                End Try
            Next
            If rowindex = 999 Then Exit Sub
            If Not lanefound Then Exit Sub
            If Not ObjectFound Then Exit Sub

            If IsNothing(DGV.Rows(rowindex).Cells(2).Value) Then
                DrawArrow(s)
            End If
            ' Mono's grid keeps earlier rows selected even with MultiSelect off, so the selection is
            ' cleared first and only the current lane is highlighted.
            DGV.ClearSelection()
            DGV.Rows(rowindex).Selected = True
        Catch oExec As Exception
            ' Any failure above moves the walk on to the next lane in the same direction.
            DrawArrow(s)
        End Try
    End Sub
    ''' <summary>
    ''' Lane order for the arrow walk, in indexes 0 to 9, filled by SetCenterEP.
    ''' </summary>
    Dim CenterEP(9) As Integer
    Dim colorOld As Color
    ''' <summary>
    ''' The row DrawArrow selects; 999 means no lane was found during a walk.
    ''' </summary>
    Dim rowindex As Integer = 99
    ''' <summary>
    ''' Switching between centre order and plain order refills CenterEP and restarts the walk at its
    ''' first lane.
    ''' </summary>
    Private Sub CbxCenter_CheckedChanged(sender As Object, e As EventArgs) Handles CbxCenter.CheckedChanged
        Dim cPro As ProCmb
        Dim stcPro As StcProgram
        cPro = cmbPro.SelectedItem
        stcPro = cPro.Stc

        SetCenterEP()
        intArrowIndex = -1
        DrawArrow(1)

    End Sub

    ''' <summary>
    ''' Cycles the monitor through four states in turn: hidden, then shown as a sizable window owned
    ''' by this form with TimerSub running, then borderless at the screen's top-left, then closed
    ''' with TimerSub stopped. A FormBorderStyle of 0 is None, which marks the borderless state.
    ''' </summary>
    Private Sub BtnVScreen_Click(sender As Object, e As EventArgs) Handles BtnVScreen.Click
        If MiniMonitor.FormBorderStyle = 0 Then
            MiniMonitor.Close()
            TimerSub.Enabled = False
        Else
            If MiniMonitor.Visible = False Then
                MiniMonitor.WindowState = FormWindowState.Normal
                MiniMonitor.FormBorderStyle = FormBorderStyle.Sizable
                ' Showing the monitor with Me as owner puts it in OwnedForms, so
                ' MainForm_FormClosed closes it along with this form.
                MiniMonitor.Show(Me)
                TimerSub.Enabled = True
                ' BtnKill's text tells whether the grid was hidden; a visible grid gets
                ' DGVFontName at the saved font size.
                If BtnKill.Text = "競-表" Then
                    MiniMonitor.DgvVScreen.Visible = False
                Else
                    MiniMonitor.DgvVScreen.DefaultCellStyle.Font = New Font(DGVFontName, My.Settings.FontSize)
                    MiniMonitor.DgvVScreen.Visible = True
                End If

            Else
                MiniMonitor.FormBorderStyle = FormBorderStyle.None
                MiniMonitor.Location = New Point(0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the monitor grid from DGV when BlnMonitorChange is set, then clears the flag, so
    ''' each heat-view redraw is copied once. The copy works like ChangeStart's event-view copy (no
    ''' しめい column, swimmer prefixes, ◆ removed, 所属 in parentheses). Unlike that copy, it takes
    ''' every row, paints empty cells in the grid colour, applies the divider height, and shows or
    ''' hides the swimmer columns by Order_Visible.
    ''' </summary>
    Private Sub TimerSub_Tick(sender As Object, e As EventArgs) Handles TimerSub.Tick
        Dim ColumnShimei As Integer = 99
        If Not BlnMonitorChange Then Exit Sub
        MiniMonitor.DgvVScreen.Rows.Clear()
        MiniMonitor.DgvVScreen.Columns.Clear()
        MiniMonitor.DgvVScreen.AlternatingRowsDefaultCellStyle.BackColor = DGV.AlternatingRowsDefaultCellStyle.BackColor
        Dim ik As Integer
        For ik = 0 To DGV.Columns.Count - 1
            If DGV.Columns(ik).HeaderText = "しめい" Then
                ColumnShimei = ik
            Else
                MiniMonitor.DgvVScreen.Columns.Add(CloneColumn(DGV.Columns(ik)))
            End If
        Next
        Dim iNo As Integer
        For iRowCnt = 0 To DGV.Rows.Count - 1
            MiniMonitor.DgvVScreen.Rows.Add()
            iNo = 0
            For colCnt = 0 To DGV.Columns.Count - 1
                iNo = colCnt
                If colCnt = ColumnShimei Then Continue For
                If colCnt > ColumnShimei Then
                    iNo = colCnt - 1
                End If

                If IsNothing(DGV.Rows(iRowCnt).Cells(colCnt).Value) = False Then

                    Dim lbl As String = DGV.Rows(iRowCnt).Cells(colCnt).Value.ToString
                    If DGV.Columns(colCnt).HeaderText.Contains("泳者") Then
                        Dim f As Integer = DGV.Rows(iRowCnt).Cells(colCnt).Value.ToString.IndexOf(vbCrLf)
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value = StrConv(DGV.Columns(colCnt).HeaderText.Substring(1, 1), VbStrConv.Narrow, 0) & "." & lbl.Substring(0, f)
                    Else
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value = lbl.Replace("◆", "")
                    End If
                    If DGV.Columns(colCnt).HeaderText.Contains("所属") Then     'Add 2018.02.27
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value =
                                    String.Format("（{0}）", MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value)
                    End If
                    If DGV.Columns(colCnt).HeaderText.Contains("備考") Then
                        If lbl.Contains("失格") Then                       'Add 2018.02.27
                            ' How 失格 is handled depends on the stage. With an empty or missing
                            ' placing in the monitor's first row (the entry list), the 備考 cell
                            ' itself is blanked; otherwise the goal time to its left is blanked.
                            If MiniMonitor.DgvVScreen.Rows(0).Cells(0).Value = "" Then
                                MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value = ""
                            Else
                                MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 1).Value = ""
                            End If
                        End If
                    End If
                End If
                ' Empty cells take the same green as the monitor's GridColor, while filled cells
                ' take the colours of the matching DGV cell.
                If CStr(MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value) = "" Then
                    MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Style.BackColor =
                     Color.FromArgb(0, 255, 0)
                Else
                    MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Style.BackColor =
                        DGV.Rows(iRowCnt).Cells(colCnt).Style.BackColor
                    MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Style.ForeColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.ForeColor
                    ' A 棄権 row also passes its colours to the two cells left of 備考.
                    If CStr(MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo).Value) = "棄権" Then
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 1).Style.BackColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.BackColor
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 1).Style.ForeColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.ForeColor
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 2).Style.BackColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.BackColor
                        MiniMonitor.DgvVScreen.Rows(iRowCnt).Cells(iNo - 2).Style.ForeColor =
                            DGV.Rows(iRowCnt).Cells(colCnt).Style.ForeColor


                    End If

                End If
                If My.Settings.BorderHeight > 0 Then
                    MiniMonitor.DgvVScreen.Rows(iRowCnt).DividerHeight = My.Settings.BorderHeight
                End If
                ' Swimmer columns follow Order_Visible, which BtnOrder toggles.
                If DGV.Columns(colCnt).HeaderText.EndsWith("泳者") Then
                    MiniMonitor.DgvVScreen.Columns(iNo).Visible = My.Settings.Order_Visible
                End If
            Next
        Next
        MiniMonitor.DgvVScreen.ClearSelection()
        FitRows(MiniMonitor.DgvVScreen)
        BlnMonitorChange = False
    End Sub
    ''' <summary>
    ''' True at start, and raised by ChangeStart in the heat view. TimerSub_Tick copies DGV to the
    ''' monitor only while it is True and then clears it, and the event view's slide-in stops as
    ''' soon as it turns True.
    ''' </summary>
    Public BlnMonitorChange As Boolean = True
    ''' <summary>
    ''' Font family the monitor grid gets when BtnVScreen shows it.
    ''' </summary>
    Public DGVFontName As String = "游ゴシック"
    ''' <summary>
    ''' After the settings dialog closes, the heat view is redrawn and the monitor's grid colour is
    ''' set back to green.
    ''' </summary>
    Private Sub MMSetting_Click(sender As Object, e As EventArgs) Handles MMSetting.Click
        Dim childForm1 As New MMSetting
        childForm1.ShowDialog()
        ChangeStart(False)
        MiniMonitor.DgvVScreen.GridColor = Color.FromArgb(0, 255, 0)

    End Sub

    ''' <summary>
    ''' Toggles the monitor grid. The text reads 競-表 while the grid is hidden and 競-消 while it is
    ''' shown, and BtnVScreen reads it when showing the monitor.
    ''' </summary>
    Private Sub BtnKill_Click(sender As Object, e As EventArgs) Handles BtnKill.Click
        MiniMonitor.DgvVScreen.Visible = Not MiniMonitor.DgvVScreen.Visible
        If MiniMonitor.DgvVScreen.Visible Then
            BtnKill.Text = "競-消"
        Else
            BtnKill.Text = "競-表"
        End If
    End Sub

    ''' <summary>
    ''' Polls the results file while a heat's entry list is shown. It counts the heat's records that
    ''' have no goal, a 事由入力ステータス of 0 and a 選手番号 above 0. When that count is zero, every entrant
    ''' has either a goal or a nonzero 事由入力ステータス, so polling stops and the heat is redrawn with
    ''' placings.
    ''' </summary>
    Private Sub TmrRT_Tick(sender As Object, e As EventArgs) Handles TmrRT.Tick
        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim SelectPro As ProCmb
        Dim stcPro As StcProgram
        Dim strCnt As Object

        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"
        Try
            objConnection.Open()
            Try
                objCommand = objConnection.CreateCommand
            Catch ex As Exception
                objCommand = objConnection.CreateCommand
            End Try
            SelectPro = cmbPro.SelectedItem
            stcPro = SelectPro.Stc
            objCommand.CommandText =
                        String.Format("SELECT COUNT(*)
                    FROM 記録マスター INNER JOIN プログラム ON 記録マスター.UID = プログラム.UID
                    WHERE プログラム.競技番号 = {0} 
                    AND 記録マスター.組 = {1} AND 事由入力ステータス = 0 AND 選手番号 >0 AND (ゴール is null OR ゴール='')", stcPro.Pnum, stcPro.Kumi)
            strCnt = objCommand.ExecuteScalar()
        Catch ex As Exception
            ' The file can't be read this second (the results system holds or replaces it). The
            ' next tick tries again.
            Exit Sub
        Finally
            objConnection.Close()
        End Try
        ' strCnt holds the COUNT(*) result, and this comparison runs only after the query has
        ' succeeded.
        If strCnt = 0 Then
            TmrRT.Enabled = False
            ChangeStart(False)
        End If
    End Sub

    Private Sub GetRealTime(stcPro As StcProgram)
        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" _
            & ";Data Source=" & My.Settings.ResultDataFileName & ";Persist Security Info=False"

        objConnection.Open()
        objCommand = objConnection.CreateCommand

        If cmbPro.DroppedDown Then Exit Sub

        objCommand.CommandText =
                            String.Format("select *
                            from 記録マスター
                            inner join プログラム on 記録.UID = プログラム.UID
                            where プログラム.競技番号 = {0} and 記録マスター.組 = {1} and 記録マスター.水路 < 20
                            order by 記録マスター.水路", stcPro.Pnum, stcPro.Kumi)
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(objCommand)
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        Dim iLane As Integer
        For Each r As DataRow In dt.Rows
            iLane = r.Item("水路") - 1
            If r.Item("事由入力ステータス") > 0 Or r.Item("選手番号") = 0 Then
                DGV.Rows.Item(iLane).Cells("Status").Value = ""
                DGV.Rows.Item(iLane).Cells("備考").Value = r.Item("棄権印刷マーク").ToString.Trim
                DGV.Rows.Item(iLane).Cells("タイム").Value = ""
            Else
                DGV.Rows.Item(iLane).DefaultCellStyle.BackColor = Color.Empty
                DGV.ClearSelection()
                If r.Item("ゴール").ToString.Trim = "" Then
                Else
                    If r.Item("棄権印刷マーク").ToString.Trim = "" Then
                        DGV.Rows.Item(iLane).Cells("Status").Value = "Goal "
                        DGV.Rows.Item(iLane).Cells("タイム").Value = r.Item("ゴール").ToString.PadLeft(8)
                        DGV.Rows.Item(iLane).Cells("Status").Style.BackColor = Color.DarkGreen
                        DGV.Rows.Item(iLane).Cells("status").Style.ForeColor = Color.White
                    Else
                        DGV.Rows.Item(iLane).Cells("タイム").Value = ""    'タイムは棄権の場合、空白とする　20171013
                    End If
                    Dim LbItoku As String = r.Item("棄権印刷マーク").ToString.Trim & r.Item("新記録印刷マーク").ToString.Trim & r.Item("標準１").ToString.Trim
                    If Not LbItoku.Contains("失格") Then
                        DGV.Rows.Item(iLane).Cells("備考").Value = LbItoku
                    End If

                End If
                If DGV.Rows.Item(iLane).Cells("備考").Value.ToString.Contains("棄権") Then
                    DGV.Rows.Item(iLane).DefaultCellStyle.BackColor = Color.Yellow
                End If
            End If
        Next


        objConnection.Close()
        BlnMonitorChange = True
    End Sub
    ''' <summary>
    ''' Changing either name option redraws the heat view, because both options change what the
    ''' builders put into 所属 or チーム名.
    ''' </summary>
    Private Sub ChkKamei_CheckedChanged(sender As Object, e As EventArgs) Handles chkKamei.CheckedChanged
        ChangeStart(False)
    End Sub

    Private Sub ChkYomi_CheckedChanged(sender As Object, e As EventArgs) Handles chkYomi.CheckedChanged
        ChangeStart(False)
    End Sub

    ''' <summary>
    ''' Flips the saved swimmer-column visibility and redraws; the monitor picks up the change on
    ''' TimerSub's next tick.
    ''' </summary>
    Private Sub BtnOrder_Click(sender As Object, e As EventArgs) Handles BtnOrder.Click
        My.Settings.Order_Visible = Not My.Settings.Order_Visible
        If My.Settings.Order_Visible Then
            BtnOrder.Text = "O-消"
        Else
            BtnOrder.Text = "O-表"
        End If
        ChangeStart(False)
    End Sub
    ''' <summary>
    ''' The padding depends on DGV.Height, so a resize recomputes it and refits the rows.
    ''' </summary>
    Private Sub MainForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        PaddingSet()
        FitRows(DGV)
    End Sub

    ''' <summary>
    ''' Switching combined-race mode redraws the heat view only when chkStart is checked.
    ''' </summary>
    Private Sub CbxCombine_CheckedChanged(sender As Object, e As EventArgs) Handles CbxCombine.CheckedChanged
        If chkStart.Checked = True Then
            ChangeStart(False)
        End If

    End Sub

End Class
