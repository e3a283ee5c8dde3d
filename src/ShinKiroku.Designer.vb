<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShinKiroku
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.dgvIchiran = New System.Windows.Forms.DataGridView()
        Me.dgvKirokuCount = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgvIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKirokuCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(685, 419)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(97, 35)
        Me.btnQuit.TabIndex = 0
        Me.btnQuit.Text = "了解"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'dgvIchiran
        '
        Me.dgvIchiran.AllowUserToAddRows = False
        Me.dgvIchiran.AllowUserToDeleteRows = False
        Me.dgvIchiran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIchiran.Location = New System.Drawing.Point(12, 12)
        Me.dgvIchiran.Name = "dgvIchiran"
        Me.dgvIchiran.ReadOnly = True
        Me.dgvIchiran.RowTemplate.Height = 21
        Me.dgvIchiran.Size = New System.Drawing.Size(637, 442)
        Me.dgvIchiran.TabIndex = 1
        '
        'dgvKirokuCount
        '
        Me.dgvKirokuCount.AllowUserToAddRows = False
        Me.dgvKirokuCount.AllowUserToDeleteRows = False
        Me.dgvKirokuCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKirokuCount.Location = New System.Drawing.Point(655, 12)
        Me.dgvKirokuCount.Name = "dgvKirokuCount"
        Me.dgvKirokuCount.ReadOnly = True
        Me.dgvKirokuCount.RowHeadersVisible = False
        Me.dgvKirokuCount.RowTemplate.Height = 21
        Me.dgvKirokuCount.Size = New System.Drawing.Size(127, 285)
        Me.dgvKirokuCount.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(655, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 48)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "新記録の数は延べ数です" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "高校新-大会新の場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "それぞれ１つずつカウント" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "されています" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ShinKiroku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 466)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvKirokuCount)
        Me.Controls.Add(Me.dgvIchiran)
        Me.Controls.Add(Me.btnQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShinKiroku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "発生した新記録一覧"
        CType(Me.dgvIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKirokuCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnQuit As Button
    Friend WithEvents dgvIchiran As DataGridView
    Friend WithEvents dgvKirokuCount As DataGridView
    Friend WithEvents Label1 As Label
End Class
