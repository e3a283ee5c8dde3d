Imports System.Data.OleDb
Imports SpeechLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.lblMdbFileName = New System.Windows.Forms.Label()
        Me.lbl大会名 = New System.Windows.Forms.Label()
        Me.btn前競技 = New System.Windows.Forms.Button()
        Me.btn次競技 = New System.Windows.Forms.Button()
        Me.btn種目別競技結果 = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.btn再読込み = New System.Windows.Forms.Button()
        Me.btnEmergency = New System.Windows.Forms.Button()
        Me.cmbPro = New System.Windows.Forms.ComboBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.chkStart = New System.Windows.Forms.CheckBox()
        Me.btnShinkiroku = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkKamei = New System.Windows.Forms.CheckBox()
        Me.chkYomi = New System.Windows.Forms.CheckBox()
        Me.ButtonLA = New System.Windows.Forms.Button()
        Me.ButtonRA = New System.Windows.Forms.Button()
        Me.CbxCenter = New System.Windows.Forms.CheckBox()
        Me.BtnVScreen = New System.Windows.Forms.Button()
        Me.TimerSub = New System.Windows.Forms.Timer(Me.components)
        Me.BtnKill = New System.Windows.Forms.Button()
        Me.MMSetting = New System.Windows.Forms.Button()
        Me.TmrRT = New System.Windows.Forms.Timer(Me.components)
        Me.LblLast = New System.Windows.Forms.Label()
        Me.BtnOrder = New System.Windows.Forms.Button()
        Me.CbxCombine = New System.Windows.Forms.CheckBox()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMdbFileName
        '
        Me.lblMdbFileName.AutoSize = True
        Me.lblMdbFileName.Location = New System.Drawing.Point(874, 17)
        Me.lblMdbFileName.Name = "lblMdbFileName"
        Me.lblMdbFileName.Size = New System.Drawing.Size(88, 12)
        Me.lblMdbFileName.TabIndex = 0
        Me.lblMdbFileName.Text = "どのファイルですか"
        Me.lblMdbFileName.Visible = False
        '
        'lbl大会名
        '
        Me.lbl大会名.AutoSize = True
        Me.lbl大会名.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl大会名.Location = New System.Drawing.Point(104, 9)
        Me.lbl大会名.Name = "lbl大会名"
        Me.lbl大会名.Size = New System.Drawing.Size(76, 22)
        Me.lbl大会名.TabIndex = 1
        Me.lbl大会名.Text = "大会名"
        '
        'btn前競技
        '
        Me.btn前競技.Location = New System.Drawing.Point(12, 31)
        Me.btn前競技.Name = "btn前競技"
        Me.btn前競技.Size = New System.Drawing.Size(75, 40)
        Me.btn前競技.TabIndex = 0
        Me.btn前競技.Text = "<<前競技<<" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&B)"
        Me.btn前競技.UseVisualStyleBackColor = True
        '
        'btn次競技
        '
        Me.btn次競技.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn次競技.Location = New System.Drawing.Point(647, 31)
        Me.btn次競技.Name = "btn次競技"
        Me.btn次競技.Size = New System.Drawing.Size(75, 40)
        Me.btn次競技.TabIndex = 2
        Me.btn次競技.Text = ">>次競技>>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&N)"
        Me.btn次競技.UseVisualStyleBackColor = True
        '
        'btn種目別競技結果
        '
        Me.btn種目別競技結果.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn種目別競技結果.Location = New System.Drawing.Point(183, 656)
        Me.btn種目別競技結果.Name = "btn種目別競技結果"
        Me.btn種目別競技結果.Size = New System.Drawing.Size(148, 40)
        Me.btn種目別競技結果.TabIndex = 5
        Me.btn種目別競技結果.Text = "種目別競技結果に変更" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&C)"
        Me.btn種目別競技結果.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuit.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnQuit.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnQuit.ForeColor = System.Drawing.Color.Snow
        Me.btnQuit.Location = New System.Drawing.Point(896, 656)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(104, 40)
        Me.btnQuit.TabIndex = 10
        Me.btnQuit.Text = "終了"
        Me.btnQuit.UseVisualStyleBackColor = False
        '
        'btn再読込み
        '
        Me.btn再読込み.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn再読込み.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn再読込み.Location = New System.Drawing.Point(870, 9)
        Me.btn再読込み.Name = "btn再読込み"
        Me.btn再読込み.Size = New System.Drawing.Size(100, 62)
        Me.btn再読込み.TabIndex = 3
        Me.btn再読込み.Text = "再読込み" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&R)"
        Me.btn再読込み.UseVisualStyleBackColor = True
        '
        'btnEmergency
        '
        Me.btnEmergency.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEmergency.BackColor = System.Drawing.Color.Red
        Me.btnEmergency.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEmergency.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEmergency.Location = New System.Drawing.Point(464, 654)
        Me.btnEmergency.Name = "btnEmergency"
        Me.btnEmergency.Size = New System.Drawing.Size(23, 37)
        Me.btnEmergency.TabIndex = 6
        Me.btnEmergency.Text = "EMERGENCY"
        Me.btnEmergency.UseVisualStyleBackColor = False
        Me.btnEmergency.Visible = False
        '
        'cmbPro
        '
        Me.cmbPro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPro.Font = New System.Drawing.Font("ＭＳ ゴシック", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPro.FormattingEnabled = True
        Me.cmbPro.Location = New System.Drawing.Point(94, 37)
        Me.cmbPro.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPro.MaxDropDownItems = 16
        Me.cmbPro.Name = "cmbPro"
        Me.cmbPro.Size = New System.Drawing.Size(546, 29)
        Me.cmbPro.TabIndex = 1
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SunkenHorizontal
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV.Location = New System.Drawing.Point(12, 77)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DGV.RowTemplate.Height = 70
        Me.DGV.RowTemplate.ReadOnly = True
        Me.DGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(988, 569)
        Me.DGV.TabIndex = 8
        '
        'chkStart
        '
        Me.chkStart.AutoSize = True
        Me.chkStart.Location = New System.Drawing.Point(16, 8)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.Size = New System.Drawing.Size(49, 16)
        Me.chkStart.TabIndex = 311
        Me.chkStart.Text = "Start"
        Me.chkStart.UseVisualStyleBackColor = True
        Me.chkStart.Visible = False
        '
        'btnShinkiroku
        '
        Me.btnShinkiroku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShinkiroku.BackColor = System.Drawing.SystemColors.Info
        Me.btnShinkiroku.Location = New System.Drawing.Point(17, 656)
        Me.btnShinkiroku.Name = "btnShinkiroku"
        Me.btnShinkiroku.Size = New System.Drawing.Size(148, 40)
        Me.btnShinkiroku.TabIndex = 4
        Me.btnShinkiroku.Text = "発生した新記録一覧" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&S)"
        Me.btnShinkiroku.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(976, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "？"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkKamei
        '
        Me.chkKamei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkKamei.AutoSize = True
        Me.chkKamei.Location = New System.Drawing.Point(636, 656)
        Me.chkKamei.Name = "chkKamei"
        Me.chkKamei.Size = New System.Drawing.Size(124, 16)
        Me.chkKamei.TabIndex = 312
        Me.chkKamei.Text = "加盟団体を表示する"
        Me.chkKamei.UseVisualStyleBackColor = True
        '
        'chkYomi
        '
        Me.chkYomi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkYomi.AutoSize = True
        Me.chkYomi.Location = New System.Drawing.Point(636, 680)
        Me.chkYomi.Name = "chkYomi"
        Me.chkYomi.Size = New System.Drawing.Size(129, 16)
        Me.chkYomi.TabIndex = 313
        Me.chkYomi.Text = "所属にヨミガナをつける"
        Me.chkYomi.UseVisualStyleBackColor = True
        '
        'ButtonLA
        '
        Me.ButtonLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLA.BackColor = System.Drawing.Color.Red
        Me.ButtonLA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLA.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ButtonLA.Location = New System.Drawing.Point(446, 655)
        Me.ButtonLA.Name = "ButtonLA"
        Me.ButtonLA.Size = New System.Drawing.Size(72, 40)
        Me.ButtonLA.TabIndex = 314
        Me.ButtonLA.Text = "＜＝(&F)"
        Me.ButtonLA.UseVisualStyleBackColor = False
        Me.ButtonLA.Visible = False
        '
        'ButtonRA
        '
        Me.ButtonRA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRA.BackColor = System.Drawing.Color.Red
        Me.ButtonRA.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonRA.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ButtonRA.Location = New System.Drawing.Point(524, 656)
        Me.ButtonRA.Name = "ButtonRA"
        Me.ButtonRA.Size = New System.Drawing.Size(99, 40)
        Me.ButtonRA.TabIndex = 315
        Me.ButtonRA.Text = "＝＞(&J)"
        Me.ButtonRA.UseVisualStyleBackColor = False
        Me.ButtonRA.Visible = False
        '
        'CbxCenter
        '
        Me.CbxCenter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CbxCenter.AutoSize = True
        Me.CbxCenter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CbxCenter.Location = New System.Drawing.Point(351, 659)
        Me.CbxCenter.Name = "CbxCenter"
        Me.CbxCenter.Size = New System.Drawing.Size(85, 16)
        Me.CbxCenter.TabIndex = 316
        Me.CbxCenter.Text = "センター入場"
        Me.CbxCenter.UseVisualStyleBackColor = True
        '
        'BtnVScreen
        '
        Me.BtnVScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnVScreen.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnVScreen.Location = New System.Drawing.Point(728, 9)
        Me.BtnVScreen.Name = "BtnVScreen"
        Me.BtnVScreen.Size = New System.Drawing.Size(136, 25)
        Me.BtnVScreen.TabIndex = 317
        Me.BtnVScreen.Text = "YouTube-Monitor"
        Me.BtnVScreen.UseVisualStyleBackColor = True
        '
        'TimerSub
        '
        Me.TimerSub.Interval = 500
        '
        'BtnKill
        '
        Me.BtnKill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnKill.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnKill.Location = New System.Drawing.Point(728, 40)
        Me.BtnKill.Name = "BtnKill"
        Me.BtnKill.Size = New System.Drawing.Size(50, 31)
        Me.BtnKill.TabIndex = 325
        Me.BtnKill.Text = "競技"
        Me.BtnKill.UseVisualStyleBackColor = True
        '
        'MMSetting
        '
        Me.MMSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MMSetting.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MMSetting.Location = New System.Drawing.Point(840, 40)
        Me.MMSetting.Name = "MMSetting"
        Me.MMSetting.Size = New System.Drawing.Size(24, 31)
        Me.MMSetting.TabIndex = 324
        Me.MMSetting.Text = "設"
        Me.MMSetting.UseVisualStyleBackColor = True
        '
        'TmrRT
        '
        Me.TmrRT.Interval = 1000
        '
        'LblLast
        '
        Me.LblLast.BackColor = System.Drawing.Color.Black
        Me.LblLast.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLast.ForeColor = System.Drawing.Color.Yellow
        Me.LblLast.Location = New System.Drawing.Point(13, 6)
        Me.LblLast.Name = "LblLast"
        Me.LblLast.Size = New System.Drawing.Size(71, 23)
        Me.LblLast.TabIndex = 326
        Me.LblLast.Text = "最終組"
        Me.LblLast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblLast.Visible = False
        '
        'BtnOrder
        '
        Me.BtnOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOrder.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOrder.Location = New System.Drawing.Point(784, 40)
        Me.BtnOrder.Name = "BtnOrder"
        Me.BtnOrder.Size = New System.Drawing.Size(50, 31)
        Me.BtnOrder.TabIndex = 327
        Me.BtnOrder.Text = "Order"
        Me.BtnOrder.UseVisualStyleBackColor = True
        '
        'CbxCombine
        '
        Me.CbxCombine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CbxCombine.AutoSize = True
        Me.CbxCombine.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CbxCombine.Location = New System.Drawing.Point(351, 681)
        Me.CbxCombine.Name = "CbxCombine"
        Me.CbxCombine.Size = New System.Drawing.Size(96, 16)
        Me.CbxCombine.TabIndex = 328
        Me.CbxCombine.Text = "次レースと合同"
        Me.CbxCombine.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 706)
        Me.Controls.Add(Me.CbxCombine)
        Me.Controls.Add(Me.BtnOrder)
        Me.Controls.Add(Me.LblLast)
        Me.Controls.Add(Me.BtnKill)
        Me.Controls.Add(Me.MMSetting)
        Me.Controls.Add(Me.BtnVScreen)
        Me.Controls.Add(Me.CbxCenter)
        Me.Controls.Add(Me.ButtonRA)
        Me.Controls.Add(Me.ButtonLA)
        Me.Controls.Add(Me.chkYomi)
        Me.Controls.Add(Me.chkKamei)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnShinkiroku)
        Me.Controls.Add(Me.chkStart)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.cmbPro)
        Me.Controls.Add(Me.btnEmergency)
        Me.Controls.Add(Me.btn再読込み)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btn種目別競技結果)
        Me.Controls.Add(Me.btn次競技)
        Me.Controls.Add(Me.btn前競技)
        Me.Controls.Add(Me.lbl大会名)
        Me.Controls.Add(Me.lblMdbFileName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(900, 170)
        Me.Name = "MainForm"
        Me.Text = "イラ～ズシリーズ　第三弾！！！　　belrador～ズ　　"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblMdbFileName As Label
    Friend WithEvents lbl大会名 As Label
    Friend WithEvents btn前競技 As Button
    Friend WithEvents btn次競技 As Button
    Friend WithEvents btn種目別競技結果 As Button
    Friend WithEvents btnQuit As Button
    Friend WithEvents btn再読込み As Button
    Friend WithEvents btnEmergency As Button
    Friend WithEvents cmbPro As ComboBox
    Friend WithEvents DGV As DataGridView
    Friend WithEvents chkStart As CheckBox
    Friend WithEvents btnShinkiroku As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents chkKamei As CheckBox
    Friend WithEvents chkYomi As CheckBox
    Friend WithEvents ButtonLA As Button
    Friend WithEvents ButtonRA As Button
    Friend WithEvents CbxCenter As CheckBox
    Friend WithEvents BtnVScreen As Button
    Friend WithEvents TimerSub As Timer
    Friend WithEvents BtnKill As Button
    Friend WithEvents MMSetting As Button
    Friend WithEvents TmrRT As Timer
    Friend WithEvents LblLast As Label
    Friend WithEvents BtnOrder As Button
    Friend WithEvents CbxCombine As CheckBox
End Class
