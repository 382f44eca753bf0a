<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintSettingForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintSettingForm))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblDblPrint = New System.Windows.Forms.Label()
        Me.gpbAmount2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbxPics2 = New System.Windows.Forms.ComboBox()
        Me.tbxPics2 = New System.Windows.Forms.TextBox()
        Me.gpbAmount1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbxPics = New System.Windows.Forms.ComboBox()
        Me.tbxPics = New System.Windows.Forms.TextBox()
        Me.gpbDirection = New System.Windows.Forms.GroupBox()
        Me.rbnRoll = New System.Windows.Forms.RadioButton()
        Me.rbnNone = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtPrintName = New System.Windows.Forms.TextBox()
        Me.nudPeriodSpaceY = New System.Windows.Forms.NumericUpDown()
        Me.nudPeriodSpaceX = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginTop = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPaperSize = New System.Windows.Forms.TextBox()
        Me.btnPrinterSettings = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudDrawStringMargin = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudDrawStringSize = New System.Windows.Forms.NumericUpDown()
        Me.chkDrawFileName = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbxDrawLines = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudExtraSpace = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.pnlUpdate = New System.Windows.Forms.Panel()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.lblPrintSAMPLE = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SizeSelector1 = New draritro.stsuku.SizeSelector()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.gpbAmount2.SuspendLayout()
        Me.gpbAmount1.SuspendLayout()
        Me.gpbDirection.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudPeriodSpaceY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPeriodSpaceX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.nudDrawStringMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDrawStringSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtraSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUpdate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(523, 284)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 31)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(427, 284)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 31)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "印刷"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.lblDblPrint)
        Me.Panel2.Controls.Add(Me.gpbAmount2)
        Me.Panel2.Controls.Add(Me.gpbAmount1)
        Me.Panel2.Controls.Add(Me.gpbDirection)
        Me.Panel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.Location = New System.Drawing.Point(411, 28)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(202, 243)
        Me.Panel2.TabIndex = 14
        '
        'lblDblPrint
        '
        Me.lblDblPrint.AutoSize = True
        Me.lblDblPrint.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDblPrint.ForeColor = System.Drawing.Color.Blue
        Me.lblDblPrint.Location = New System.Drawing.Point(14, 223)
        Me.lblDblPrint.Name = "lblDblPrint"
        Me.lblDblPrint.Size = New System.Drawing.Size(174, 15)
        Me.lblDblPrint.TabIndex = 7
        Me.lblDblPrint.Text = "※ ダブルプリント機能（試用版）"
        Me.lblDblPrint.Visible = False
        '
        'gpbAmount2
        '
        Me.gpbAmount2.Controls.Add(Me.Label3)
        Me.gpbAmount2.Controls.Add(Me.Label17)
        Me.gpbAmount2.Controls.Add(Me.Label35)
        Me.gpbAmount2.Controls.Add(Me.cbxPics2)
        Me.gpbAmount2.Controls.Add(Me.tbxPics2)
        Me.gpbAmount2.Location = New System.Drawing.Point(13, 149)
        Me.gpbAmount2.Name = "gpbAmount2"
        Me.gpbAmount2.Size = New System.Drawing.Size(173, 69)
        Me.gpbAmount2.TabIndex = 4
        Me.gpbAmount2.TabStop = False
        Me.gpbAmount2.Text = "ダブルプリントの枚数"
        Me.ToolTip1.SetToolTip(Me.gpbAmount2, "2つ目のサイズを配置する枚数を設定できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "配置できる枚数は、1つ目のサイズの枚数によって決まります。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(82, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "/"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(63, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "枚"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(146, 37)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 15)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "枚"
        '
        'cbxPics2
        '
        Me.cbxPics2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPics2.FormattingEnabled = True
        Me.cbxPics2.Location = New System.Drawing.Point(12, 30)
        Me.cbxPics2.Name = "cbxPics2"
        Me.cbxPics2.Size = New System.Drawing.Size(45, 23)
        Me.cbxPics2.TabIndex = 0
        '
        'tbxPics2
        '
        Me.tbxPics2.Location = New System.Drawing.Point(100, 30)
        Me.tbxPics2.Name = "tbxPics2"
        Me.tbxPics2.ReadOnly = True
        Me.tbxPics2.Size = New System.Drawing.Size(40, 23)
        Me.tbxPics2.TabIndex = 2
        '
        'gpbAmount1
        '
        Me.gpbAmount1.Controls.Add(Me.Label2)
        Me.gpbAmount1.Controls.Add(Me.Label15)
        Me.gpbAmount1.Controls.Add(Me.Label11)
        Me.gpbAmount1.Controls.Add(Me.cbxPics)
        Me.gpbAmount1.Controls.Add(Me.tbxPics)
        Me.gpbAmount1.Location = New System.Drawing.Point(13, 78)
        Me.gpbAmount1.Name = "gpbAmount1"
        Me.gpbAmount1.Size = New System.Drawing.Size(173, 65)
        Me.gpbAmount1.TabIndex = 5
        Me.gpbAmount1.TabStop = False
        Me.gpbAmount1.Text = "証明写真の枚数"
        Me.ToolTip1.SetToolTip(Me.gpbAmount1, "配置する証明写真の枚数を設定します。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(82, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "/"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(63, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 15)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "枚"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(146, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "枚"
        '
        'cbxPics
        '
        Me.cbxPics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPics.FormattingEnabled = True
        Me.cbxPics.Location = New System.Drawing.Point(12, 26)
        Me.cbxPics.Name = "cbxPics"
        Me.cbxPics.Size = New System.Drawing.Size(45, 23)
        Me.cbxPics.TabIndex = 0
        '
        'tbxPics
        '
        Me.tbxPics.Location = New System.Drawing.Point(100, 26)
        Me.tbxPics.Name = "tbxPics"
        Me.tbxPics.ReadOnly = True
        Me.tbxPics.Size = New System.Drawing.Size(40, 23)
        Me.tbxPics.TabIndex = 2
        '
        'gpbDirection
        '
        Me.gpbDirection.Controls.Add(Me.rbnRoll)
        Me.gpbDirection.Controls.Add(Me.rbnNone)
        Me.gpbDirection.Location = New System.Drawing.Point(13, 12)
        Me.gpbDirection.Name = "gpbDirection"
        Me.gpbDirection.Size = New System.Drawing.Size(173, 60)
        Me.gpbDirection.TabIndex = 6
        Me.gpbDirection.TabStop = False
        Me.gpbDirection.Text = "印刷方向"
        Me.ToolTip1.SetToolTip(Me.gpbDirection, "印刷方向を変更することで、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "用紙1枚に配置できる枚数が増える場合があります。")
        '
        'rbnRoll
        '
        Me.rbnRoll.AutoSize = True
        Me.rbnRoll.Location = New System.Drawing.Point(85, 27)
        Me.rbnRoll.Name = "rbnRoll"
        Me.rbnRoll.Size = New System.Drawing.Size(37, 19)
        Me.rbnRoll.TabIndex = 1
        Me.rbnRoll.Text = "横"
        Me.rbnRoll.UseVisualStyleBackColor = True
        '
        'rbnNone
        '
        Me.rbnNone.AutoSize = True
        Me.rbnNone.Checked = True
        Me.rbnNone.Location = New System.Drawing.Point(12, 27)
        Me.rbnNone.Name = "rbnNone"
        Me.rbnNone.Size = New System.Drawing.Size(37, 19)
        Me.rbnNone.TabIndex = 0
        Me.rbnNone.TabStop = True
        Me.rbnNone.Text = "縦"
        Me.rbnNone.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SizeSelector1)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(389, 238)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ダブルプリント"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 28)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "写真サイズの選択（ダブルプリント用）"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(130, 25)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(397, 271)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtPrintName)
        Me.TabPage1.Controls.Add(Me.nudPeriodSpaceY)
        Me.TabPage1.Controls.Add(Me.nudPeriodSpaceX)
        Me.TabPage1.Controls.Add(Me.nudMarginTop)
        Me.TabPage1.Controls.Add(Me.nudMarginLeft)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtPaperSize)
        Me.TabPage1.Controls.Add(Me.btnPrinterSettings)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(389, 238)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "プリンター設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtPrintName
        '
        Me.txtPrintName.Location = New System.Drawing.Point(81, 24)
        Me.txtPrintName.Name = "txtPrintName"
        Me.txtPrintName.ReadOnly = True
        Me.txtPrintName.Size = New System.Drawing.Size(298, 23)
        Me.txtPrintName.TabIndex = 19
        '
        'nudPeriodSpaceY
        '
        Me.nudPeriodSpaceY.Location = New System.Drawing.Point(187, 179)
        Me.nudPeriodSpaceY.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudPeriodSpaceY.Name = "nudPeriodSpaceY"
        Me.nudPeriodSpaceY.Size = New System.Drawing.Size(47, 23)
        Me.nudPeriodSpaceY.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.nudPeriodSpaceY, "縦方向の写真と写真の間隔を設定します。")
        Me.nudPeriodSpaceY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPeriodSpaceX
        '
        Me.nudPeriodSpaceX.Location = New System.Drawing.Point(187, 147)
        Me.nudPeriodSpaceX.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudPeriodSpaceX.Name = "nudPeriodSpaceX"
        Me.nudPeriodSpaceX.Size = New System.Drawing.Size(47, 23)
        Me.nudPeriodSpaceX.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.nudPeriodSpaceX, "横方向の写真と写真の間隔を設定します。")
        Me.nudPeriodSpaceX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMarginTop
        '
        Me.nudMarginTop.Location = New System.Drawing.Point(55, 147)
        Me.nudMarginTop.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudMarginTop.Name = "nudMarginTop"
        Me.nudMarginTop.Size = New System.Drawing.Size(47, 23)
        Me.nudMarginTop.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.nudMarginTop, "用紙の上端から、証明写真までの間隔を設定します。")
        Me.nudMarginTop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMarginLeft
        '
        Me.nudMarginLeft.Location = New System.Drawing.Point(55, 179)
        Me.nudMarginLeft.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudMarginLeft.Name = "nudMarginLeft"
        Me.nudMarginLeft.Size = New System.Drawing.Size(47, 23)
        Me.nudMarginLeft.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.nudMarginLeft, "用紙の左端から、証明写真までの間隔を設定します。")
        Me.nudMarginLeft.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(147, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 15)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "写真間隔の設定"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(239, 181)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 15)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "mm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(109, 181)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 15)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(31, 181)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 15)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "左"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(162, 181)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 15)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "縦"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(239, 149)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 15)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "mm"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(162, 151)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 15)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "横"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(109, 149)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 15)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "mm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(31, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 15)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "上"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "マージン設定"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "用紙サイズ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(25, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "プリンター"
        '
        'txtPaperSize
        '
        Me.txtPaperSize.Location = New System.Drawing.Point(81, 53)
        Me.txtPaperSize.Name = "txtPaperSize"
        Me.txtPaperSize.ReadOnly = True
        Me.txtPaperSize.Size = New System.Drawing.Size(182, 23)
        Me.txtPaperSize.TabIndex = 2
        '
        'btnPrinterSettings
        '
        Me.btnPrinterSettings.Location = New System.Drawing.Point(275, 56)
        Me.btnPrinterSettings.Name = "btnPrinterSettings"
        Me.btnPrinterSettings.Size = New System.Drawing.Size(103, 34)
        Me.btnPrinterSettings.TabIndex = 0
        Me.btnPrinterSettings.Text = "設定画面を開く"
        Me.btnPrinterSettings.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.nudDrawStringMargin)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.nudDrawStringSize)
        Me.TabPage3.Controls.Add(Me.chkDrawFileName)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.nudOffset)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.cbxDrawLines)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.nudExtraSpace)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(389, 238)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "その他"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(178, 170)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 15)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "pt"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(178, 197)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 15)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "mm"
        '
        'nudDrawStringMargin
        '
        Me.nudDrawStringMargin.Location = New System.Drawing.Point(125, 194)
        Me.nudDrawStringMargin.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDrawStringMargin.Name = "nudDrawStringMargin"
        Me.nudDrawStringMargin.Size = New System.Drawing.Size(47, 23)
        Me.nudDrawStringMargin.TabIndex = 24
        Me.nudDrawStringMargin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(51, 197)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 15)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "マージン"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(51, 171)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 15)
        Me.Label27.TabIndex = 22
        Me.Label27.Text = "フォントサイズ"
        '
        'nudDrawStringSize
        '
        Me.nudDrawStringSize.Location = New System.Drawing.Point(125, 169)
        Me.nudDrawStringSize.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudDrawStringSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDrawStringSize.Name = "nudDrawStringSize"
        Me.nudDrawStringSize.Size = New System.Drawing.Size(47, 23)
        Me.nudDrawStringSize.TabIndex = 21
        Me.nudDrawStringSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkDrawFileName
        '
        Me.chkDrawFileName.AutoSize = True
        Me.chkDrawFileName.Location = New System.Drawing.Point(26, 143)
        Me.chkDrawFileName.Name = "chkDrawFileName"
        Me.chkDrawFileName.Size = New System.Drawing.Size(364, 19)
        Me.chkDrawFileName.TabIndex = 20
        Me.chkDrawFileName.Text = "ファイル名を印字する（証明写真BOXの場合は、写真の名前を印字）"
        Me.ToolTip1.SetToolTip(Me.chkDrawFileName, "用紙の左上と右下に、ファイル名を印字します。（必要に応じて、マージン設定をしてください。）")
        Me.chkDrawFileName.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(178, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "枚目から印刷"
        '
        'nudOffset
        '
        Me.nudOffset.Location = New System.Drawing.Point(126, 97)
        Me.nudOffset.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOffset.Name = "nudOffset"
        Me.nudOffset.Size = New System.Drawing.Size(47, 23)
        Me.nudOffset.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.nudOffset, "指定した枚数分、印刷を行わないように設定できます")
        Me.nudOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "印刷開始位置"
        '
        'cbxDrawLines
        '
        Me.cbxDrawLines.AutoSize = True
        Me.cbxDrawLines.Location = New System.Drawing.Point(225, 59)
        Me.cbxDrawLines.Name = "cbxDrawLines"
        Me.cbxDrawLines.Size = New System.Drawing.Size(136, 19)
        Me.cbxDrawLines.TabIndex = 14
        Me.cbxDrawLines.Text = "カット用の線を描画する"
        Me.cbxDrawLines.UseVisualStyleBackColor = True
        Me.cbxDrawLines.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "写真周りの余白"
        '
        'nudExtraSpace
        '
        Me.nudExtraSpace.Location = New System.Drawing.Point(126, 58)
        Me.nudExtraSpace.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudExtraSpace.Name = "nudExtraSpace"
        Me.nudExtraSpace.Size = New System.Drawing.Size(47, 23)
        Me.nudExtraSpace.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudExtraSpace, "写真周りに余裕を持たせることができます。")
        Me.nudExtraSpace.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(178, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 12)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 28)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "その他の設定"
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(3, 327)
        Me.PrintPreviewControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(639, 318)
        Me.PrintPreviewControl1.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.PrintPreviewControl1, "ダブルクリックで等倍表示/全体表示を切り替えます。")
        Me.PrintPreviewControl1.UseAntiAlias = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'pnlUpdate
        '
        Me.pnlUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUpdate.Controls.Add(Me.Label7)
        Me.pnlUpdate.Controls.Add(Me.btnUpdate)
        Me.pnlUpdate.Location = New System.Drawing.Point(444, 337)
        Me.pnlUpdate.Name = "pnlUpdate"
        Me.pnlUpdate.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlUpdate.Size = New System.Drawing.Size(169, 72)
        Me.pnlUpdate.TabIndex = 17
        Me.pnlUpdate.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(13, 29)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(114, 30)
        Me.btnUpdate.TabIndex = 0
        Me.btnUpdate.Text = "プレビューを更新"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'lblPrintSAMPLE
        '
        Me.lblPrintSAMPLE.AutoSize = True
        Me.lblPrintSAMPLE.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrintSAMPLE.ForeColor = System.Drawing.Color.Red
        Me.lblPrintSAMPLE.Location = New System.Drawing.Point(7, 279)
        Me.lblPrintSAMPLE.Name = "lblPrintSAMPLE"
        Me.lblPrintSAMPLE.Size = New System.Drawing.Size(410, 15)
        Me.lblPrintSAMPLE.TabIndex = 18
        Me.lblPrintSAMPLE.Text = "※ 「印刷機能」のライセンスが登録されていないため、「SAMPLE」が印字されます。"
        Me.lblPrintSAMPLE.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(21, 304)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(334, 15)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "↓ プレビューをダブルクリックして 等倍表示/全体表示を切り替えます。"
        '
        'SizeSelector1
        '
        Me.SizeSelector1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SizeSelector1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SizeSelector1.Location = New System.Drawing.Point(12, 44)
        Me.SizeSelector1.Margin = New System.Windows.Forms.Padding(4)
        Me.SizeSelector1.Mode = draritro.stsuku.SizeSetEnum.PhotoSize
        Me.SizeSelector1.Name = "SizeSelector1"
        Me.SizeSelector1.Size = New System.Drawing.Size(366, 187)
        Me.SizeSelector1.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(10, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 15)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "設定内容が変更されました。"
        '
        'PrintSettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(647, 651)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblPrintSAMPLE)
        Me.Controls.Add(Me.pnlUpdate)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PrintSettingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gpbAmount2.ResumeLayout(False)
        Me.gpbAmount2.PerformLayout()
        Me.gpbAmount1.ResumeLayout(False)
        Me.gpbAmount1.PerformLayout()
        Me.gpbDirection.ResumeLayout(False)
        Me.gpbDirection.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudPeriodSpaceY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPeriodSpaceX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nudDrawStringMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDrawStringSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtraSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUpdate.ResumeLayout(False)
        Me.pnlUpdate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gpbAmount2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cbxPics2 As System.Windows.Forms.ComboBox
    Friend WithEvents tbxPics2 As System.Windows.Forms.TextBox
    Friend WithEvents gpbAmount1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbxPics As System.Windows.Forms.ComboBox
    Friend WithEvents tbxPics As System.Windows.Forms.TextBox
    Friend WithEvents gpbDirection As System.Windows.Forms.GroupBox
    Friend WithEvents rbnRoll As System.Windows.Forms.RadioButton
    Friend WithEvents rbnNone As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SizeSelector1 As draritro.stsuku.SizeSelector
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblDblPrint As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnPrinterSettings As System.Windows.Forms.Button
    Friend WithEvents txtPaperSize As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPeriodSpaceY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPeriodSpaceX As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents txtPrintName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbxDrawLines As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudExtraSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents pnlUpdate As System.Windows.Forms.Panel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPrintSAMPLE As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkDrawFileName As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudDrawStringMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudDrawStringSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
