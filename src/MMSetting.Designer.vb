<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MMSetting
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
        Me.LabelDGVTop = New System.Windows.Forms.Label()
        Me.nudDGVTop = New System.Windows.Forms.NumericUpDown()
        Me.LabelDGVLeftMargin = New System.Windows.Forms.Label()
        Me.nudDGVLeftMargin = New System.Windows.Forms.NumericUpDown()
        Me.LabelBorderHeight = New System.Windows.Forms.Label()
        Me.nudBorderHeight = New System.Windows.Forms.NumericUpDown()
        Me.LabelFontSize = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.LabelRankWait = New System.Windows.Forms.Label()
        Me.nudRankWait = New System.Windows.Forms.NumericUpDown()
        Me.LabelMaxRank = New System.Windows.Forms.Label()
        Me.nudMaxRank = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudDGVTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDGVLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBorderHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRankWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelDGVTop
        '
        Me.LabelDGVTop.AutoSize = True
        Me.LabelDGVTop.Location = New System.Drawing.Point(12, 16)
        Me.LabelDGVTop.Name = "LabelDGVTop"
        Me.LabelDGVTop.TabIndex = 0
        Me.LabelDGVTop.Text = "表の上端 (DGV_Top)"
        '
        'nudDGVTop
        '
        Me.nudDGVTop.Location = New System.Drawing.Point(260, 14)
        Me.nudDGVTop.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudDGVTop.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDGVTop.Name = "nudDGVTop"
        Me.nudDGVTop.Size = New System.Drawing.Size(80, 19)
        Me.nudDGVTop.TabIndex = 1
        '
        'LabelDGVLeftMargin
        '
        Me.LabelDGVLeftMargin.AutoSize = True
        Me.LabelDGVLeftMargin.Location = New System.Drawing.Point(12, 44)
        Me.LabelDGVLeftMargin.Name = "LabelDGVLeftMargin"
        Me.LabelDGVLeftMargin.TabIndex = 2
        Me.LabelDGVLeftMargin.Text = "表の左余白 (DGVLeftMargin)"
        '
        'nudDGVLeftMargin
        '
        Me.nudDGVLeftMargin.Location = New System.Drawing.Point(260, 42)
        Me.nudDGVLeftMargin.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudDGVLeftMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDGVLeftMargin.Name = "nudDGVLeftMargin"
        Me.nudDGVLeftMargin.Size = New System.Drawing.Size(80, 19)
        Me.nudDGVLeftMargin.TabIndex = 3
        '
        'LabelBorderHeight
        '
        Me.LabelBorderHeight.AutoSize = True
        Me.LabelBorderHeight.Location = New System.Drawing.Point(12, 72)
        Me.LabelBorderHeight.Name = "LabelBorderHeight"
        Me.LabelBorderHeight.TabIndex = 4
        Me.LabelBorderHeight.Text = "行の区切りの高さ (BorderHeight、0 で立体)"
        '
        'nudBorderHeight
        '
        Me.nudBorderHeight.Location = New System.Drawing.Point(260, 70)
        Me.nudBorderHeight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudBorderHeight.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBorderHeight.Name = "nudBorderHeight"
        Me.nudBorderHeight.Size = New System.Drawing.Size(80, 19)
        Me.nudBorderHeight.TabIndex = 5
        '
        'LabelFontSize
        '
        Me.LabelFontSize.AutoSize = True
        Me.LabelFontSize.Location = New System.Drawing.Point(12, 100)
        Me.LabelFontSize.Name = "LabelFontSize"
        Me.LabelFontSize.TabIndex = 6
        Me.LabelFontSize.Text = "文字の大きさ (FontSize)"
        '
        'nudFontSize
        '
        Me.nudFontSize.Location = New System.Drawing.Point(260, 98)
        Me.nudFontSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(80, 19)
        Me.nudFontSize.TabIndex = 7
        '
        'LabelRankWait
        '
        Me.LabelRankWait.AutoSize = True
        Me.LabelRankWait.Location = New System.Drawing.Point(12, 128)
        Me.LabelRankWait.Name = "LabelRankWait"
        Me.LabelRankWait.TabIndex = 8
        Me.LabelRankWait.Text = "種目別のスクロール待ち (RankWait ×10ms)"
        '
        'nudRankWait
        '
        Me.nudRankWait.Location = New System.Drawing.Point(260, 126)
        Me.nudRankWait.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudRankWait.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudRankWait.Name = "nudRankWait"
        Me.nudRankWait.Size = New System.Drawing.Size(80, 19)
        Me.nudRankWait.TabIndex = 9
        '
        'LabelMaxRank
        '
        Me.LabelMaxRank.AutoSize = True
        Me.LabelMaxRank.Location = New System.Drawing.Point(12, 156)
        Me.LabelMaxRank.Name = "LabelMaxRank"
        Me.LabelMaxRank.TabIndex = 10
        Me.LabelMaxRank.Text = "種目別に出す順位 (MaxRank、0 で全員)"
        '
        'nudMaxRank
        '
        Me.nudMaxRank.Location = New System.Drawing.Point(260, 154)
        Me.nudMaxRank.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudMaxRank.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMaxRank.Name = "nudMaxRank"
        Me.nudMaxRank.Size = New System.Drawing.Size(80, 19)
        Me.nudMaxRank.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(184, 188)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 28)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(265, 188)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'MMSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 228)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.nudDGVTop)
        Me.Controls.Add(Me.LabelDGVTop)
        Me.Controls.Add(Me.nudDGVLeftMargin)
        Me.Controls.Add(Me.LabelDGVLeftMargin)
        Me.Controls.Add(Me.nudBorderHeight)
        Me.Controls.Add(Me.LabelBorderHeight)
        Me.Controls.Add(Me.nudFontSize)
        Me.Controls.Add(Me.LabelFontSize)
        Me.Controls.Add(Me.nudRankWait)
        Me.Controls.Add(Me.LabelRankWait)
        Me.Controls.Add(Me.nudMaxRank)
        Me.Controls.Add(Me.LabelMaxRank)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MMSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "モニターの設定"
        CType(Me.nudDGVTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDGVLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBorderHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRankWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxRank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelDGVTop As Label
    Friend WithEvents nudDGVTop As NumericUpDown
    Friend WithEvents LabelDGVLeftMargin As Label
    Friend WithEvents nudDGVLeftMargin As NumericUpDown
    Friend WithEvents LabelBorderHeight As Label
    Friend WithEvents nudBorderHeight As NumericUpDown
    Friend WithEvents LabelFontSize As Label
    Friend WithEvents nudFontSize As NumericUpDown
    Friend WithEvents LabelRankWait As Label
    Friend WithEvents nudRankWait As NumericUpDown
    Friend WithEvents LabelMaxRank As Label
    Friend WithEvents nudMaxRank As NumericUpDown
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
