<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PhotoBoxForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhotoBoxForm))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxInfo = New System.Windows.Forms.GroupBox()
        Me.btnEditAccept = New System.Windows.Forms.Button()
        Me.btnEditCancel = New System.Windows.Forms.Button()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTakenDate = New System.Windows.Forms.TextBox()
        Me.txtAddedDate = New System.Windows.Forms.TextBox()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpTakenDate = New System.Windows.Forms.DateTimePicker()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdbNone = New System.Windows.Forms.RadioButton()
        Me.rdbTakenDate = New System.Windows.Forms.RadioButton()
        Me.rdbAddedDate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbSize = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(10, 46)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(605, 421)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(407, 618)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(103, 31)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "写真を読み込む"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(515, 618)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 31)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbxInfo
        '
        Me.gbxInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxInfo.Controls.Add(Me.btnEditAccept)
        Me.gbxInfo.Controls.Add(Me.btnEditCancel)
        Me.gbxInfo.Controls.Add(Me.lnkDelete)
        Me.gbxInfo.Controls.Add(Me.btnEdit)
        Me.gbxInfo.Controls.Add(Me.Label7)
        Me.gbxInfo.Controls.Add(Me.txtTakenDate)
        Me.gbxInfo.Controls.Add(Me.txtAddedDate)
        Me.gbxInfo.Controls.Add(Me.txtSize)
        Me.gbxInfo.Controls.Add(Me.Label6)
        Me.gbxInfo.Controls.Add(Me.txtMemo)
        Me.gbxInfo.Controls.Add(Me.Label5)
        Me.gbxInfo.Controls.Add(Me.dtpTakenDate)
        Me.gbxInfo.Controls.Add(Me.txtName)
        Me.gbxInfo.Controls.Add(Me.Label4)
        Me.gbxInfo.Controls.Add(Me.Label3)
        Me.gbxInfo.Controls.Add(Me.Label2)
        Me.gbxInfo.Location = New System.Drawing.Point(12, 475)
        Me.gbxInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxInfo.Name = "gbxInfo"
        Me.gbxInfo.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxInfo.Size = New System.Drawing.Size(602, 128)
        Me.gbxInfo.TabIndex = 5
        Me.gbxInfo.TabStop = False
        Me.gbxInfo.Text = "選択中の写真情報"
        '
        'btnEditAccept
        '
        Me.btnEditAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditAccept.Location = New System.Drawing.Point(458, 89)
        Me.btnEditAccept.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEditAccept.Name = "btnEditAccept"
        Me.btnEditAccept.Size = New System.Drawing.Size(62, 31)
        Me.btnEditAccept.TabIndex = 5
        Me.btnEditAccept.Text = "確定"
        Me.btnEditAccept.UseVisualStyleBackColor = True
        '
        'btnEditCancel
        '
        Me.btnEditCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditCancel.Location = New System.Drawing.Point(523, 89)
        Me.btnEditCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEditCancel.Name = "btnEditCancel"
        Me.btnEditCancel.Size = New System.Drawing.Size(62, 31)
        Me.btnEditCancel.TabIndex = 7
        Me.btnEditCancel.Text = "キャンセル"
        Me.btnEditCancel.UseVisualStyleBackColor = True
        '
        'lnkDelete
        '
        Me.lnkDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.LinkColor = System.Drawing.Color.Red
        Me.lnkDelete.Location = New System.Drawing.Point(426, 97)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(74, 15)
        Me.lnkDelete.TabIndex = 26
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "BOXから削除"
        Me.lnkDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(525, 88)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(60, 31)
        Me.btnEdit.TabIndex = 25
        Me.btnEdit.Text = "編集"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(251, 15)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "（サイズは 写真を読み込んだ後、変更できます。）"
        '
        'txtTakenDate
        '
        Me.txtTakenDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTakenDate.Location = New System.Drawing.Point(445, 26)
        Me.txtTakenDate.Name = "txtTakenDate"
        Me.txtTakenDate.ReadOnly = True
        Me.txtTakenDate.Size = New System.Drawing.Size(142, 23)
        Me.txtTakenDate.TabIndex = 3
        '
        'txtAddedDate
        '
        Me.txtAddedDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddedDate.Location = New System.Drawing.Point(445, 55)
        Me.txtAddedDate.Name = "txtAddedDate"
        Me.txtAddedDate.ReadOnly = True
        Me.txtAddedDate.Size = New System.Drawing.Size(142, 23)
        Me.txtAddedDate.TabIndex = 4
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(55, 55)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.ReadOnly = True
        Me.txtSize.Size = New System.Drawing.Size(181, 23)
        Me.txtSize.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "サイズ"
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(279, 26)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.Size = New System.Drawing.Size(105, 81)
        Me.txtMemo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(249, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "メモ"
        '
        'dtpTakenDate
        '
        Me.dtpTakenDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTakenDate.Location = New System.Drawing.Point(445, 26)
        Me.dtpTakenDate.Name = "dtpTakenDate"
        Me.dtpTakenDate.Size = New System.Drawing.Size(142, 23)
        Me.dtpTakenDate.TabIndex = 3
        Me.dtpTakenDate.Visible = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(55, 26)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(181, 23)
        Me.txtName.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(395, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "追加日"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(395, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "撮影日"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "名前"
        '
        'rdbNone
        '
        Me.rdbNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbNone.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbNone.AutoSize = True
        Me.rdbNone.Location = New System.Drawing.Point(574, 13)
        Me.rdbNone.Margin = New System.Windows.Forms.Padding(0)
        Me.rdbNone.Name = "rdbNone"
        Me.rdbNone.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rdbNone.Size = New System.Drawing.Size(40, 29)
        Me.rdbNone.TabIndex = 3
        Me.rdbNone.Text = "なし"
        Me.rdbNone.UseVisualStyleBackColor = True
        '
        'rdbTakenDate
        '
        Me.rdbTakenDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbTakenDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbTakenDate.AutoSize = True
        Me.rdbTakenDate.Location = New System.Drawing.Point(463, 13)
        Me.rdbTakenDate.Margin = New System.Windows.Forms.Padding(0)
        Me.rdbTakenDate.Name = "rdbTakenDate"
        Me.rdbTakenDate.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rdbTakenDate.Size = New System.Drawing.Size(57, 29)
        Me.rdbTakenDate.TabIndex = 1
        Me.rdbTakenDate.Text = "撮影日"
        Me.rdbTakenDate.UseVisualStyleBackColor = True
        '
        'rdbAddedDate
        '
        Me.rdbAddedDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbAddedDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbAddedDate.AutoSize = True
        Me.rdbAddedDate.Checked = True
        Me.rdbAddedDate.Location = New System.Drawing.Point(405, 13)
        Me.rdbAddedDate.Margin = New System.Windows.Forms.Padding(0)
        Me.rdbAddedDate.Name = "rdbAddedDate"
        Me.rdbAddedDate.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rdbAddedDate.Size = New System.Drawing.Size(57, 29)
        Me.rdbAddedDate.TabIndex = 0
        Me.rdbAddedDate.TabStop = True
        Me.rdbAddedDate.Text = "追加日"
        Me.rdbAddedDate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(322, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "グループ表示："
        '
        'rdbSize
        '
        Me.rdbSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbSize.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbSize.AutoSize = True
        Me.rdbSize.Location = New System.Drawing.Point(522, 13)
        Me.rdbSize.Margin = New System.Windows.Forms.Padding(0)
        Me.rdbSize.Name = "rdbSize"
        Me.rdbSize.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rdbSize.Size = New System.Drawing.Size(50, 29)
        Me.rdbSize.TabIndex = 2
        Me.rdbSize.Text = "サイズ"
        Me.rdbSize.UseVisualStyleBackColor = True
        '
        'PhotoBoxForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(631, 659)
        Me.Controls.Add(Me.rdbSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rdbNone)
        Me.Controls.Add(Me.gbxInfo)
        Me.Controls.Add(Me.rdbTakenDate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rdbAddedDate)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ListView1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(647, 389)
        Me.Name = "PhotoBoxForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "証明写真BOX"
        Me.gbxInfo.ResumeLayout(False)
        Me.gbxInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents btnOK As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents gbxInfo As GroupBox
    Friend WithEvents rdbNone As RadioButton
    Friend WithEvents rdbTakenDate As RadioButton
    Friend WithEvents rdbAddedDate As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents rdbSize As RadioButton
    Friend WithEvents txtMemo As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dtpTakenDate As DateTimePicker
    Friend WithEvents txtName As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSize As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtAddedDate As TextBox
    Friend WithEvents txtTakenDate As TextBox
    Friend WithEvents lnkDelete As LinkLabel
    Friend WithEvents btnEdit As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents btnEditAccept As Button
    Friend WithEvents btnEditCancel As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
