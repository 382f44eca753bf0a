<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorForm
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
        Me.tkbRed = New System.Windows.Forms.TrackBar()
        Me.tkbGreen = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudRed = New System.Windows.Forms.NumericUpDown()
        Me.nudGreen = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tkbBlue = New System.Windows.Forms.TrackBar()
        Me.nudBlue = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.pbxBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBlue, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tkbRed
        '
        Me.tkbRed.LargeChange = 10
        Me.tkbRed.Location = New System.Drawing.Point(83, 254)
        Me.tkbRed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tkbRed.Maximum = 255
        Me.tkbRed.Minimum = -255
        Me.tkbRed.Name = "tkbRed"
        Me.tkbRed.Size = New System.Drawing.Size(546, 45)
        Me.tkbRed.TabIndex = 3
        Me.tkbRed.TickFrequency = 15
        '
        'tkbGreen
        '
        Me.tkbGreen.LargeChange = 10
        Me.tkbGreen.Location = New System.Drawing.Point(83, 318)
        Me.tkbGreen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tkbGreen.Maximum = 255
        Me.tkbGreen.Minimum = -255
        Me.tkbGreen.Name = "tkbGreen"
        Me.tkbGreen.Size = New System.Drawing.Size(546, 45)
        Me.tkbGreen.TabIndex = 3
        Me.tkbGreen.TickFrequency = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "赤（Red）"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "緑（Green）"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudRed
        '
        Me.nudRed.Location = New System.Drawing.Point(636, 259)
        Me.nudRed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudRed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudRed.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nudRed.Name = "nudRed"
        Me.nudRed.Size = New System.Drawing.Size(55, 23)
        Me.nudRed.TabIndex = 4
        '
        'nudGreen
        '
        Me.nudGreen.Location = New System.Drawing.Point(636, 322)
        Me.nudGreen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudGreen.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudGreen.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nudGreen.Name = "nudGreen"
        Me.nudGreen.Size = New System.Drawing.Size(55, 23)
        Me.nudGreen.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button2.Location = New System.Drawing.Point(509, 436)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 34)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 386)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "青（Blue）"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tkbBlue
        '
        Me.tkbBlue.LargeChange = 10
        Me.tkbBlue.Location = New System.Drawing.Point(83, 381)
        Me.tkbBlue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tkbBlue.Maximum = 255
        Me.tkbBlue.Minimum = -255
        Me.tkbBlue.Name = "tkbBlue"
        Me.tkbBlue.Size = New System.Drawing.Size(546, 45)
        Me.tkbBlue.TabIndex = 3
        Me.tkbBlue.TickFrequency = 15
        '
        'nudBlue
        '
        Me.nudBlue.Location = New System.Drawing.Point(636, 386)
        Me.nudBlue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudBlue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudBlue.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nudBlue.Name = "nudBlue"
        Me.nudBlue.Size = New System.Drawing.Size(55, 23)
        Me.nudBlue.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(281, 436)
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
        Me.Button3.Location = New System.Drawing.Point(616, 436)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(87, 34)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "キャンセル"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ColorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(715, 483)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.nudBlue)
        Me.Controls.Add(Me.nudGreen)
        Me.Controls.Add(Me.nudRed)
        Me.Controls.Add(Me.tkbBlue)
        Me.Controls.Add(Me.tkbGreen)
        Me.Controls.Add(Me.tkbRed)
        Me.Controls.Add(Me.Label5)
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
        Me.Name = "ColorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "色あい"
        CType(Me.pbxBefore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBlue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbxBefore As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pbxAfter As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tkbRed As TrackBar
    Friend WithEvents tkbGreen As TrackBar
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents nudRed As NumericUpDown
    Friend WithEvents nudGreen As NumericUpDown
    Friend WithEvents Button2 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents tkbBlue As TrackBar
    Friend WithEvents nudBlue As NumericUpDown
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
End Class
