Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbOutput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.Undo = New System.Windows.Forms.ToolStripButton()
        Me.Redo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLeftRotate = New System.Windows.Forms.ToolStripButton()
        Me.tsbRightRotate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbTilt2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbTilt = New System.Windows.Forms.ToolStripButton()
        Me.tsbAutoPassport = New System.Windows.Forms.ToolStripButton()
        Me.tsbAutoOriginal = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBoxOpen = New System.Windows.Forms.Button()
        Me.btnUpgrade = New System.Windows.Forms.Button()
        Me.btnBoxSave = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEzSetting = New System.Windows.Forms.Button()
        Me.btnAutoPassport = New System.Windows.Forms.Button()
        Me.btnAutoOriginal = New System.Windows.Forms.Button()
        Me.btnFileSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.選択中のタブを削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.すべてのタブを閉じるToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiBoxOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiFileSaveOverwrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiBoxSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiRightRotate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiLeftRotate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.明度コントラストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.色調補正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.モノクロ化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.セピア化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ネガポジ変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiEzSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiSetting2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.オプション設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiTilt2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiTilt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiAutoPassport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiAutoOriginal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiAutoSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.機能の追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiGradeup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷機能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.傾き補正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ダブルプリントToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmiCheckVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHCenter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbVCenter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tcbScale = New System.Windows.Forms.ToolStripComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsbOutput, Me.ToolStripSeparator10, Me.tsbPrint, Me.ToolStripSeparator15, Me.Undo, Me.Redo, Me.ToolStripSeparator11, Me.tsbLeftRotate, Me.tsbRightRotate, Me.ToolStripSeparator12, Me.tsbTilt2, Me.tsbTilt, Me.tsbAutoPassport, Me.tsbAutoOriginal})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(344, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = My.Resources.Resources.open
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(28, 28)
        Me.tsbOpen.Text = "ファイルを開く"
        '
        'tsbOutput
        '
        Me.tsbOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOutput.Enabled = False
        Me.tsbOutput.Image = My.Resources.Resources.save
        Me.tsbOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOutput.Name = "tsbOutput"
        Me.tsbOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbOutput.Text = "名前を付けて保存"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Enabled = False
        Me.tsbPrint.Image = My.Resources.Resources.print
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrint.Text = "印刷"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 31)
        '
        'Undo
        '
        Me.Undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Undo.Enabled = False
        Me.Undo.Image = My.Resources.Resources.undo
        Me.Undo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Undo.Name = "Undo"
        Me.Undo.Size = New System.Drawing.Size(28, 28)
        Me.Undo.Text = "元に戻す"
        '
        'Redo
        '
        Me.Redo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Redo.Enabled = False
        Me.Redo.Image = My.Resources.Resources.redo
        Me.Redo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Redo.Name = "Redo"
        Me.Redo.Size = New System.Drawing.Size(28, 28)
        Me.Redo.Text = "やり直し"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
        '
        'tsbLeftRotate
        '
        Me.tsbLeftRotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLeftRotate.Enabled = False
        Me.tsbLeftRotate.Image = CType(resources.GetObject("tsbLeftRotate.Image"), System.Drawing.Image)
        Me.tsbLeftRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLeftRotate.Name = "tsbLeftRotate"
        Me.tsbLeftRotate.Size = New System.Drawing.Size(28, 28)
        Me.tsbLeftRotate.Text = "左に90度回転"
        '
        'tsbRightRotate
        '
        Me.tsbRightRotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRightRotate.Enabled = False
        Me.tsbRightRotate.Image = My.Resources.Resources.right
        Me.tsbRightRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRightRotate.Name = "tsbRightRotate"
        Me.tsbRightRotate.Size = New System.Drawing.Size(28, 28)
        Me.tsbRightRotate.Text = "右に90度回転"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 31)
        '
        'tsbTilt2
        '
        Me.tsbTilt2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTilt2.Enabled = False
        Me.tsbTilt2.Image = My.Resources.Resources.tilt2
        Me.tsbTilt2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTilt2.Name = "tsbTilt2"
        Me.tsbTilt2.Size = New System.Drawing.Size(28, 28)
        Me.tsbTilt2.Text = "傾き補正(垂直)"
        '
        'tsbTilt
        '
        Me.tsbTilt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTilt.Enabled = False
        Me.tsbTilt.Image = My.Resources.Resources.tilt
        Me.tsbTilt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTilt.Name = "tsbTilt"
        Me.tsbTilt.Size = New System.Drawing.Size(28, 28)
        Me.tsbTilt.Text = "傾き補正(水平)"
        '
        'tsbAutoPassport
        '
        Me.tsbAutoPassport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoPassport.Enabled = False
        Me.tsbAutoPassport.Image = My.Resources.Resources.passportTrim
        Me.tsbAutoPassport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoPassport.Name = "tsbAutoPassport"
        Me.tsbAutoPassport.Size = New System.Drawing.Size(28, 28)
        Me.tsbAutoPassport.Text = "パスポートトリミング"
        '
        'tsbAutoOriginal
        '
        Me.tsbAutoOriginal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoOriginal.Enabled = False
        Me.tsbAutoOriginal.Image = My.Resources.Resources.autoTrim
        Me.tsbAutoOriginal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoOriginal.Name = "tsbAutoOriginal"
        Me.tsbAutoOriginal.Size = New System.Drawing.Size(28, 28)
        Me.tsbAutoOriginal.Text = "オートトリミング"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(924, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tslInfo
        '
        Me.tslInfo.Name = "tslInfo"
        Me.tslInfo.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.MainPanel)
        Me.ToolStripContainer1.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(924, 482)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(924, 559)
        Me.ToolStripContainer1.TabIndex = 9
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip3)
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.Label5)
        Me.MainPanel.Controls.Add(Me.btnBoxOpen)
        Me.MainPanel.Controls.Add(Me.btnUpgrade)
        Me.MainPanel.Controls.Add(Me.btnBoxSave)
        Me.MainPanel.Controls.Add(Me.Label4)
        Me.MainPanel.Controls.Add(Me.Label3)
        Me.MainPanel.Controls.Add(Me.Label2)
        Me.MainPanel.Controls.Add(Me.btnEzSetting)
        Me.MainPanel.Controls.Add(Me.btnAutoPassport)
        Me.MainPanel.Controls.Add(Me.btnAutoOriginal)
        Me.MainPanel.Controls.Add(Me.btnFileSave)
        Me.MainPanel.Controls.Add(Me.btnPrint)
        Me.MainPanel.Controls.Add(Me.SplitContainer1)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(924, 482)
        Me.MainPanel.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "証明写真BOX"
        '
        'btnBoxOpen
        '
        Me.btnBoxOpen.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBoxOpen.Location = New System.Drawing.Point(7, 32)
        Me.btnBoxOpen.Name = "btnBoxOpen"
        Me.btnBoxOpen.Size = New System.Drawing.Size(69, 31)
        Me.btnBoxOpen.TabIndex = 10
        Me.btnBoxOpen.Text = "開く"
        Me.ToolTip1.SetToolTip(Me.btnBoxOpen, "証明写真BOXを開きます。")
        Me.btnBoxOpen.UseVisualStyleBackColor = True
        '
        'btnUpgrade
        '
        Me.btnUpgrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpgrade.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpgrade.Location = New System.Drawing.Point(7, 439)
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(143, 31)
        Me.btnUpgrade.TabIndex = 9
        Me.btnUpgrade.Text = "通常版 に アップグレード"
        Me.ToolTip1.SetToolTip(Me.btnUpgrade, "フリー版から、通常版へ切り替えます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通常版では、「印刷」などのオプション機能を追加するこ" &
        "とができます。")
        Me.btnUpgrade.UseVisualStyleBackColor = True
        Me.btnUpgrade.Visible = False
        '
        'btnBoxSave
        '
        Me.btnBoxSave.Enabled = False
        Me.btnBoxSave.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBoxSave.Location = New System.Drawing.Point(81, 32)
        Me.btnBoxSave.Name = "btnBoxSave"
        Me.btnBoxSave.Size = New System.Drawing.Size(69, 31)
        Me.btnBoxSave.TabIndex = 11
        Me.btnBoxSave.Text = "保存"
        Me.ToolTip1.SetToolTip(Me.btnBoxSave, "証明写真BOXに写真データを保存します。")
        Me.btnBoxSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "証明写真の出力"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "範囲の自動選択"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "写真サイズの変更"
        '
        'btnEzSetting
        '
        Me.btnEzSetting.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEzSetting.Location = New System.Drawing.Point(7, 100)
        Me.btnEzSetting.Name = "btnEzSetting"
        Me.btnEzSetting.Size = New System.Drawing.Size(143, 31)
        Me.btnEzSetting.TabIndex = 2
        Me.btnEzSetting.Text = "かんたん設定を開く"
        Me.ToolTip1.SetToolTip(Me.btnEzSetting, "かんたん設定を開きます。")
        Me.btnEzSetting.UseVisualStyleBackColor = True
        '
        'btnAutoPassport
        '
        Me.btnAutoPassport.Enabled = False
        Me.btnAutoPassport.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAutoPassport.Location = New System.Drawing.Point(7, 170)
        Me.btnAutoPassport.Name = "btnAutoPassport"
        Me.btnAutoPassport.Size = New System.Drawing.Size(143, 31)
        Me.btnAutoPassport.TabIndex = 4
        Me.btnAutoPassport.Text = "パスポートトリミング"
        Me.ToolTip1.SetToolTip(Me.btnAutoPassport, "パスポート用の証明写真に適したトリミング機能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "顔の中心、頭の頂点、あごの頂点をマウスで選択し" &
        "ます。")
        Me.btnAutoPassport.UseVisualStyleBackColor = True
        '
        'btnAutoOriginal
        '
        Me.btnAutoOriginal.Enabled = False
        Me.btnAutoOriginal.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAutoOriginal.Location = New System.Drawing.Point(7, 207)
        Me.btnAutoOriginal.Name = "btnAutoOriginal"
        Me.btnAutoOriginal.Size = New System.Drawing.Size(143, 31)
        Me.btnAutoOriginal.TabIndex = 5
        Me.btnAutoOriginal.Text = "オートトリミング"
        Me.ToolTip1.SetToolTip(Me.btnAutoOriginal, "一般的な証明写真に適したトリミング機能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "オートトリミングの比率は、設定で変更する" &
        "ことができます。")
        Me.btnAutoOriginal.UseVisualStyleBackColor = True
        '
        'btnFileSave
        '
        Me.btnFileSave.Enabled = False
        Me.btnFileSave.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFileSave.Location = New System.Drawing.Point(7, 274)
        Me.btnFileSave.Name = "btnFileSave"
        Me.btnFileSave.Size = New System.Drawing.Size(143, 31)
        Me.btnFileSave.TabIndex = 6
        Me.btnFileSave.Text = "ファイルの保存"
        Me.ToolTip1.SetToolTip(Me.btnFileSave, "証明写真を並べたファイルを作成します。")
        Me.btnFileSave.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(7, 311)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(143, 31)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "印刷"
        Me.ToolTip1.SetToolTip(Me.btnPrint, "証明写真をプリンタで印刷します。")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(161, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl)
        Me.SplitContainer1.Panel1MinSize = 200
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(763, 482)
        Me.SplitContainer1.SplitterDistance = 486
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator16, Me.選択中のタブを削除ToolStripMenuItem, Me.ToolStripSeparator18, Me.すべてのタブを閉じるToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(172, 82)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem3.Text = "タブの追加"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(168, 6)
        '
        '選択中のタブを削除ToolStripMenuItem
        '
        Me.選択中のタブを削除ToolStripMenuItem.Name = "選択中のタブを削除ToolStripMenuItem"
        Me.選択中のタブを削除ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.選択中のタブを削除ToolStripMenuItem.Text = "選択中のタブを削除"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(168, 6)
        '
        'すべてのタブを閉じるToolStripMenuItem
        '
        Me.すべてのタブを閉じるToolStripMenuItem.Name = "すべてのタブを閉じるToolStripMenuItem"
        Me.すべてのタブを閉じるToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.すべてのタブを閉じるToolStripMenuItem.Text = "すべてのタブを閉じる"
        '
        'TabControl
        '
        Me.TabControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ItemSize = New System.Drawing.Size(0, 30)
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(484, 480)
        Me.TabControl.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabControl, "タブを追加および削除するには右クリックしてください。")
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.picPreview)
        Me.SplitContainer2.Panel1MinSize = 0
        Me.SplitContainer2.Panel2MinSize = 0
        Me.SplitContainer2.Size = New System.Drawing.Size(270, 480)
        Me.SplitContainer2.SplitterDistance = 424
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 26)
        Me.Panel1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "プレビュー"
        '
        'picPreview
        '
        Me.picPreview.BackColor = System.Drawing.Color.Transparent
        Me.picPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPreview.Location = New System.Drawing.Point(0, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(270, 424)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPreview.TabIndex = 3
        Me.picPreview.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiFile, Me.ToolStripMenuItem1, Me.ToolStripMenuItem6, Me.tmiView, Me.tmiTool, Me.機能の追加ToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(924, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tmiFile
        '
        Me.tmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiFileOpen, Me.tmiBoxOpen, Me.ToolStripSeparator21, Me.tmiFileSaveOverwrite, Me.tmiFileSave, Me.tmiBoxSave, Me.ToolStripSeparator4, Me.tmiPrint, Me.ToolStripSeparator1, Me.tmiExit})
        Me.tmiFile.Name = "tmiFile"
        Me.tmiFile.Size = New System.Drawing.Size(70, 20)
        Me.tmiFile.Text = "ファイル(&F)"
        '
        'tmiFileOpen
        '
        Me.tmiFileOpen.Image = My.Resources.Resources.open
        Me.tmiFileOpen.Name = "tmiFileOpen"
        Me.tmiFileOpen.Size = New System.Drawing.Size(240, 30)
        Me.tmiFileOpen.Text = "ファイルを開く(&O)"
        '
        'tmiBoxOpen
        '
        Me.tmiBoxOpen.Name = "tmiBoxOpen"
        Me.tmiBoxOpen.Size = New System.Drawing.Size(240, 30)
        Me.tmiBoxOpen.Text = "証明写真BOXから開く"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(237, 6)
        '
        'tmiFileSaveOverwrite
        '
        Me.tmiFileSaveOverwrite.Enabled = False
        Me.tmiFileSaveOverwrite.Name = "tmiFileSaveOverwrite"
        Me.tmiFileSaveOverwrite.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tmiFileSaveOverwrite.Size = New System.Drawing.Size(240, 30)
        Me.tmiFileSaveOverwrite.Text = "上書き保存(&S)"
        '
        'tmiFileSave
        '
        Me.tmiFileSave.Enabled = False
        Me.tmiFileSave.Image = My.Resources.Resources.save
        Me.tmiFileSave.Name = "tmiFileSave"
        Me.tmiFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tmiFileSave.Size = New System.Drawing.Size(240, 30)
        Me.tmiFileSave.Text = "名前を付けて保存(&A)"
        '
        'tmiBoxSave
        '
        Me.tmiBoxSave.Enabled = False
        Me.tmiBoxSave.Name = "tmiBoxSave"
        Me.tmiBoxSave.Size = New System.Drawing.Size(240, 30)
        Me.tmiBoxSave.Text = "証明写真BOXに保存"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        'tmiPrint
        '
        Me.tmiPrint.Enabled = False
        Me.tmiPrint.Name = "tmiPrint"
        Me.tmiPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tmiPrint.Size = New System.Drawing.Size(240, 30)
        Me.tmiPrint.Text = "印刷(&P)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'tmiExit
        '
        Me.tmiExit.Name = "tmiExit"
        Me.tmiExit.Size = New System.Drawing.Size(240, 30)
        Me.tmiExit.Text = "終了(&X)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiUndo, Me.tmiRedo, Me.ToolStripSeparator9, Me.tmiRightRotate, Me.tmiLeftRotate})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "編集(&E)"
        '
        'tmiUndo
        '
        Me.tmiUndo.Enabled = False
        Me.tmiUndo.Image = My.Resources.Resources.undo
        Me.tmiUndo.Name = "tmiUndo"
        Me.tmiUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.tmiUndo.Size = New System.Drawing.Size(199, 30)
        Me.tmiUndo.Text = "元に戻す(&U)"
        '
        'tmiRedo
        '
        Me.tmiRedo.Enabled = False
        Me.tmiRedo.Image = My.Resources.Resources.redo
        Me.tmiRedo.Name = "tmiRedo"
        Me.tmiRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.tmiRedo.Size = New System.Drawing.Size(199, 30)
        Me.tmiRedo.Text = "やり直し(&R)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(196, 6)
        '
        'tmiRightRotate
        '
        Me.tmiRightRotate.Enabled = False
        Me.tmiRightRotate.Image = My.Resources.Resources.right
        Me.tmiRightRotate.Name = "tmiRightRotate"
        Me.tmiRightRotate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tmiRightRotate.Size = New System.Drawing.Size(199, 30)
        Me.tmiRightRotate.Text = "右に90度回転"
        '
        'tmiLeftRotate
        '
        Me.tmiLeftRotate.Enabled = False
        Me.tmiLeftRotate.Image = My.Resources.Resources.left
        Me.tmiLeftRotate.Name = "tmiLeftRotate"
        Me.tmiLeftRotate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tmiLeftRotate.Size = New System.Drawing.Size(199, 30)
        Me.tmiLeftRotate.Text = "左に90度回転"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.明度コントラストToolStripMenuItem, Me.色調補正ToolStripMenuItem, Me.ToolStripSeparator17, Me.モノクロ化ToolStripMenuItem, Me.セピア化ToolStripMenuItem, Me.ネガポジ変換ToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem6.Text = "補正(&C)"
        '
        '明度コントラストToolStripMenuItem
        '
        Me.明度コントラストToolStripMenuItem.Enabled = False
        Me.明度コントラストToolStripMenuItem.Name = "明度コントラストToolStripMenuItem"
        Me.明度コントラストToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.明度コントラストToolStripMenuItem.Text = "明るさ・コントラスト"
        '
        '色調補正ToolStripMenuItem
        '
        Me.色調補正ToolStripMenuItem.Enabled = False
        Me.色調補正ToolStripMenuItem.Name = "色調補正ToolStripMenuItem"
        Me.色調補正ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.色調補正ToolStripMenuItem.Text = "色あい"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(156, 6)
        '
        'モノクロ化ToolStripMenuItem
        '
        Me.モノクロ化ToolStripMenuItem.Enabled = False
        Me.モノクロ化ToolStripMenuItem.Name = "モノクロ化ToolStripMenuItem"
        Me.モノクロ化ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.モノクロ化ToolStripMenuItem.Text = "モノクロ化"
        '
        'セピア化ToolStripMenuItem
        '
        Me.セピア化ToolStripMenuItem.Enabled = False
        Me.セピア化ToolStripMenuItem.Name = "セピア化ToolStripMenuItem"
        Me.セピア化ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.セピア化ToolStripMenuItem.Text = "セピア化"
        '
        'ネガポジ変換ToolStripMenuItem
        '
        Me.ネガポジ変換ToolStripMenuItem.Enabled = False
        Me.ネガポジ変換ToolStripMenuItem.Name = "ネガポジ変換ToolStripMenuItem"
        Me.ネガポジ変換ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ネガポジ変換ToolStripMenuItem.Text = "ネガ/ポジ 変換"
        '
        'tmiView
        '
        Me.tmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiPreview, Me.ToolStripSeparator6, Me.tmiEzSetting, Me.tmiSetting, Me.ToolStripSeparator19, Me.tmiSetting2, Me.オプション設定ToolStripMenuItem})
        Me.tmiView.Name = "tmiView"
        Me.tmiView.Size = New System.Drawing.Size(61, 20)
        Me.tmiView.Text = "表示(&V)"
        '
        'tmiPreview
        '
        Me.tmiPreview.Checked = True
        Me.tmiPreview.CheckOnClick = True
        Me.tmiPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tmiPreview.Name = "tmiPreview"
        Me.tmiPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tmiPreview.Size = New System.Drawing.Size(300, 22)
        Me.tmiPreview.Text = "プレビュー表示"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(297, 6)
        '
        'tmiEzSetting
        '
        Me.tmiEzSetting.Name = "tmiEzSetting"
        Me.tmiEzSetting.Size = New System.Drawing.Size(300, 22)
        Me.tmiEzSetting.Text = "かんたん設定"
        '
        'tmiSetting
        '
        Me.tmiSetting.Name = "tmiSetting"
        Me.tmiSetting.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tmiSetting.Size = New System.Drawing.Size(300, 22)
        Me.tmiSetting.Text = "出力設定（用紙サイズなど）"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(297, 6)
        '
        'tmiSetting2
        '
        Me.tmiSetting2.Name = "tmiSetting2"
        Me.tmiSetting2.Size = New System.Drawing.Size(300, 22)
        Me.tmiSetting2.Text = "デジタルプリントの余裕設定"
        '
        'オプション設定ToolStripMenuItem
        '
        Me.オプション設定ToolStripMenuItem.Name = "オプション設定ToolStripMenuItem"
        Me.オプション設定ToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.オプション設定ToolStripMenuItem.Text = "オプション設定"
        '
        'tmiTool
        '
        Me.tmiTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiTilt2, Me.tmiTilt, Me.ToolStripSeparator7, Me.tmiAutoPassport, Me.tmiAutoOriginal, Me.ToolStripSeparator8, Me.tmiAutoSetting})
        Me.tmiTool.Name = "tmiTool"
        Me.tmiTool.Size = New System.Drawing.Size(66, 20)
        Me.tmiTool.Text = "ツール(&T)"
        '
        'tmiTilt2
        '
        Me.tmiTilt2.Enabled = False
        Me.tmiTilt2.Image = My.Resources.Resources.tilt2
        Me.tmiTilt2.Name = "tmiTilt2"
        Me.tmiTilt2.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.tmiTilt2.Size = New System.Drawing.Size(251, 30)
        Me.tmiTilt2.Text = "傾き補正(垂直)"
        '
        'tmiTilt
        '
        Me.tmiTilt.Enabled = False
        Me.tmiTilt.Image = My.Resources.Resources.tilt
        Me.tmiTilt.Name = "tmiTilt"
        Me.tmiTilt.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tmiTilt.Size = New System.Drawing.Size(251, 30)
        Me.tmiTilt.Text = "傾き補正(水平)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(248, 6)
        '
        'tmiAutoPassport
        '
        Me.tmiAutoPassport.Enabled = False
        Me.tmiAutoPassport.Image = My.Resources.Resources.passportTrim
        Me.tmiAutoPassport.Name = "tmiAutoPassport"
        Me.tmiAutoPassport.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tmiAutoPassport.Size = New System.Drawing.Size(251, 30)
        Me.tmiAutoPassport.Text = "パスポートトリミング"
        '
        'tmiAutoOriginal
        '
        Me.tmiAutoOriginal.Enabled = False
        Me.tmiAutoOriginal.Image = My.Resources.Resources.autoTrim
        Me.tmiAutoOriginal.Name = "tmiAutoOriginal"
        Me.tmiAutoOriginal.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tmiAutoOriginal.Size = New System.Drawing.Size(251, 30)
        Me.tmiAutoOriginal.Text = "オートトリミング"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(248, 6)
        '
        'tmiAutoSetting
        '
        Me.tmiAutoSetting.Name = "tmiAutoSetting"
        Me.tmiAutoSetting.Size = New System.Drawing.Size(251, 30)
        Me.tmiAutoSetting.Text = "オートトリミング 比率設定"
        '
        '機能の追加ToolStripMenuItem
        '
        Me.機能の追加ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiGradeup, Me.ToolStripSeparator13, Me.ToolStripMenuItem4, Me.tmiLink})
        Me.機能の追加ToolStripMenuItem.Name = "機能の追加ToolStripMenuItem"
        Me.機能の追加ToolStripMenuItem.Size = New System.Drawing.Size(105, 20)
        Me.機能の追加ToolStripMenuItem.Text = "オプション機能(&G)"
        '
        'tmiGradeup
        '
        Me.tmiGradeup.Name = "tmiGradeup"
        Me.tmiGradeup.Size = New System.Drawing.Size(231, 22)
        Me.tmiGradeup.Text = "機能の追加(ライセンスキー登録)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(228, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.印刷機能ToolStripMenuItem, Me.傾き補正ToolStripMenuItem, Me.ダブルプリントToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem4.Text = "機能のご紹介"
        '
        '印刷機能ToolStripMenuItem
        '
        Me.印刷機能ToolStripMenuItem.Name = "印刷機能ToolStripMenuItem"
        Me.印刷機能ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.印刷機能ToolStripMenuItem.Text = "印刷機能"
        '
        '傾き補正ToolStripMenuItem
        '
        Me.傾き補正ToolStripMenuItem.Name = "傾き補正ToolStripMenuItem"
        Me.傾き補正ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.傾き補正ToolStripMenuItem.Text = "傾き補正機能"
        '
        'ダブルプリントToolStripMenuItem
        '
        Me.ダブルプリントToolStripMenuItem.Name = "ダブルプリントToolStripMenuItem"
        Me.ダブルプリントToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ダブルプリントToolStripMenuItem.Text = "ダブルプリント機能"
        '
        'tmiLink
        '
        Me.tmiLink.Name = "tmiLink"
        Me.tmiLink.Size = New System.Drawing.Size(231, 22)
        Me.tmiLink.Text = "オプション機能のご購入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem5, Me.ToolStripSeparator14, Me.tmiCheckVersion, Me.tmiVersion})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripMenuItem2.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem7.Text = "オンラインマニュアル"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem5.Text = "サポート掲示板"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(174, 6)
        '
        'tmiCheckVersion
        '
        Me.tmiCheckVersion.Name = "tmiCheckVersion"
        Me.tmiCheckVersion.Size = New System.Drawing.Size(177, 22)
        Me.tmiCheckVersion.Text = "最新バージョンの確認"
        '
        'tmiVersion
        '
        Me.tmiVersion.Name = "tmiVersion"
        Me.tmiVersion.Size = New System.Drawing.Size(177, 22)
        Me.tmiVersion.Text = "バージョン情報(&V)"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.tsbHCenter, Me.ToolStripSeparator3, Me.tsbVCenter})
        Me.ToolStrip2.Location = New System.Drawing.Point(347, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(183, 31)
        Me.ToolStrip2.TabIndex = 2
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(103, 28)
        Me.ToolStripLabel1.Text = "センターラインの表示"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbHCenter
        '
        Me.tsbHCenter.CheckOnClick = True
        Me.tsbHCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHCenter.Image = My.Resources.Resources.centerv
        Me.tsbHCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHCenter.Name = "tsbHCenter"
        Me.tsbHCenter.Size = New System.Drawing.Size(28, 28)
        Me.tsbHCenter.Text = "縦"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbVCenter
        '
        Me.tsbVCenter.CheckOnClick = True
        Me.tsbVCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVCenter.Image = My.Resources.Resources.centerh
        Me.tsbVCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVCenter.Name = "tsbVCenter"
        Me.tsbVCenter.Size = New System.Drawing.Size(28, 28)
        Me.tsbVCenter.Text = "横"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator5, Me.tcbScale})
        Me.ToolStrip3.Location = New System.Drawing.Point(530, 24)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(246, 27)
        Me.ToolStrip3.TabIndex = 3
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(43, 22)
        Me.ToolStripLabel2.Text = "スケール"
        Me.ToolStripLabel2.ToolTipText = "縮小スケール"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tcbScale
        '
        Me.tcbScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tcbScale.DropDownWidth = 100
        Me.tcbScale.Items.AddRange(New Object() {"200%", "150%", "100%", "75%", "50%", "33%", "25%", "10%", "自動調整"})
        Me.tcbScale.Name = "tcbScale"
        Me.tcbScale.Size = New System.Drawing.Size(150, 25)
        Me.tcbScale.ToolTipText = "縮小スケール"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "画像ファイル(*.jpg;*.bmp)|*.jpg;*.bmp|JPEGファイル(*.jpg)|*.jpg|ビットマップファイル(*.bmp)|*.bmp|" &
    "すべてのファイル(*.*)|*.*"
        Me.OpenFileDialog1.Multiselect = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "jpg"
        Me.SaveFileDialog1.Filter = "JPEGファイル(*.jpg)|*.jpg|ビットマップファイル(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "stsuku Document"
        '
        'MainForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(924, 559)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "MainForm"
        Me.Text = "証明写真をつくろう！"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
