<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainCanvasBase
    Inherits System.Windows.Forms.UserControl

    'ユーザー コントロールがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is never set, so the pictures go whatever it is; either may be Nothing (none
        ' loaded yet, or let go by ImageRelease).
        If disposing Then
            If _inputBitmap IsNot Nothing Then _inputBitmap.Dispose()
            If _inputMiniBitmap IsNot Nothing Then _inputMiniBitmap.Dispose()
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbxMain = New System.Windows.Forms.PictureBox()
        CType(Me.pbxMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxMain
        '
        Me.pbxMain.Location = New System.Drawing.Point(0, 0)
        Me.pbxMain.Name = "pbxMain"
        Me.pbxMain.Size = New System.Drawing.Size(0, 0)
        Me.pbxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxMain.TabIndex = 2
        Me.pbxMain.TabStop = False
        '
        'MainCanvasBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pbxMain)
        Me.Name = "MainCanvasBase"
        Me.Size = New System.Drawing.Size(3, 3)
        CType(Me.pbxMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents pbxMain As System.Windows.Forms.PictureBox

End Class
