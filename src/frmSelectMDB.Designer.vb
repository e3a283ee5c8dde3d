<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectMDB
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMdbFileName = New System.Windows.Forms.TextBox()
        Me.btn参照 = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "競技結果ファイル（*.mdb）"
        '
        'txtMdbFileName
        '
        Me.txtMdbFileName.Location = New System.Drawing.Point(12, 35)
        Me.txtMdbFileName.Name = "txtMdbFileName"
        Me.txtMdbFileName.Size = New System.Drawing.Size(460, 19)
        Me.txtMdbFileName.TabIndex = 1
        '
        'btn参照
        '
        Me.btn参照.Location = New System.Drawing.Point(478, 33)
        Me.btn参照.Name = "btn参照"
        Me.btn参照.Size = New System.Drawing.Size(75, 23)
        Me.btn参照.TabIndex = 2
        Me.btn参照.Text = "参照"
        Me.btn参照.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(316, 70)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(115, 35)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "開く"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(437, 70)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(115, 35)
        Me.btnQuit.TabIndex = 4
        Me.btnQuit.Text = "終了"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "競技結果ファイル (*.mdb)|*.mdb"
        '
        'frmSelectMDB
        '
        Me.AcceptButton = Me.btnOpen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 117)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btn参照)
        Me.Controls.Add(Me.txtMdbFileName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectMDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "競技結果ファイルの選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtMdbFileName As TextBox
    Friend WithEvents btn参照 As Button
    Friend WithEvents btnOpen As Button
    Friend WithEvents btnQuit As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
