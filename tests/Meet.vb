Imports System.IO
Imports Mono.Data.Sqlite
Imports tormenia.My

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

    Sub Run(file As String, sql As String)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Opens the main window on a file as frmSelectMDB does.</summary>
    Function Open(Optional sql As String = "") As MainForm
        MySettings.Default.ResultDataFileName = NewFile(sql)
        MyProject.Forms.MainForm.Show()
        Application.DoEvents()
        Return MyProject.Forms.MainForm
    End Function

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
        Application.DoEvents()
    End Sub
End Module
