<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_Version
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_Version))
        Me.lbl_IntegrationVer = New System.Windows.Forms.Label()
        Me.lbl_SubstanceVer = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_IntegrationVer = New System.Windows.Forms.Label()
        Me.txt_SubstanceVer = New System.Windows.Forms.Label()
        Me.txt_ConvCasVer = New System.Windows.Forms.Label()
        Me.lbl_ConvCasVer = New System.Windows.Forms.Label()
        Me.txt_IEC62474SubstanceVer = New System.Windows.Forms.Label()
        Me.lbl_IEC62474SubstanceVer = New System.Windows.Forms.Label()
        Me.txt_SchemaVer = New System.Windows.Forms.Label()
        Me.lbl_SchemaVer = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'lbl_IntegrationVer
        '
        Me.lbl_IntegrationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.lbl_IntegrationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IntegrationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl_IntegrationVer.Location = New System.Drawing.Point(12, 9)
        Me.lbl_IntegrationVer.Name = "lbl_IntegrationVer"
        Me.lbl_IntegrationVer.Size = New System.Drawing.Size(250, 23)
        Me.lbl_IntegrationVer.TabIndex = 10
        Me.lbl_IntegrationVer.Text = "統合バージョン"
        Me.lbl_IntegrationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SubstanceVer
        '
        Me.lbl_SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.lbl_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_SubstanceVer.Location = New System.Drawing.Point(12, 31)
        Me.lbl_SubstanceVer.Name = "lbl_SubstanceVer"
        Me.lbl_SubstanceVer.Size = New System.Drawing.Size(250, 23)
        Me.lbl_SubstanceVer.TabIndex = 51
        Me.lbl_SubstanceVer.Text = "物質情報バージョン"
        Me.lbl_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Cancel.Location = New System.Drawing.Point(334, 130)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(76, 26)
        Me.btn_Cancel.TabIndex = 59
        Me.btn_Cancel.Text = "閉じる"
        Me.btn_Cancel.UseVisualStyleBackColor = false
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(303, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 12)
        Me.Label7.TabIndex = 60
        '
        'txt_IntegrationVer
        '
        Me.txt_IntegrationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer))
        Me.txt_IntegrationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IntegrationVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_IntegrationVer.Location = New System.Drawing.Point(261, 9)
        Me.txt_IntegrationVer.Name = "txt_IntegrationVer"
        Me.txt_IntegrationVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IntegrationVer.TabIndex = 61
        Me.txt_IntegrationVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SubstanceVer
        '
        Me.txt_SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer))
        Me.txt_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_SubstanceVer.Location = New System.Drawing.Point(261, 31)
        Me.txt_SubstanceVer.Name = "txt_SubstanceVer"
        Me.txt_SubstanceVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_SubstanceVer.TabIndex = 66
        Me.txt_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ConvCasVer
        '
        Me.txt_ConvCasVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer))
        Me.txt_ConvCasVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConvCasVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_ConvCasVer.Location = New System.Drawing.Point(261, 53)
        Me.txt_ConvCasVer.Name = "txt_ConvCasVer"
        Me.txt_ConvCasVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_ConvCasVer.TabIndex = 78
        Me.txt_ConvCasVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ConvCasVer
        '
        Me.lbl_ConvCasVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.lbl_ConvCasVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConvCasVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_ConvCasVer.Location = New System.Drawing.Point(12, 53)
        Me.lbl_ConvCasVer.Name = "lbl_ConvCasVer"
        Me.lbl_ConvCasVer.Size = New System.Drawing.Size(250, 23)
        Me.lbl_ConvCasVer.TabIndex = 71
        Me.lbl_ConvCasVer.Text = "物質変換マスタバージョン"
        Me.lbl_ConvCasVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_IEC62474SubstanceVer
        '
        Me.txt_IEC62474SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer))
        Me.txt_IEC62474SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IEC62474SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_IEC62474SubstanceVer.Location = New System.Drawing.Point(261, 75)
        Me.txt_IEC62474SubstanceVer.Name = "txt_IEC62474SubstanceVer"
        Me.txt_IEC62474SubstanceVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IEC62474SubstanceVer.TabIndex = 84
        Me.txt_IEC62474SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IEC62474SubstanceVer
        '
        Me.lbl_IEC62474SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.lbl_IEC62474SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IEC62474SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_IEC62474SubstanceVer.Location = New System.Drawing.Point(12, 75)
        Me.lbl_IEC62474SubstanceVer.Name = "lbl_IEC62474SubstanceVer"
        Me.lbl_IEC62474SubstanceVer.Size = New System.Drawing.Size(250, 23)
        Me.lbl_IEC62474SubstanceVer.TabIndex = 82
        Me.lbl_IEC62474SubstanceVer.Text = "IEC62474物質リストバージョン"
        Me.lbl_IEC62474SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SchemaVer
        '
        Me.txt_SchemaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer), CType(CType(219,Byte),Integer))
        Me.txt_SchemaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SchemaVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_SchemaVer.Location = New System.Drawing.Point(261, 97)
        Me.txt_SchemaVer.Name = "txt_SchemaVer"
        Me.txt_SchemaVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_SchemaVer.TabIndex = 87
        Me.txt_SchemaVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SchemaVer
        '
        Me.lbl_SchemaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.lbl_SchemaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SchemaVer.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_SchemaVer.Location = New System.Drawing.Point(12, 97)
        Me.lbl_SchemaVer.Name = "lbl_SchemaVer"
        Me.lbl_SchemaVer.Size = New System.Drawing.Size(250, 23)
        Me.lbl_SchemaVer.TabIndex = 86
        Me.lbl_SchemaVer.Text = "スキーマバージョン"
        Me.lbl_SchemaVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C_Version
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.ClientSize = New System.Drawing.Size(424, 166)
        Me.Controls.Add(Me.txt_SchemaVer)
        Me.Controls.Add(Me.lbl_SchemaVer)
        Me.Controls.Add(Me.txt_IEC62474SubstanceVer)
        Me.Controls.Add(Me.lbl_IEC62474SubstanceVer)
        Me.Controls.Add(Me.txt_ConvCasVer)
        Me.Controls.Add(Me.lbl_ConvCasVer)
        Me.Controls.Add(Me.txt_SubstanceVer)
        Me.Controls.Add(Me.txt_IntegrationVer)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_SubstanceVer)
        Me.Controls.Add(Me.lbl_IntegrationVer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.Name = "C_Version"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バージョン確認"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents lbl_IntegrationVer As System.Windows.Forms.Label
    Friend WithEvents lbl_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_IntegrationVer As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConvCasVer As System.Windows.Forms.Label
    Friend WithEvents lbl_ConvCasVer As System.Windows.Forms.Label
    Friend WithEvents txt_IEC62474SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IEC62474SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_SchemaVer As System.Windows.Forms.Label
    Friend WithEvents lbl_SchemaVer As System.Windows.Forms.Label
End Class
