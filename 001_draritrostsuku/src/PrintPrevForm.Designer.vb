<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPrevForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPrevForm))
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cbxScale = New System.Windows.Forms.ComboBox()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.lblSample = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 72)
        Me.PrintPreviewControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(905, 590)
        Me.PrintPreviewControl1.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(14, 15)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 34)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "印刷"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(791, 15)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 34)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cbxScale
        '
        Me.cbxScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxScale.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbxScale.FormattingEnabled = True
        Me.cbxScale.Items.AddRange(New Object() {"400%", "200%", "150%", "100%", "75%", "50%", "33%", "25%", "20%", "15%", "10%"})
        Me.cbxScale.Location = New System.Drawing.Point(182, 24)
        Me.cbxScale.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxScale.Name = "cbxScale"
        Me.cbxScale.Size = New System.Drawing.Size(79, 23)
        Me.cbxScale.TabIndex = 1
        '
        'lblZoom
        '
        Me.lblZoom.AutoSize = True
        Me.lblZoom.Location = New System.Drawing.Point(142, 27)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(37, 15)
        Me.lblZoom.TabIndex = 4
        Me.lblZoom.Text = "ズーム"
        '
        'lblSample
        '
        Me.lblSample.AutoSize = True
        Me.lblSample.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSample.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSample.ForeColor = System.Drawing.Color.Red
        Me.lblSample.Location = New System.Drawing.Point(294, 44)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.Size = New System.Drawing.Size(491, 15)
        Me.lblSample.TabIndex = 5
        Me.lblSample.Text = "※ オプション機能 「印刷機能」 のライセンスキーが登録されていないため、「SAMPLE」が印字されます。"
        Me.lblSample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(294, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "※ プリンターの 「フチなし印刷」 機能を利用すると、正しいサイズで印刷できない場合があります。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintPrevForm
        '
        Me.AcceptButton = Me.btnPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(904, 661)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSample)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.cbxScale)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(920, 200)
        Me.Name = "PrintPrevForm"
        Me.Text = "PrintPrevForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbxScale As System.Windows.Forms.ComboBox
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents lblSample As System.Windows.Forms.Label
    Friend WithEvents Label1 As Label
End Class
