''' <summary>
''' Start window that picks the results file. It shows the last saved path and lets the operator
''' browse for another. On Open it saves a path that exists to My.Settings, shows the main window
''' and closes itself.
''' </summary>
Public Class frmSelectMDB

    Private Sub FrmSelectMDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtMdbFileName.Text = My.Settings.ResultDataFileName
    End Sub

    Private Sub Btn参照_Click(sender As Object, e As EventArgs) Handles btn参照.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            txtMdbFileName.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Saves the chosen file and opens the main window as My.Forms' own instance, which MiniMonitor
    ''' reaches through MainForm.BlnMonitorChange.
    ''' </summary>
    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        ' Only the trimmed text is checked and saved, so surrounding spaces are ignored. An empty
        ' path and a path to a missing file are both refused with a message captioned by the
        ' form's title, and nothing is saved.
        If txtMdbFileName.Text.Trim = "" OrElse Not IO.File.Exists(txtMdbFileName.Text.Trim) Then
            MessageBox.Show("競技結果ファイルを選んでください。", Me.Text)
            Exit Sub
        End If
        My.Settings.ResultDataFileName = txtMdbFileName.Text.Trim
        MainForm.Show()
        Me.Close()
    End Sub

    Private Sub BtnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub

End Class
