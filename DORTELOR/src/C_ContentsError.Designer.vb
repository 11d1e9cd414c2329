<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_ContentsError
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle21 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_ContentsError))
        Me.lbl_SbName = New System.Windows.Forms.Label()
        Me.btn_Closes = New System.Windows.Forms.Button()
        Me.dataGridView = New System.Windows.Forms.DataGridView()
        Me.lbl_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Kind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_ScreenName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_LineNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_ContentsError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_SbName
        '
        Me.lbl_SbName.Font = New System.Drawing.Font("メイリオ", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SbName.Location = New System.Drawing.Point(7, 6)
        Me.lbl_SbName.Name = "lbl_SbName"
        Me.lbl_SbName.Size = New System.Drawing.Size(114, 21)
        Me.lbl_SbName.TabIndex = 6
        Me.lbl_SbName.Text = "エラー一覧"
        '
        'btn_Closes
        '
        Me.btn_Closes.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Closes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Closes.Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Closes.Location = New System.Drawing.Point(113, 3)
        Me.btn_Closes.Name = "btn_Closes"
        Me.btn_Closes.Size = New System.Drawing.Size(100, 26)
        Me.btn_Closes.TabIndex = 7
        Me.btn_Closes.Text = "閉じる"
        Me.btn_Closes.UseVisualStyleBackColor = False
        '
        'dataGridView
        '
        Me.dataGridView.AllowUserToAddRows = False
        Me.dataGridView.AllowUserToDeleteRows = False
        Me.dataGridView.AllowUserToResizeColumns = False
        Me.dataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lbl_No, Me.lbl_Kind, Me.lbl_ScreenName, Me.lbl_LineNo, Me.lbl_ItemName, Me.lbl_ContentsError})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView.DefaultCellStyle = DataGridViewCellStyle9
        Me.dataGridView.EnableHeadersVisualStyles = False
        Me.dataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.dataGridView.Location = New System.Drawing.Point(10, 33)
        Me.dataGridView.Name = "dataGridView"
        Me.dataGridView.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dataGridView.RowHeadersVisible = False
        Me.dataGridView.RowTemplate.Height = 21
        Me.dataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView.ShowCellErrors = False
        Me.dataGridView.Size = New System.Drawing.Size(987, 322)
        Me.dataGridView.TabIndex = 8
        '
        'lbl_No
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = Nothing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_No.DefaultCellStyle = DataGridViewCellStyle12
        Me.lbl_No.HeaderText = "No"
        Me.lbl_No.Name = "lbl_No"
        Me.lbl_No.ReadOnly = True
        Me.lbl_No.Width = 50
        '
        'lbl_Kind
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_Kind.DefaultCellStyle = DataGridViewCellStyle13
        Me.lbl_Kind.HeaderText = "種別"
        Me.lbl_Kind.Name = "lbl_Kind"
        Me.lbl_Kind.ReadOnly = True
        '
        'lbl_ScreenName
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_ScreenName.DefaultCellStyle = DataGridViewCellStyle14
        Me.lbl_ScreenName.HeaderText = "画面名"
        Me.lbl_ScreenName.Name = "lbl_ScreenName"
        Me.lbl_ScreenName.ReadOnly = True
        Me.lbl_ScreenName.Width = 230
        '
        'lbl_LineNo
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbl_LineNo.DefaultCellStyle = DataGridViewCellStyle17
        Me.lbl_LineNo.HeaderText = "行番号"
        Me.lbl_LineNo.Name = "lbl_LineNo"
        Me.lbl_LineNo.ReadOnly = True
        Me.lbl_LineNo.Width = 90
        '
        'lbl_ItemName
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_ItemName.DefaultCellStyle = DataGridViewCellStyle21
        Me.lbl_ItemName.HeaderText = "項目名"
        Me.lbl_ItemName.Name = "lbl_ItemName"
        Me.lbl_ItemName.ReadOnly = True
        Me.lbl_ItemName.Width = 150
        '
        'lbl_ContentsError
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_ContentsError.DefaultCellStyle = DataGridViewCellStyle3
        Me.lbl_ContentsError.HeaderText = "エラー内容"
        Me.lbl_ContentsError.Name = "lbl_ContentsError"
        Me.lbl_ContentsError.ReadOnly = True
        Me.lbl_ContentsError.Width = 437
        '
        'C_ContentsError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1009, 371)
        Me.Controls.Add(Me.dataGridView)
        Me.Controls.Add(Me.btn_Closes)
        Me.Controls.Add(Me.lbl_SbName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "C_ContentsError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "エラー内容画面"
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_SbName As System.Windows.Forms.Label
    Friend WithEvents btn_Closes As System.Windows.Forms.Button
    Friend WithEvents dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_Kind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_ScreenName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_LineNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_ContentsError As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
