<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiniMonitor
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvVScreen = New System.Windows.Forms.DataGridView()
        Me.MMPanel = New System.Windows.Forms.Panel()
        Me.LblMMNoClass = New System.Windows.Forms.Label()
        Me.LblMMTitle = New System.Windows.Forms.Label()
        CType(Me.DgvVScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MMPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvVScreen
        '
        Me.DgvVScreen.AllowUserToAddRows = False
        Me.DgvVScreen.AllowUserToDeleteRows = False
        Me.DgvVScreen.AllowUserToResizeColumns = False
        Me.DgvVScreen.AllowUserToResizeRows = False
        Me.DgvVScreen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.DgvVScreen.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DgvVScreen.BackgroundColor = System.Drawing.SystemColors.ActiveBorder
        Me.DgvVScreen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgvVScreen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvVScreen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvVScreen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvVScreen.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvVScreen.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvVScreen.Enabled = False
        Me.DgvVScreen.GridColor = System.Drawing.Color.Blue
        Me.DgvVScreen.Location = New System.Drawing.Point(0, 0)
        Me.DgvVScreen.MultiSelect = False
        Me.DgvVScreen.Name = "DgvVScreen"
        Me.DgvVScreen.RowHeadersVisible = False
        Me.DgvVScreen.RowTemplate.Height = 21
        Me.DgvVScreen.Size = New System.Drawing.Size(990, 809)
        Me.DgvVScreen.TabIndex = 0
        '
        'MMPanel
        '
        Me.MMPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MMPanel.Controls.Add(Me.DgvVScreen)
        Me.MMPanel.Location = New System.Drawing.Point(0, 50)
        Me.MMPanel.Name = "MMPanel"
        Me.MMPanel.Size = New System.Drawing.Size(990, 809)
        Me.MMPanel.TabIndex = 1
        '
        'LblMMNoClass
        '
        Me.LblMMNoClass.AutoSize = True
        Me.LblMMNoClass.BackColor = System.Drawing.Color.Transparent
        Me.LblMMNoClass.Font = New System.Drawing.Font("UD デジタル 教科書体 NP-R", 13.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMMNoClass.ForeColor = System.Drawing.Color.White
        Me.LblMMNoClass.Location = New System.Drawing.Point(10, 2)
        Me.LblMMNoClass.Name = "LblMMNoClass"
        Me.LblMMNoClass.Size = New System.Drawing.Size(124, 21)
        Me.LblMMNoClass.TabIndex = 6
        Me.LblMMNoClass.Text = "競技タイトル"
        Me.LblMMNoClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMMTitle
        '
        Me.LblMMTitle.AutoSize = True
        Me.LblMMTitle.BackColor = System.Drawing.Color.Transparent
        Me.LblMMTitle.Font = New System.Drawing.Font("UD デジタル 教科書体 NP-B", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMMTitle.ForeColor = System.Drawing.Color.White
        Me.LblMMTitle.Location = New System.Drawing.Point(60, 22)
        Me.LblMMTitle.Name = "LblMMTitle"
        Me.LblMMTitle.Size = New System.Drawing.Size(156, 28)
        Me.LblMMTitle.TabIndex = 5
        Me.LblMMTitle.Text = "競技タイトル"
        Me.LblMMTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MiniMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lime
        Me.BackgroundImage = Global.tormenia.My.Resources.Resources.競技タイトルバナーA
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = Global.tormenia.My.MySettings.Default.MMClientsize
        Me.Controls.Add(Me.LblMMNoClass)
        Me.Controls.Add(Me.LblMMTitle)
        Me.Controls.Add(Me.MMPanel)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.tormenia.My.MySettings.Default, "MMLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DataBindings.Add(New System.Windows.Forms.Binding("ClientSize", Global.tormenia.My.MySettings.Default, "MMClientsize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Location = Global.tormenia.My.MySettings.Default.MMLocation
        Me.MinimumSize = New System.Drawing.Size(640, 200)
        Me.Name = "MiniMonitor"
        Me.Text = "VScreen"
        CType(Me.DgvVScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MMPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DgvVScreen As DataGridView
    Friend WithEvents MMPanel As Panel
    Friend WithEvents LblMMNoClass As Label
    Friend WithEvents LblMMTitle As Label
End Class
