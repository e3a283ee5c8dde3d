''' <summary>
''' When loaded, paints the form and its grid one solid green, sizes grid cells to their content,
''' and sets a flag held on MainForm.
''' </summary>
Public Class MiniMonitor

    Private Sub MiniMonitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ControlBox = False
        Me.BackColor = Color.FromArgb(0, 255, 0)
        Me.DgvVScreen.BackgroundColor = Color.FromArgb(0, 255, 0)

        Me.Text = "Screen"

        DgvVScreen.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DgvVScreen.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        MainForm.BlnMonitorChange = True

        ' Grid lines take the same green as the backgrounds, so cell borders don't show.
        Me.DgvVScreen.GridColor = Color.FromArgb(0, 255, 0)

    End Sub

End Class
