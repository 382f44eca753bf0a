
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SizeAddForm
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(SizeAddForm))
        btnOK = New Button()
        btnCancel = New Button()
        ToolTip1 = New ToolTip(components)
        OpenFileDialog1 = New OpenFileDialog()
        Panel1 = New Panel()
        Label3 = New Label()
        Label2 = New Label()
        Label1 = New Label()
        nudWidth = New NumericUpDown()
        nudHeight = New NumericUpDown()
        txtName = New TextBox()
        Label6 = New Label()
        Panel1.SuspendLayout()
        CType(nudWidth, ComponentModel.ISupportInitialize).BeginInit()
        CType(nudHeight, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' btnOK
        ' 
        btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnOK.Font = New Drawing.Font("Meiryo UI", 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btnOK.Location = New Drawing.Point(330, 250)
        btnOK.Margin = New Padding(7, 7, 7, 7)
        btnOK.Name = "btnOK"
        btnOK.Size = New Drawing.Size(154, 55)
        btnOK.TabIndex = 1
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = True
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.Font = New Drawing.Font("Meiryo UI", 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        btnCancel.Location = New Drawing.Point(498, 250)
        btnCancel.Margin = New Padding(7, 7, 7, 7)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Drawing.Size(154, 55)
        btnCancel.TabIndex = 2
        btnCancel.Text = "キャンセル"
        btnCancel.UseVisualStyleBackColor = True
        ' 
        ' OpenFileDialog1
        ' 
        OpenFileDialog1.Filter = "画像ファイル(*.jpg;*.bmp)|*.jpg;*.bmp|JPEGファイル(*.jpg)|*.jpg|ビットマ" &
    "ップファイル(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = Drawing.Color.White
        Panel1.Controls.Add(Label3)
        Panel1.Controls.Add(Label2)
        Panel1.Controls.Add(Label1)
        Panel1.Controls.Add(nudWidth)
        Panel1.Controls.Add(nudHeight)
        Panel1.Controls.Add(txtName)
        Panel1.Controls.Add(Label6)
        Panel1.Location = New Drawing.Point(0, 0)
        Panel1.Margin = New Padding(7, 7, 7, 7)
        Panel1.Name = "Panel1"
        Panel1.Size = New Drawing.Size(668, 234)
        Panel1.TabIndex = 0
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Drawing.Point(28, 180)
        Label3.Margin = New Padding(5, 0, 5, 0)
        Label3.Name = "Label3"
        Label3.Size = New Drawing.Size(112, 26)
        Label3.TabIndex = 15
        Label3.Text = "横幅(mm)"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Drawing.Point(28, 133)
        Label2.Margin = New Padding(5, 0, 5, 0)
        Label2.Name = "Label2"
        Label2.Size = New Drawing.Size(106, 26)
        Label2.TabIndex = 15
        Label2.Text = "高さ(mm)"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Drawing.Point(28, 88)
        Label1.Margin = New Padding(5, 0, 5, 0)
        Label1.Name = "Label1"
        Label1.Size = New Drawing.Size(103, 26)
        Label1.TabIndex = 15
        Label1.Text = "サイズ名称"
        ' 
        ' nudWidth
        ' 
        nudWidth.Location = New Drawing.Point(150, 177)
        nudWidth.Margin = New Padding(5, 4, 5, 4)
        nudWidth.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        nudWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudWidth.Name = "nudWidth"
        nudWidth.Size = New Drawing.Size(91, 34)
        nudWidth.TabIndex = 2
        nudWidth.Value = New Decimal(New Integer() {30, 0, 0, 0})
        ' 
        ' nudHeight
        ' 
        nudHeight.Location = New Drawing.Point(150, 130)
        nudHeight.Margin = New Padding(5, 4, 5, 4)
        nudHeight.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        nudHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudHeight.Name = "nudHeight"
        nudHeight.Size = New Drawing.Size(91, 34)
        nudHeight.TabIndex = 1
        nudHeight.Value = New Decimal(New Integer() {40, 0, 0, 0})
        ' 
        ' txtName
        ' 
        txtName.Location = New Drawing.Point(150, 82)
        txtName.Margin = New Padding(5, 4, 5, 4)
        txtName.Name = "txtName"
        txtName.Size = New Drawing.Size(487, 34)
        txtName.TabIndex = 0
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Drawing.Font("メイリオ", 14.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CByte(128))
        Label6.Location = New Drawing.Point(18, 16)
        Label6.Margin = New Padding(7, 0, 7, 0)
        Label6.Name = "Label6"
        Label6.Size = New Drawing.Size(294, 51)
        Label6.TabIndex = 9
        Label6.Text = "写真サイズの追加"
        ' 
        ' SizeAddForm
        ' 
        AllowDrop = True
        AutoScaleDimensions = New Drawing.SizeF(168F, 168F)
        AutoScaleMode = AutoScaleMode.Dpi
        CancelButton = btnCancel
        ClientSize = New Drawing.Size(668, 321)
        Controls.Add(Panel1)
        Controls.Add(btnCancel)
        Controls.Add(btnOK)
        Font = New Drawing.Font("Meiryo UI", 9F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(128))
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Drawing.Icon)
        Margin = New Padding(7, 7, 7, 7)
        MaximizeBox = False
        Name = "SizeAddForm"
        StartPosition = FormStartPosition.CenterParent
        Text = "写真サイズの追加"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(nudWidth, ComponentModel.ISupportInitialize).EndInit()
        CType(nudHeight, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents nudWidth As NumericUpDown
    Friend WithEvents nudHeight As NumericUpDown
    Friend WithEvents txtName As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
End Class
