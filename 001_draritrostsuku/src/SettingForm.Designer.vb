<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingForm))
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
        Me.SizeSelector2 = New draritro.stsuku.SizeSelector()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SizeSelector1 = New draritro.stsuku.SizeSelector()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbxDrawPrintSize = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudDrawStringMargin = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudDrawStringSize = New System.Windows.Forms.NumericUpDown()
        Me.chkDrawFileName = New System.Windows.Forms.CheckBox()
        Me.nudMarginTop = New System.Windows.Forms.NumericUpDown()
        Me.nudMarginLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudPeriodSpaceY = New System.Windows.Forms.NumericUpDown()
        Me.cbxDrawLines = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudExtraSpace = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudPeriodSpaceX = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSaveDefault = New System.Windows.Forms.CheckBox()
        Me.Panel2.SuspendLayout()
        Me.gpbAmount2.SuspendLayout()
        Me.gpbAmount1.SuspendLayout()
        Me.gpbDirection.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.nudDrawStringMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDrawStringSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPeriodSpaceY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtraSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPeriodSpaceX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(507, 291)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 31)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(402, 291)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(97, 31)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.lblDblPrint)
        Me.Panel2.Controls.Add(Me.gpbAmount2)
        Me.Panel2.Controls.Add(Me.gpbAmount1)
        Me.Panel2.Controls.Add(Me.gpbDirection)
        Me.Panel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.Location = New System.Drawing.Point(405, 26)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(203, 252)
        Me.Panel2.TabIndex = 14
        '
        'lblDblPrint
        '
        Me.lblDblPrint.AutoSize = True
        Me.lblDblPrint.Location = New System.Drawing.Point(11, 212)
        Me.lblDblPrint.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDblPrint.Name = "lblDblPrint"
        Me.lblDblPrint.Size = New System.Drawing.Size(187, 15)
        Me.lblDblPrint.TabIndex = 7
        Me.lblDblPrint.Text = "※ オプション機能をお試しいただけます"
        Me.lblDblPrint.Visible = False
        '
        'gpbAmount2
        '
        Me.gpbAmount2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbAmount2.Controls.Add(Me.Label3)
        Me.gpbAmount2.Controls.Add(Me.Label17)
        Me.gpbAmount2.Controls.Add(Me.Label35)
        Me.gpbAmount2.Controls.Add(Me.cbxPics2)
        Me.gpbAmount2.Controls.Add(Me.tbxPics2)
        Me.gpbAmount2.Location = New System.Drawing.Point(7, 145)
        Me.gpbAmount2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbAmount2.Name = "gpbAmount2"
        Me.gpbAmount2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbAmount2.Size = New System.Drawing.Size(186, 58)
        Me.gpbAmount2.TabIndex = 4
        Me.gpbAmount2.TabStop = False
        Me.gpbAmount2.Text = "ダブルプリントの枚数"
        Me.ToolTip1.SetToolTip(Me.gpbAmount2, "2つ目のサイズを配置する枚数を設定できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "配置できる" &
        "枚数は、1つ目のサイズの枚数によって決まります。")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(93, 29)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "/"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(67, 29)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "枚"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(153, 29)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 15)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "枚"
        '
        'cbxPics2
        '
        Me.cbxPics2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPics2.FormattingEnabled = True
        Me.cbxPics2.Location = New System.Drawing.Point(14, 25)
        Me.cbxPics2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbxPics2.Name = "cbxPics2"
        Me.cbxPics2.Size = New System.Drawing.Size(50, 23)
        Me.cbxPics2.TabIndex = 0
        '
        'tbxPics2
        '
        Me.tbxPics2.Location = New System.Drawing.Point(117, 25)
        Me.tbxPics2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbxPics2.Name = "tbxPics2"
        Me.tbxPics2.ReadOnly = True
        Me.tbxPics2.Size = New System.Drawing.Size(35, 23)
        Me.tbxPics2.TabIndex = 2
        '
        'gpbAmount1
        '
        Me.gpbAmount1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbAmount1.Controls.Add(Me.Label2)
        Me.gpbAmount1.Controls.Add(Me.Label15)
        Me.gpbAmount1.Controls.Add(Me.Label11)
        Me.gpbAmount1.Controls.Add(Me.cbxPics)
        Me.gpbAmount1.Controls.Add(Me.tbxPics)
        Me.gpbAmount1.Location = New System.Drawing.Point(7, 75)
        Me.gpbAmount1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbAmount1.Name = "gpbAmount1"
        Me.gpbAmount1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbAmount1.Size = New System.Drawing.Size(186, 54)
        Me.gpbAmount1.TabIndex = 5
        Me.gpbAmount1.TabStop = False
        Me.gpbAmount1.Text = "証明写真の枚数"
        Me.ToolTip1.SetToolTip(Me.gpbAmount1, "配置する証明写真の枚数を設定します。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "/"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(67, 26)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 15)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "枚"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(153, 26)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "枚"
        '
        'cbxPics
        '
        Me.cbxPics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPics.FormattingEnabled = True
        Me.cbxPics.Location = New System.Drawing.Point(14, 22)
        Me.cbxPics.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbxPics.Name = "cbxPics"
        Me.cbxPics.Size = New System.Drawing.Size(50, 23)
        Me.cbxPics.TabIndex = 0
        '
        'tbxPics
        '
        Me.tbxPics.Location = New System.Drawing.Point(117, 22)
        Me.tbxPics.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbxPics.Name = "tbxPics"
        Me.tbxPics.ReadOnly = True
        Me.tbxPics.Size = New System.Drawing.Size(35, 23)
        Me.tbxPics.TabIndex = 2
        '
        'gpbDirection
        '
        Me.gpbDirection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbDirection.Controls.Add(Me.rbnRoll)
        Me.gpbDirection.Controls.Add(Me.rbnNone)
        Me.gpbDirection.Location = New System.Drawing.Point(7, 7)
        Me.gpbDirection.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbDirection.Name = "gpbDirection"
        Me.gpbDirection.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gpbDirection.Size = New System.Drawing.Size(186, 57)
        Me.gpbDirection.TabIndex = 6
        Me.gpbDirection.TabStop = False
        Me.gpbDirection.Text = "用紙への出力方向"
        Me.ToolTip1.SetToolTip(Me.gpbDirection, "用紙に出力する方向を変更することで、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "用紙1枚に配置で" &
        "きる枚数が増える場合があります。")
        '
        'rbnRoll
        '
        Me.rbnRoll.AutoSize = True
        Me.rbnRoll.Location = New System.Drawing.Point(93, 25)
        Me.rbnRoll.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbnRoll.Name = "rbnRoll"
        Me.rbnRoll.Size = New System.Drawing.Size(75, 19)
        Me.rbnRoll.TabIndex = 1
        Me.rbnRoll.Text = "90度回転"
        Me.rbnRoll.UseVisualStyleBackColor = True
        '
        'rbnNone
        '
        Me.rbnNone.AutoSize = True
        Me.rbnNone.Checked = True
        Me.rbnNone.Location = New System.Drawing.Point(16, 25)
        Me.rbnNone.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbnNone.Name = "rbnNone"
        Me.rbnNone.Size = New System.Drawing.Size(62, 19)
        Me.rbnNone.TabIndex = 0
        Me.rbnNone.TabStop = True
        Me.rbnNone.Text = "そのまま"
        Me.rbnNone.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SizeSelector2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage2.Size = New System.Drawing.Size(386, 241)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ダブルプリント"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SizeSelector2
        '
        Me.SizeSelector2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SizeSelector2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SizeSelector2.Location = New System.Drawing.Point(6, 34)
        Me.SizeSelector2.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.SizeSelector2.Mode = draritro.stsuku.SizeSetEnum.PhotoSize
        Me.SizeSelector2.Name = "SizeSelector2"
        Me.SizeSelector2.Size = New System.Drawing.Size(374, 201)
        Me.SizeSelector2.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 28)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "写真サイズの選択（ダブルプリント用）"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SizeSelector1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage1.Size = New System.Drawing.Size(386, 241)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "用紙サイズ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SizeSelector1
        '
        Me.SizeSelector1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SizeSelector1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SizeSelector1.Location = New System.Drawing.Point(6, 34)
        Me.SizeSelector1.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.SizeSelector1.Mode = draritro.stsuku.SizeSetEnum.PrintSize
        Me.SizeSelector1.Name = "SizeSelector1"
        Me.SizeSelector1.Size = New System.Drawing.Size(374, 201)
        Me.SizeSelector1.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 28)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "用紙サイズの選択"
        '
        'cbxDrawPrintSize
        '
        Me.cbxDrawPrintSize.AutoSize = True
        Me.cbxDrawPrintSize.Location = New System.Drawing.Point(20, 191)
        Me.cbxDrawPrintSize.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbxDrawPrintSize.Name = "cbxDrawPrintSize"
        Me.cbxDrawPrintSize.Size = New System.Drawing.Size(131, 19)
        Me.cbxDrawPrintSize.TabIndex = 15
        Me.cbxDrawPrintSize.Text = "用紙サイズを印字する"
        Me.cbxDrawPrintSize.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ItemSize = New System.Drawing.Size(140, 25)
        Me.TabControl1.Location = New System.Drawing.Point(7, 7)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(394, 274)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cbxDrawPrintSize)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.nudDrawStringMargin)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.nudDrawStringSize)
        Me.TabPage3.Controls.Add(Me.chkDrawFileName)
        Me.TabPage3.Controls.Add(Me.nudMarginTop)
        Me.TabPage3.Controls.Add(Me.nudMarginLeft)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.nudPeriodSpaceY)
        Me.TabPage3.Controls.Add(Me.cbxDrawLines)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.nudExtraSpace)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.nudPeriodSpaceX)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.TabPage3.Size = New System.Drawing.Size(386, 241)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "その他"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(311, 188)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 15)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "pt"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(311, 215)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 15)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "mm"
        '
        'nudDrawStringMargin
        '
        Me.nudDrawStringMargin.Location = New System.Drawing.Point(259, 212)
        Me.nudDrawStringMargin.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDrawStringMargin.Name = "nudDrawStringMargin"
        Me.nudDrawStringMargin.Size = New System.Drawing.Size(47, 23)
        Me.nudDrawStringMargin.TabIndex = 30
        Me.nudDrawStringMargin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(185, 215)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 15)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "マージン"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(185, 190)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 15)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "フォントサイズ"
        '
        'nudDrawStringSize
        '
        Me.nudDrawStringSize.Location = New System.Drawing.Point(259, 187)
        Me.nudDrawStringSize.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudDrawStringSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDrawStringSize.Name = "nudDrawStringSize"
        Me.nudDrawStringSize.Size = New System.Drawing.Size(47, 23)
        Me.nudDrawStringSize.TabIndex = 27
        Me.nudDrawStringSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkDrawFileName
        '
        Me.chkDrawFileName.AutoSize = True
        Me.chkDrawFileName.Location = New System.Drawing.Point(20, 163)
        Me.chkDrawFileName.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkDrawFileName.Name = "chkDrawFileName"
        Me.chkDrawFileName.Size = New System.Drawing.Size(364, 19)
        Me.chkDrawFileName.TabIndex = 25
        Me.chkDrawFileName.Text = "ファイル名を印字する（証明写真BOXの場合は、写真の名前を印字）"
        Me.ToolTip1.SetToolTip(Me.chkDrawFileName, "用紙の左上と右下に、ファイル名を印字します。（必要に応じて、マージン設定をしてください。）")
        Me.chkDrawFileName.UseVisualStyleBackColor = True
        '
        'nudMarginTop
        '
        Me.nudMarginTop.Location = New System.Drawing.Point(61, 101)
        Me.nudMarginTop.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.nudMarginTop.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudMarginTop.Name = "nudMarginTop"
        Me.nudMarginTop.Size = New System.Drawing.Size(47, 23)
        Me.nudMarginTop.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.nudMarginTop, "用紙の上端から、証明写真までの間隔を設定します。")
        Me.nudMarginTop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMarginLeft
        '
        Me.nudMarginLeft.Location = New System.Drawing.Point(61, 125)
        Me.nudMarginLeft.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.nudMarginLeft.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudMarginLeft.Name = "nudMarginLeft"
        Me.nudMarginLeft.Size = New System.Drawing.Size(47, 23)
        Me.nudMarginLeft.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.nudMarginLeft, "用紙の左端から、証明写真までの間隔を設定します。")
        Me.nudMarginLeft.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(111, 129)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 15)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(34, 125)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 15)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "左"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(111, 105)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 15)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "mm"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(34, 101)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 15)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "上"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 80)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 15)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "マージン設定(左上)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(166, 128)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "縦"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(245, 129)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 15)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "mm"
        '
        'nudPeriodSpaceY
        '
        Me.nudPeriodSpaceY.Location = New System.Drawing.Point(194, 125)
        Me.nudPeriodSpaceY.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.nudPeriodSpaceY.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudPeriodSpaceY.Name = "nudPeriodSpaceY"
        Me.nudPeriodSpaceY.Size = New System.Drawing.Size(47, 23)
        Me.nudPeriodSpaceY.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.nudPeriodSpaceY, "写真と写真の間隔を設定できます。")
        Me.nudPeriodSpaceY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cbxDrawLines
        '
        Me.cbxDrawLines.AutoSize = True
        Me.cbxDrawLines.Location = New System.Drawing.Point(209, 44)
        Me.cbxDrawLines.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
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
        Me.Label9.Location = New System.Drawing.Point(17, 44)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "写真周りの余白"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(166, 105)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 15)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "横"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(166, 80)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "写真の間隔"
        '
        'nudExtraSpace
        '
        Me.nudExtraSpace.Location = New System.Drawing.Point(112, 43)
        Me.nudExtraSpace.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.nudExtraSpace.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudExtraSpace.Name = "nudExtraSpace"
        Me.nudExtraSpace.Size = New System.Drawing.Size(39, 23)
        Me.nudExtraSpace.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudExtraSpace, "写真周りに余裕を持たせることができます。")
        Me.nudExtraSpace.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(155, 47)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(245, 108)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 28)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "その他の設定"
        '
        'nudPeriodSpaceX
        '
        Me.nudPeriodSpaceX.Location = New System.Drawing.Point(194, 104)
        Me.nudPeriodSpaceX.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.nudPeriodSpaceX.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudPeriodSpaceX.Name = "nudPeriodSpaceX"
        Me.nudPeriodSpaceX.Size = New System.Drawing.Size(47, 23)
        Me.nudPeriodSpaceX.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nudPeriodSpaceX, "写真と写真の間隔を設定できます。")
        Me.nudPeriodSpaceX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkSaveDefault
        '
        Me.chkSaveDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSaveDefault.AutoSize = True
        Me.chkSaveDefault.Checked = True
        Me.chkSaveDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveDefault.Location = New System.Drawing.Point(22, 296)
        Me.chkSaveDefault.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkSaveDefault.Name = "chkSaveDefault"
        Me.chkSaveDefault.Size = New System.Drawing.Size(206, 19)
        Me.chkSaveDefault.TabIndex = 16
        Me.chkSaveDefault.Text = "現在の設定をデフォルトとして保存する"
        Me.ToolTip1.SetToolTip(Me.chkSaveDefault, "デフォルトに設定")
        Me.chkSaveDefault.UseVisualStyleBackColor = True
        '
        'SettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(615, 330)
        Me.Controls.Add(Me.chkSaveDefault)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.Name = "SettingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ファイルの保存"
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
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nudDrawStringMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDrawStringSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPeriodSpaceY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtraSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPeriodSpaceX, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents SizeSelector2 As draritro.stsuku.SizeSelector
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SizeSelector1 As draritro.stsuku.SizeSelector
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSaveDefault As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents nudPeriodSpaceX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudExtraSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDblPrint As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxDrawLines As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudPeriodSpaceY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbxDrawPrintSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawFileName As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudDrawStringMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudDrawStringSize As System.Windows.Forms.NumericUpDown
End Class
