<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IMJ01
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IMJ01))
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Open = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lbl_fileName = New System.Windows.Forms.Label()
        Me.lbl_FileNm = New System.Windows.Forms.Label()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Save.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Save.Location = New System.Drawing.Point(164, 79)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(100, 26)
        Me.btn_Save.TabIndex = 9
        Me.btn_Save.Text = "保存"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'btn_Open
        '
        Me.btn_Open.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Open.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Open.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Open.Location = New System.Drawing.Point(32, 79)
        Me.btn_Open.Name = "btn_Open"
        Me.btn_Open.Size = New System.Drawing.Size(100, 26)
        Me.btn_Open.TabIndex = 8
        Me.btn_Open.Text = "開く"
        Me.btn_Open.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Cancel.Location = New System.Drawing.Point(295, 79)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 26)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'lbl_fileName
        '
        Me.lbl_fileName.AutoSize = True
        Me.lbl_fileName.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_fileName.Location = New System.Drawing.Point(67, 46)
        Me.lbl_fileName.Name = "lbl_fileName"
        Me.lbl_fileName.Size = New System.Drawing.Size(87, 17)
        Me.lbl_fileName.TabIndex = 16
        Me.lbl_fileName.Text = "化学品帳票.xlsx"
        '
        'lbl_FileNm
        '
        Me.lbl_FileNm.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_FileNm.Location = New System.Drawing.Point(19, 46)
        Me.lbl_FileNm.Name = "lbl_FileNm"
        Me.lbl_FileNm.Size = New System.Drawing.Size(39, 17)
        Me.lbl_FileNm.TabIndex = 15
        Me.lbl_FileNm.Text = "名前"
        '
        'lbl_msg
        '
        Me.lbl_msg.AutoSize = True
        Me.lbl_msg.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_msg.Location = New System.Drawing.Point(19, 15)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(239, 17)
        Me.lbl_msg.TabIndex = 14
        Me.lbl_msg.Text = "このファイルを開くか、または保存しますか？"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "："
        '
        'IMJ01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 122)
        Me.Controls.Add(Me.lbl_fileName)
        Me.Controls.Add(Me.lbl_FileNm)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Open)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "IMJ01"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EXCEL出力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Open As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_fileName As System.Windows.Forms.Label
    Friend WithEvents lbl_FileNm As System.Windows.Forms.Label
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
    Friend WithEvents Label1 As Label
End Class
