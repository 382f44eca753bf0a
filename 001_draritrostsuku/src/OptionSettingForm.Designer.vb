<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionSettingForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(OptionSettingForm))
        btnOK = New Button()
        btnCancel = New Button()
        ToolTip1 = New ToolTip(components)
        TabPage5 = New TabPage()
        GroupBox10 = New GroupBox()
        Label28 = New Label()
        rdbOutput2 = New RadioButton()
        rdbOutput = New RadioButton()
        GroupBox11 = New GroupBox()
        tbxFnameText = New TextBox()
        cbxFnameIchi = New ComboBox()
        Label31 = New Label()
        Label34 = New Label()
        Label35 = New Label()
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        GroupBox1 = New GroupBox()
        Label1 = New Label()
        rdbNoMovingLimit = New RadioButton()
        rdbMovingLimit = New RadioButton()
        TabPage3 = New TabPage()
        GroupBox2 = New GroupBox()
        nudDpi = New NumericUpDown()
        Label3 = New Label()
        Label2 = New Label()
        GroupBox8 = New GroupBox()
        nudFixedSize = New NumericUpDown()
        Label29 = New Label()
        cbxFixedSize = New CheckBox()
        TabPage2 = New TabPage()
        GroupBox9 = New GroupBox()
        nudQuality = New NumericUpDown()
        Label26 = New Label()
        Label30 = New Label()
        tkbQuality = New TrackBar()
        GroupBox3 = New GroupBox()
        Label9 = New Label()
        Label8 = New Label()
        Label6 = New Label()
        Label7 = New Label()
        cbxExif = New CheckBox()
        TabPage5.SuspendLayout()
        GroupBox10.SuspendLayout()
        GroupBox11.SuspendLayout()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        GroupBox1.SuspendLayout()
        TabPage3.SuspendLayout()
        GroupBox2.SuspendLayout()
        CType(nudDpi, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox8.SuspendLayout()
        CType(nudFixedSize, ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        GroupBox9.SuspendLayout()
        CType(nudQuality, ComponentModel.ISupportInitialize).BeginInit()
        CType(tkbQuality, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox3.SuspendLayout()
        SuspendLayout()
        ' 
        ' btnOK
        ' 
        btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnOK.Location = New Point(285, 284)
        btnOK.Margin = New Padding(3, 4, 3, 4)
        btnOK.Name = "btnOK"
        btnOK.Size = New Size(96, 34)
        btnOK.TabIndex = 7
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = True
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.Location = New Point(386, 284)
        btnCancel.Margin = New Padding(3, 4, 3, 4)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(96, 34)
        btnCancel.TabIndex = 8
        btnCancel.Text = "キャンセル"
        btnCancel.UseVisualStyleBackColor = True
        ' 
        ' TabPage5
        ' 
        TabPage5.Controls.Add(GroupBox10)
        TabPage5.Controls.Add(GroupBox11)
        TabPage5.Location = New Point(4, 29)
        TabPage5.Margin = New Padding(3, 4, 3, 4)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New Padding(3, 4, 3, 4)
        TabPage5.Size = New Size(473, 237)
        TabPage5.TabIndex = 4
        TabPage5.Text = "出力先"
        TabPage5.UseVisualStyleBackColor = True
        ' 
        ' GroupBox10
        ' 
        GroupBox10.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox10.Controls.Add(Label28)
        GroupBox10.Controls.Add(rdbOutput2)
        GroupBox10.Controls.Add(rdbOutput)
        GroupBox10.Location = New Point(7, 110)
        GroupBox10.Margin = New Padding(3, 4, 3, 4)
        GroupBox10.Name = "GroupBox10"
        GroupBox10.Padding = New Padding(3, 4, 3, 4)
        GroupBox10.Size = New Size(460, 120)
        GroupBox10.TabIndex = 13
        GroupBox10.TabStop = False
        GroupBox10.Text = "出力先フォルダ"
        ' 
        ' Label28
        ' 
        Label28.AutoSize = True
        Label28.Location = New Point(9, 29)
        Label28.Name = "Label28"
        Label28.Size = New Size(200, 15)
        Label28.TabIndex = 1
        Label28.Text = "出力先フォルダに関する設定を行います。"
        ' 
        ' rdbOutput2
        ' 
        rdbOutput2.AutoSize = True
        rdbOutput2.Location = New Point(20, 84)
        rdbOutput2.Margin = New Padding(3, 4, 3, 4)
        rdbOutput2.Name = "rdbOutput2"
        rdbOutput2.Size = New Size(383, 19)
        rdbOutput2.TabIndex = 0
        rdbOutput2.TabStop = True
        rdbOutput2.Text = "2回目以降の保存時、前回出力した場所を出力時の既定フォルダにします。"
        rdbOutput2.UseVisualStyleBackColor = True
        ' 
        ' rdbOutput
        ' 
        rdbOutput.AutoSize = True
        rdbOutput.Location = New Point(20, 56)
        rdbOutput.Margin = New Padding(3, 4, 3, 4)
        rdbOutput.Name = "rdbOutput"
        rdbOutput.Size = New Size(431, 19)
        rdbOutput.TabIndex = 0
        rdbOutput.TabStop = True
        rdbOutput.Text = "常に、開いた画像ファイルのある場所を、出力時の既定フォルダにします。（デフォルト）"
        rdbOutput.UseVisualStyleBackColor = True
        ' 
        ' GroupBox11
        ' 
        GroupBox11.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox11.Controls.Add(tbxFnameText)
        GroupBox11.Controls.Add(cbxFnameIchi)
        GroupBox11.Controls.Add(Label31)
        GroupBox11.Controls.Add(Label34)
        GroupBox11.Controls.Add(Label35)
        GroupBox11.Location = New Point(7, 8)
        GroupBox11.Margin = New Padding(3, 4, 3, 4)
        GroupBox11.Name = "GroupBox11"
        GroupBox11.Padding = New Padding(3, 4, 3, 4)
        GroupBox11.Size = New Size(460, 95)
        GroupBox11.TabIndex = 13
        GroupBox11.TabStop = False
        GroupBox11.Text = "出力ファイル名"
        ' 
        ' tbxFnameText
        ' 
        tbxFnameText.Location = New Point(206, 54)
        tbxFnameText.Margin = New Padding(3, 4, 3, 4)
        tbxFnameText.Name = "tbxFnameText"
        tbxFnameText.Size = New Size(82, 23)
        tbxFnameText.TabIndex = 2
        tbxFnameText.Text = "_"
        ' 
        ' cbxFnameIchi
        ' 
        cbxFnameIchi.DropDownStyle = ComboBoxStyle.DropDownList
        cbxFnameIchi.FormattingEnabled = True
        cbxFnameIchi.Items.AddRange(New Object() {"後に", "前に"})
        cbxFnameIchi.Location = New Point(119, 54)
        cbxFnameIchi.Margin = New Padding(3, 4, 3, 4)
        cbxFnameIchi.Name = "cbxFnameIchi"
        cbxFnameIchi.Size = New Size(80, 23)
        cbxFnameIchi.TabIndex = 1
        ' 
        ' Label31
        ' 
        Label31.AutoSize = True
        Label31.Location = New Point(296, 58)
        Label31.Name = "Label31"
        Label31.Size = New Size(55, 15)
        Label31.TabIndex = 0
        Label31.Text = "を付ける。"
        ' 
        ' Label34
        ' 
        Label34.AutoSize = True
        Label34.Location = New Point(20, 58)
        Label34.Name = "Label34"
        Label34.Size = New Size(85, 15)
        Label34.TabIndex = 0
        Label34.Text = "元のファイル名の"
        ' 
        ' Label35
        ' 
        Label35.AutoSize = True
        Label35.Location = New Point(17, 26)
        Label35.Name = "Label35"
        Label35.Size = New Size(233, 15)
        Label35.TabIndex = 0
        Label35.Text = "出力する際のファイル名の既定値を設定します。"
        ' 
        ' TabControl1
        ' 
        TabControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.ItemSize = New Size(102, 25)
        TabControl1.Location = New Point(6, 4)
        TabControl1.Margin = New Padding(3, 4, 3, 4)
        TabControl1.Name = "TabControl1"
        TabControl1.Padding = New Point(10, 3)
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(481, 270)
        TabControl1.TabIndex = 10
        ' 
        ' TabPage1
        ' 
        TabPage1.Controls.Add(GroupBox1)
        TabPage1.Location = New Point(4, 29)
        TabPage1.Margin = New Padding(3, 4, 3, 4)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3, 4, 3, 4)
        TabPage1.Size = New Size(473, 237)
        TabPage1.TabIndex = 5
        TabPage1.Text = "マウス操作"
        TabPage1.UseVisualStyleBackColor = True
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(rdbNoMovingLimit)
        GroupBox1.Controls.Add(rdbMovingLimit)
        GroupBox1.Location = New Point(7, 8)
        GroupBox1.Margin = New Padding(3, 4, 3, 4)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Padding = New Padding(3, 4, 3, 4)
        GroupBox1.Size = New Size(460, 120)
        GroupBox1.TabIndex = 14
        GroupBox1.TabStop = False
        GroupBox1.Text = "範囲選択の制限"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(9, 29)
        Label1.Name = "Label1"
        Label1.Size = New Size(223, 15)
        Label1.TabIndex = 1
        Label1.Text = "範囲選択時の制限に関する設定を行います。"
        ' 
        ' rdbNoMovingLimit
        ' 
        rdbNoMovingLimit.AutoSize = True
        rdbNoMovingLimit.Location = New Point(20, 84)
        rdbNoMovingLimit.Margin = New Padding(3, 4, 3, 4)
        rdbNoMovingLimit.Name = "rdbNoMovingLimit"
        rdbNoMovingLimit.Size = New Size(317, 19)
        rdbNoMovingLimit.TabIndex = 0
        rdbNoMovingLimit.TabStop = True
        rdbNoMovingLimit.Text = "画像からはみ出した部分も選択、および移動できるようにする。"
        rdbNoMovingLimit.UseVisualStyleBackColor = True
        ' 
        ' rdbMovingLimit
        ' 
        rdbMovingLimit.AutoSize = True
        rdbMovingLimit.Location = New Point(20, 56)
        rdbMovingLimit.Margin = New Padding(3, 4, 3, 4)
        rdbMovingLimit.Name = "rdbMovingLimit"
        rdbMovingLimit.Size = New Size(291, 19)
        rdbMovingLimit.TabIndex = 0
        rdbMovingLimit.TabStop = True
        rdbMovingLimit.Text = "画像の範囲内のみを選択、および移動できるようにする。"
        rdbMovingLimit.UseVisualStyleBackColor = True
        ' 
        ' TabPage3
        ' 
        TabPage3.Controls.Add(GroupBox2)
        TabPage3.Controls.Add(GroupBox8)
        TabPage3.Location = New Point(4, 29)
        TabPage3.Margin = New Padding(3, 4, 3, 4)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(473, 237)
        TabPage3.TabIndex = 7
        TabPage3.Text = "ファイル出力"
        TabPage3.UseVisualStyleBackColor = True
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox2.Controls.Add(nudDpi)
        GroupBox2.Controls.Add(Label3)
        GroupBox2.Controls.Add(Label2)
        GroupBox2.Location = New Point(6, 8)
        GroupBox2.Margin = New Padding(3, 4, 3, 4)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Padding = New Padding(3, 4, 3, 4)
        GroupBox2.Size = New Size(461, 87)
        GroupBox2.TabIndex = 2
        GroupBox2.TabStop = False
        GroupBox2.Text = "出力DPIの指定"
        ' 
        ' nudDpi
        ' 
        nudDpi.Location = New Point(40, 52)
        nudDpi.Margin = New Padding(3, 4, 3, 4)
        nudDpi.Maximum = New Decimal(New Integer() {2400, 0, 0, 0})
        nudDpi.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        nudDpi.Name = "nudDpi"
        nudDpi.Size = New Size(63, 23)
        nudDpi.TabIndex = 5
        nudDpi.Value = New Decimal(New Integer() {600, 0, 0, 0})
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(16, 26)
        Label3.Name = "Label3"
        Label3.Size = New Size(321, 15)
        Label3.TabIndex = 4
        Label3.Text = "ファイル出力時のDPI（1インチあたりのピクセル数）を指定します。"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(109, 53)
        Label2.Name = "Label2"
        Label2.Size = New Size(24, 15)
        Label2.TabIndex = 3
        Label2.Text = "dpi"
        ' 
        ' GroupBox8
        ' 
        GroupBox8.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox8.Controls.Add(nudFixedSize)
        GroupBox8.Controls.Add(Label29)
        GroupBox8.Controls.Add(cbxFixedSize)
        GroupBox8.Location = New Point(6, 103)
        GroupBox8.Margin = New Padding(3, 4, 3, 4)
        GroupBox8.Name = "GroupBox8"
        GroupBox8.Padding = New Padding(3, 4, 3, 4)
        GroupBox8.Size = New Size(461, 93)
        GroupBox8.TabIndex = 1
        GroupBox8.TabStop = False
        GroupBox8.Text = "出力サイズの指定"
        ' 
        ' nudFixedSize
        ' 
        nudFixedSize.Location = New Point(40, 55)
        nudFixedSize.Margin = New Padding(3, 4, 3, 4)
        nudFixedSize.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        nudFixedSize.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        nudFixedSize.Name = "nudFixedSize"
        nudFixedSize.Size = New Size(76, 23)
        nudFixedSize.TabIndex = 6
        nudFixedSize.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        ' 
        ' Label29
        ' 
        Label29.AutoSize = True
        Label29.Location = New Point(122, 64)
        Label29.Name = "Label29"
        Label29.Size = New Size(34, 15)
        Label29.TabIndex = 3
        Label29.Text = "Pixel"
        ' 
        ' cbxFixedSize
        ' 
        cbxFixedSize.AutoSize = True
        cbxFixedSize.Location = New Point(19, 26)
        cbxFixedSize.Margin = New Padding(3, 4, 3, 4)
        cbxFixedSize.Name = "cbxFixedSize"
        cbxFixedSize.Size = New Size(311, 19)
        cbxFixedSize.TabIndex = 0
        cbxFixedSize.Text = "ファイル出力時、指定したサイズを超えないように出力します。"
        cbxFixedSize.UseVisualStyleBackColor = True
        ' 
        ' TabPage2
        ' 
        TabPage2.Controls.Add(GroupBox9)
        TabPage2.Controls.Add(GroupBox3)
        TabPage2.Location = New Point(4, 29)
        TabPage2.Margin = New Padding(3, 4, 3, 4)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3, 4, 3, 4)
        TabPage2.Size = New Size(473, 237)
        TabPage2.TabIndex = 6
        TabPage2.Text = "JPEG設定"
        TabPage2.UseVisualStyleBackColor = True
        ' 
        ' GroupBox9
        ' 
        GroupBox9.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox9.Controls.Add(nudQuality)
        GroupBox9.Controls.Add(Label26)
        GroupBox9.Controls.Add(Label30)
        GroupBox9.Controls.Add(tkbQuality)
        GroupBox9.Location = New Point(7, 8)
        GroupBox9.Margin = New Padding(3, 4, 3, 4)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Padding = New Padding(3, 4, 3, 4)
        GroupBox9.Size = New Size(460, 101)
        GroupBox9.TabIndex = 3
        GroupBox9.TabStop = False
        GroupBox9.Text = "出力画質"
        ' 
        ' nudQuality
        ' 
        nudQuality.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        nudQuality.Location = New Point(384, 41)
        nudQuality.Margin = New Padding(3, 4, 3, 4)
        nudQuality.Name = "nudQuality"
        nudQuality.Size = New Size(57, 23)
        nudQuality.TabIndex = 3
        ' 
        ' Label26
        ' 
        Label26.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label26.AutoSize = True
        Label26.Location = New Point(333, 26)
        Label26.Name = "Label26"
        Label26.Size = New Size(29, 15)
        Label26.TabIndex = 1
        Label26.Text = "高い"
        ' 
        ' Label30
        ' 
        Label30.AutoSize = True
        Label30.Location = New Point(17, 26)
        Label30.Name = "Label30"
        Label30.Size = New Size(29, 15)
        Label30.TabIndex = 1
        Label30.Text = "低い"
        ' 
        ' tkbQuality
        ' 
        tkbQuality.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        tkbQuality.BackColor = Color.White
        tkbQuality.Location = New Point(9, 41)
        tkbQuality.Margin = New Padding(3, 4, 3, 4)
        tkbQuality.Maximum = 100
        tkbQuality.Name = "tkbQuality"
        tkbQuality.Size = New Size(356, 45)
        tkbQuality.TabIndex = 2
        tkbQuality.TickFrequency = 5
        tkbQuality.Value = 95
        nudQuality.Value = New Decimal(New Integer() {95, 0, 0, 0})
        ' 
        ' GroupBox3
        ' 
        GroupBox3.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox3.Controls.Add(Label9)
        GroupBox3.Controls.Add(Label8)
        GroupBox3.Controls.Add(Label6)
        GroupBox3.Controls.Add(Label7)
        GroupBox3.Controls.Add(cbxExif)
        GroupBox3.Location = New Point(7, 112)
        GroupBox3.Margin = New Padding(3, 4, 3, 4)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Padding = New Padding(3, 4, 3, 4)
        GroupBox3.Size = New Size(460, 114)
        GroupBox3.TabIndex = 2
        GroupBox3.TabStop = False
        GroupBox3.Text = "Exif情報"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(121, 81)
        Label9.Name = "Label9"
        Label9.Size = New Size(279, 15)
        Label9.TabIndex = 3
        Label9.Text = "撮影に使用した機器、撮影条件などが保持されています。"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(120, 60)
        Label8.Name = "Label8"
        Label8.Size = New Size(275, 15)
        Label8.TabIndex = 3
        Label8.Text = "JPEG画像に埋め込まれた情報のことで、撮影した日時や"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(17, 61)
        Label6.Name = "Label6"
        Label6.Size = New Size(88, 15)
        Label6.TabIndex = 3
        Label6.Text = "Exif情報とは・・・"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(26, 51)
        Label7.Name = "Label7"
        Label7.Size = New Size(0, 15)
        Label7.TabIndex = 1
        ' 
        ' cbxExif
        ' 
        cbxExif.AutoSize = True
        cbxExif.Location = New Point(20, 26)
        cbxExif.Margin = New Padding(3, 4, 3, 4)
        cbxExif.Name = "cbxExif"
        cbxExif.Size = New Size(362, 19)
        cbxExif.TabIndex = 0
        cbxExif.Text = "元画像のExif情報を、出力した画像にも付加する（サムネイルは除く）"
        cbxExif.UseVisualStyleBackColor = True
        ' 
        ' OptionSettingForm
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        ClientSize = New Size(495, 331)
        Controls.Add(TabControl1)
        Controls.Add(btnCancel)
        Controls.Add(btnOK)
        Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Margin = New Padding(3, 4, 3, 4)
        Name = "OptionSettingForm"
        StartPosition = FormStartPosition.CenterParent
        Text = "オプション設定"
        TabPage5.ResumeLayout(False)
        GroupBox10.ResumeLayout(False)
        GroupBox10.PerformLayout()
        GroupBox11.ResumeLayout(False)
        GroupBox11.PerformLayout()
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        TabPage3.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        CType(nudDpi, ComponentModel.ISupportInitialize).EndInit()
        GroupBox8.ResumeLayout(False)
        GroupBox8.PerformLayout()
        CType(nudFixedSize, ComponentModel.ISupportInitialize).EndInit()
        TabPage2.ResumeLayout(False)
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        CType(nudQuality, ComponentModel.ISupportInitialize).EndInit()
        CType(tkbQuality, ComponentModel.ISupportInitialize).EndInit()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        ResumeLayout(False)
    End Sub
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Label28 As Label
    Friend WithEvents rdbOutput2 As RadioButton
    Friend WithEvents rdbOutput As RadioButton
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents tbxFnameText As TextBox
    Friend WithEvents cbxFnameIchi As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents rdbNoMovingLimit As RadioButton
    Friend WithEvents rdbMovingLimit As RadioButton
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cbxExif As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label29 As Label
    Friend WithEvents cbxFixedSize As CheckBox
    Friend WithEvents nudDpi As NumericUpDown
    Friend WithEvents nudFixedSize As NumericUpDown
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents nudQuality As NumericUpDown
    Friend WithEvents Label26 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents tkbQuality As TrackBar
End Class
