' Lists the new and tied records in the results database in one grid, and shows in a second grid
' how often each mark name occurs. ShinKirokuKakunin reads whether the meet uses classes and
' builds the list table one column at a time; AddBoundColumn, attached to the table's column
' collection, gives the bound grid a matching column. It then reads the qualifying results and
' adds up to two rows per result, one for the final time and one for the split. KName and TName
' look up names, each opening its own connection per call.
Option Compare Text

Imports System.Data.OleDb

Public Class ShinKiroku
    Private Sub btnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub

    Private Sub ShinKiroku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both grids are built once, when the form is loaded.
        Call ShinKirokuKakunin()
    End Sub

    Private Sub ShinKirokuKakunin()
        Dim DBFullName As String

        ' The same database file is opened here and again by every KName or TName call made while
        ' the result reader is open.
        DBFullName = My.Settings.ResultDataFileName

        Dim Dt As New DataTable
        dgvIchiran.DataSource = Dt
        ' The handler is attached before any column is added, so after each Dt.Columns.Add the
        ' grid already holds that column when the next lines set its width and alignment.
        AddHandler Dt.Columns.CollectionChanged, Sub(sender, e) AddBoundColumn(dgvIchiran, e)

        Dim r As DataRow
        Dim ClassGaru As Boolean
        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBFullName _
                                       & ";Persist Security Info=False"
        Cn.Open()
        Cm = Cn.CreateCommand

        'クラス分けの有無を取得
        Cm.CommandText = "SELECT 大会設定.クラス分け FROM 大会設定;"

        Dim Dr As OleDbDataReader = Cm.ExecuteReader

        Dr.Read()
        ' Only the first row of 大会設定 is read, and its クラス分け flag decides whether the クラス column
        ' and the class join are used.
        If CBool(Dr("クラス分け")) Then
            ClassGaru = True
        Else
            ClassGaru = False
        End If
        Dr.Close()

        ' With the grid emptied, grid column indices follow the order in which table columns are
        ' added below.
        dgvIchiran.Columns.Clear()

        Dim Col As Integer

        ' Col holds the grid index of the next column to format: with classes 性別 is at index 1,
        ' without them at index 0.
        Col = 0
        If ClassGaru Then
            Dt.Columns.Add("クラス")
            dgvIchiran.Columns(Col).Width = 80
            dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Col += 1
        End If

        Dt.Columns.Add("性別")
        dgvIchiran.Columns(Col).Width = 54
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col += 1

        Dt.Columns.Add("距離")
        dgvIchiran.Columns(Col).Width = 54
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Col += 1

        Dt.Columns.Add("種目")
        dgvIchiran.Columns(Col).Width = 70
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col += 1

        Dt.Columns.Add("予決")
        dgvIchiran.Columns(Col).Width = 60
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.TopCenter
        Col += 1

        Dt.Columns.Add("樹立者")
        dgvIchiran.Columns(Col).Width = 80
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col += 1

        Dt.Columns.Add("名称")
        dgvIchiran.Columns(Col).Width = 60
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col += 1

        Dt.Columns.Add("記録")
        dgvIchiran.Columns(Col).Width = 54
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Col += 1

        Dt.Columns.Add("備考")
        dgvIchiran.Columns(Col).Width = 60
        dgvIchiran.Columns(Col).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col += 1

        ' Both queries keep results whose 事由入力ステータス is 0 and whose final or split mark contains 新
        ' or ﾀｲ. The class version only adds the クラス join and クラス名称.
        If ClassGaru Then
            Cm.CommandText = "SELECT クラス.クラス名称, プログラム.種目, プログラム.距離, プログラム.性別, プログラム.予決, " _
                        & "記録マスター.選手番号, 記録マスター.第１泳者, 記録マスター.ゴール, 記録マスター.中間記録, " _
                        & "記録マスター.新記録印刷マーク, 記録マスター.中間新記録マーク " _
                        & "FROM クラス INNER JOIN (記録マスター INNER JOIN プログラム ON 記録マスター.UID = プログラム.UID) " _
                        & "ON クラス.番号 = プログラム.クラス番号 " _
                        & "WHERE (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.新記録印刷マーク) Like '%新%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.中間新記録マーク) Like '%新%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.新記録印刷マーク) Like '%ﾀｲ%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.中間新記録マーク) Like '%ﾀｲ%'));"
        Else
            Cm.CommandText = "SELECT プログラム.種目, プログラム.距離, プログラム.性別, プログラム.予決, " _
                        & "記録マスター.選手番号, 記録マスター.第１泳者, 記録マスター.ゴール, 記録マスター.中間記録, " _
                        & "記録マスター.新記録印刷マーク, 記録マスター.中間新記録マーク " _
                        & "FROM 記録マスター INNER JOIN プログラム ON 記録マスター.UID = プログラム.UID " _
                        & "WHERE (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.新記録印刷マーク) Like '%新%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.中間新記録マーク) Like '%新%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.新記録印刷マーク) Like '%ﾀｲ%')) " _
                        & "OR (((記録マスター.事由入力ステータス)=0) " _
                        & "AND ((記録マスター.中間新記録マーク) Like '%ﾀｲ%'));"

        End If
        Dr = Cm.ExecuteReader

        Dim 被ったマーク名, 種目 As String
        Dim 中間被ったマーク名 As String

        With Dr
            Do While .Read
                '名称欄に何も無ければ処理しない
                被ったマーク名 = .Item("新記録印刷マーク").ToString.Trim

                ' A result chosen only for its split mark has an empty 新記録印刷マーク and gets no
                ' final-time row.
                If 被ったマーク名.Length > 0 Then
                    種目 = .Item("種目").ToString

                    r = Dt.NewRow

                    If ClassGaru Then
                        r("クラス") = .Item("クラス名称").ToString
                    End If

                    ' A 性別 of 1 is shown as 男子, and any other value as 女子.
                    If .Item("性別") = 1 Then
                        r("性別") = "男子"
                    Else
                        r("性別") = "女子"
                    End If
                    r("距離") = .Item("距離").ToString
                    r("種目") = .Item("種目").ToString
                    r("予決") = .Item("予決").ToString

                    ' For events whose name contains リレー, 選手番号 is looked up as a team number
                    ' through TName; other events look it up as a swimmer through KName.
                    If 種目.Contains("リレー") Then
                        r("樹立者") = TName(.Item("選手番号"))
                    Else
                        r("樹立者") = KName(.Item("選手番号"))
                    End If

                    r("名称") = .Item("新記録印刷マーク").ToString.Trim
                    r("記録") = .Item("ゴール").ToString

                    Dt.Rows.Add(r)
                End If

                ' A new row is made for the split whether or not it is needed; it is added only
                ' when 中間新記録マーク is not blank.
                r = Dt.NewRow
                '同様に中間新記録をチェック　一種目で１行のつもり

                中間被ったマーク名 = .Item("中間新記録マーク").ToString.Trim

                If 中間被ったマーク名.Length > 0 Then
                    種目 = .Item("種目").ToString

                    If ClassGaru Then
                        r("クラス") = .Item("クラス名称").ToString
                    End If

                    If .Item("性別") = 1 Then
                        r("性別") = "男子"
                    Else
                        r("性別") = "女子"
                    End If

                    ' The split distance comes from the race distance, so a 400m race shows "
                    ' 100m". Any distance not listed leaves 距離 empty in this row.
                    Select Case .Item("距離").ToString.Trim
                        Case "200m"
                            r("距離") = "  50m"
                        Case "400m"
                            r("距離") = " 100m"
                        Case "800m"
                            r("距離") = " 200m"
                        Case "1500m"
                            r("距離") = " 800m"
                    End Select

                    ' Medley relays and relays show the first swimmer's leg as 背泳ぎ or 自由形, with 備考
                    ' set to 第１泳者. Individual 自由形 shows its intermediate time. Other events leave
                    ' 種目, 備考 and 樹立者 empty.
                    Select Case .Item("種目").ToString
                        Case "メドレーリレー"
                            r("種目") = "背泳ぎ"
                            r("備考") = "第１泳者"
                            r("樹立者") = KName(.Item("第１泳者"))
                        Case "リレー"
                            r("種目") = "自由形"
                            r("備考") = "第１泳者"
                            r("樹立者") = KName(.Item("第１泳者"))
                        Case "自由形"
                            r("種目") = "自由形"
                            r("備考") = "中間記録"
                            r("樹立者") = KName(.Item("選手番号"))
                    End Select

                    r("予決") = .Item("予決").ToString

                    r("名称") = .Item("中間新記録マーク").ToString.Trim
                    r("記録") = .Item("中間記録").ToString

                    Dt.Rows.Add(r)
                End If
            Loop
        End With
        Dr.Close()

        Cn.Close()


        ' The count table is filled only after the reader and connection are closed, from the
        ' finished list rows.
        Dim hsh As New Hashtable
        Dim SumDT As New DataTable
        dgvKirokuCount.DataSource = SumDT
        AddHandler SumDT.Columns.CollectionChanged, Sub(sender, e) AddBoundColumn(dgvKirokuCount, e)

        SumDT.Columns.Add("名称")
        dgvKirokuCount.Columns(0).Width = 60
        dgvKirokuCount.Columns(0).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        SumDT.Columns.Add("個数")
        dgvKirokuCount.Columns(1).Width = 60
        dgvKirokuCount.Columns(1).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight


        ' A 名称 can hold several marks separated by spaces, and each non-blank piece counts once,
        ' so a 名称 of "新 ﾀｲ" adds one to 新 and one to ﾀｲ.
        For Each Row As DataRow In Dt.Rows
            For Each Ky As String In Split(Row("名称"), " ")

                If Ky.Trim.Length > 0 Then
                    ' A key not yet in the Hashtable reads as Nothing, which late-bound addition
                    ' treats as zero, so the first time a key appears it is stored as 1.
                    hsh(Ky) += 1
                End If

            Next
        Next

        ' A Hashtable has no defined key order, so the count rows are not sorted by name or by
        ' count.
        For Each GetKey As String In hsh.Keys
            Dim NewRow As DataRow = SumDT.NewRow
            NewRow("名称") = GetKey
            ' The count is shown with the suffix 個, so 3 becomes "3個".
            NewRow("個数") = hsh(GetKey) & "個"
            SumDT.Rows.Add(NewRow)
        Next

    End Sub

    ''' <summary>
    ''' Gives a bound grid a column for each column added to its table, as the DataGridView does on
    ''' Windows. Mono's DataGridView leaves the added column out, so there the column is added here
    ''' and the grid bound again, which keeps the columns it has.
    ''' </summary>
    Private Sub AddBoundColumn(grid As DataGridView, e As ComponentModel.CollectionChangeEventArgs)
        Dim column As DataColumn = e.Element
        ' Removals are ignored, and a column the grid already holds is skipped, so a grid that
        ' creates its own bound columns does not get a duplicate.
        If e.Action <> ComponentModel.CollectionChangeAction.Add OrElse grid.Columns.Contains(column.ColumnName) Then Exit Sub
        grid.AutoGenerateColumns = False
        grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = column.ColumnName, .HeaderText = column.ColumnName, .DataPropertyName = column.ColumnName})
        Dim source As Object = grid.DataSource
        ' Unbinding and then rebinding the same source makes the grid read the table again with
        ' the new column in place.
        grid.DataSource = Nothing
        grid.DataSource = source
    End Sub

    Private Function KName(Code As Integer) As String

        Dim DBFullName As String

        DBFullName = My.Settings.ResultDataFileName

        Dim Dr As OleDbDataReader

        ' This default is returned when no swimmer has the given number.
        KName = "Name not Found"

        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBFullName _
                                       & ";Persist Security Info=False"
        Cn.Open()
        Cm = Cn.CreateCommand


        ' Code is an Integer, so it goes into the SQL text as plain digits.
        Cm.CommandText = "SELECT 選手マスター.選手番号, 選手マスター.氏名 " _
         & "FROM(選手マスター) WHERE (((選手マスター.選手番号)=" & Code & "));"

        Dr = Cm.ExecuteReader

        If Dr.HasRows Then
            Dr.Read()

            KName = Dr("氏名").ToString.Trim
            Dr.Close()
        End If

        Cn.Close()

    End Function

    Private Function TName(Code As Integer) As String

        Dim DBFullName As String

        DBFullName = My.Settings.ResultDataFileName

        Dim Dr As OleDbDataReader

        ' As in KName, the default is returned when no team row matches, but here the result of
        ' Read decides rather than HasRows.
        TName = "Name not Found"

        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBFullName _
                                       & ";Persist Security Info=False"
        Cn.Open()
        Cm = Cn.CreateCommand


        Cm.CommandText = "SELECT チームマスター.チーム番号, " _
                       & "チームマスター.チーム名 FROM(チームマスター) WHERE (((チームマスター.チーム番号)=" & Code & "));"

        Dr = Cm.ExecuteReader

        If Dr.Read() Then
            TName = Dr("チーム名").ToString.Trim
        End If
        Dr.Close()

        Cn.Close()

    End Function
End Class
