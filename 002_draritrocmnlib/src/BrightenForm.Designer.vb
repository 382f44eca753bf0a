<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrightenForm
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
        Me.pbxBefore = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbxAfter = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tkbBrightness = New System.Windows.Forms.TrackBar()
        Me.tkbContrast = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudBrightness = New System.Windows.Forms.NumericUpDown()
        Me.nudContrast = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.pbxBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxBefore
        '
        Me.pbxBefore.BackColor = System.Drawing.Color.Black
        Me.pbxBefore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxBefore.Location = New System.Drawing.Point(16, 30)
        Me.pbxBefore.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxBefore.Name = "pbxBefore"
        Me.pbxBefore.Size = New System.Drawing.Size(306, 202)
        Me.pbxBefore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxBefore.TabIndex = 0
        Me.pbxBefore.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "適用前"
        '
        'pbxAfter
        '
        Me.pbxAfter.BackColor = System.Drawing.Color.Black
        Me.pbxAfter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxAfter.Location = New System.Drawing.Point(393, 30)
        Me.pbxAfter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxAfter.Name = "pbxAfter"
        Me.pbxAfter.Size = New System.Drawing.Size(308, 202)
        Me.pbxAfter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxAfter.TabIndex = 0
        Me.pbxAfter.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(388, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "適用後"
        '
        'tkbBrightness
        '
        Me.tkbBrightness.LargeChange = 10
        Me.tkbBrightness.Location = New System.Drawing.Point(83, 254)
        Me.tkbBrightness.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tkbBrightness.Maximum = 255
        Me.tkbBrightness.Minimum = -255
        Me.tkbBrightness.Name = "tkbBrightness"
        Me.tkbBrightness.Size = New System.Drawing.Size(546, 45)
        Me.tkbBrightness.TabIndex = 3
        Me.tkbBrightness.TickFrequency = 15
        '
        'tkbContrast
        '
        Me.tkbContrast.LargeChange = 10
        Me.tkbContrast.Location = New System.Drawing.Point(83, 318)
        Me.tkbContrast.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tkbContrast.Maximum = 100
        Me.tkbContrast.Minimum = -100
        Me.tkbContrast.Name = "tkbContrast"
        Me.tkbContrast.Size = New System.Drawing.Size(546, 45)
        Me.tkbContrast.TabIndex = 3
        Me.tkbContrast.TickFrequency = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "明るさ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "コントラスト"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBrightness
        '
        Me.nudBrightness.Location = New System.Drawing.Point(636, 259)
        Me.nudBrightness.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudBrightness.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudBrightness.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nudBrightness.Name = "nudBrightness"
        Me.nudBrightness.Size = New System.Drawing.Size(55, 23)
        Me.nudBrightness.TabIndex = 4
        '
        'nudContrast
        '
        Me.nudContrast.Location = New System.Drawing.Point(636, 322)
        Me.nudContrast.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudContrast.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudContrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudContrast.Name = "nudContrast"
        Me.nudContrast.Size = New System.Drawing.Size(55, 23)
        Me.nudContrast.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button2.Location = New System.Drawing.Point(509, 376)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 34)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(281, 376)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(157, 34)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "初期状態に戻す"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(616, 376)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(87, 34)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "キャンセル"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'BrightenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(715, 423)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.nudContrast)
        Me.Controls.Add(Me.nudBrightness)
        Me.Controls.Add(Me.tkbContrast)
        Me.Controls.Add(Me.tkbBrightness)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbxAfter)
        Me.Controls.Add(Me.pbxBefore)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "BrightenForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "明るさ・コントラスト"
        CType(Me.pbxBefore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbContrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudContrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbxBefore As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pbxAfter As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tkbBrightness As TrackBar
    Friend WithEvents tkbContrast As TrackBar
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents nudBrightness As NumericUpDown
    Friend WithEvents nudContrast As NumericUpDown
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
End Class
