Imports System.IO
Imports Mono.Data.Sqlite
Imports tormenia.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A results file made from stubs/JetOleDb/sample.sql, with the test's own SQL run after it, and
''' the program's forms opened on it as the program opens them.
''' </summary>
Module Meet
    Function NewFile(Optional sql As String = "") As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        Dim sample As String = Path.Combine(AppContext.BaseDirectory, "../../../../stubs/JetOleDb/sample.sql")
        Run(file, IO.File.ReadAllText(sample) & sql)
        Return file
    End Function

    ''' <summary>Runs SQL on a results file, as the meet's results system writes to it.</summary>
    Sub Run(file As String, sql As String)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Opens the main window on a new file as frmSelectMDB does, on its first heat.</summary>
    Function Open(Optional sql As String = "") As MainForm
        MySettings.Default.ResultDataFileName = NewFile(sql)
        MySettings.Default.MaxRank = 0
        MySettings.Default.RankWait = 0
        MyProject.Forms.MainForm.Show()
        Application.DoEvents()
        Return MyProject.Forms.MainForm
    End Function

    ''' <summary>Each row's value in a column, as text.</summary>
    Function Column(grid As DataGridView, name As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Asserts that each row is at least as tall as the text of each of its visible cells, every
    ''' line, plus the cell's padding.
    ''' </summary>
    Sub AssertRowsFitTheirText(grid As DataGridView)
        For Each r As DataGridViewRow In grid.Rows
            For Each c As DataGridViewCell In r.Cells.Cast(Of DataGridViewCell).Where(Function(x) x.Visible)
                Dim need As Integer = TextRenderer.MeasureText(CStr(c.FormattedValue), c.InheritedStyle.Font).Height + c.InheritedStyle.Padding.Vertical
                Assert.True(r.Height >= need, String.Format("row {0} is {1} px, '{2}' needs {3}", r.Index, r.Height, c.FormattedValue, need))
            Next
        Next
    End Sub

    ''' <summary>Lets the forms' timers run for a while.</summary>
    Sub Pump(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs check on the dialog that open shows modally, then closes it if check left it open.
    ''' </summary>
    Sub WithDialog(open As Action, check As Action(Of Form))
        Dim failure As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                    If dialog Is Nothing Then Return
                    t.Stop()
                    Try
                        check(dialog)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    If dialog.Visible Then dialog.Close()
                End Sub
            t.Start()
            open()
        End Using
        If failure IsNot Nothing Then Throw failure
    End Sub

    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        MyProject.Forms.MiniMonitor = Nothing
        MyProject.Forms.MainForm = Nothing
        MyProject.Forms.frmSelectMDB = Nothing
        Application.DoEvents()
    End Sub
End Module

''' <summary>Closes every form the test opened.</summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Meet.CloseAll()
    End Sub
End Class
