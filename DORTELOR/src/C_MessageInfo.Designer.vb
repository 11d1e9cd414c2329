<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_MessageInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_MessageInfo))
        Me.lbl_Back = New System.Windows.Forms.Label()
        Me.btn_Ok = New System.Windows.Forms.Button()
        Me.lbl_AddMsg = New System.Windows.Forms.Label()
        Me.chk_ShowMsg = New System.Windows.Forms.CheckBox()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Back
        '
        Me.lbl_Back.BackColor = System.Drawing.Color.White
        Me.lbl_Back.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Back.Location = New System.Drawing.Point(0, 2)
        Me.lbl_Back.Name = "lbl_Back"
        Me.lbl_Back.Size = New System.Drawing.Size(455, 53)
        Me.lbl_Back.TabIndex = 14
        Me.lbl_Back.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Ok
        '
        Me.btn_Ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Ok.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Ok.Location = New System.Drawing.Point(330, 66)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(100, 26)
        Me.btn_Ok.TabIndex = 1
        Me.btn_Ok.Text = "OK"
        Me.btn_Ok.UseVisualStyleBackColor = False
        '
        'lbl_AddMsg
        '
        Me.lbl_AddMsg.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AddMsg.Location = New System.Drawing.Point(41, 68)
        Me.lbl_AddMsg.Name = "lbl_AddMsg"
        Me.lbl_AddMsg.Size = New System.Drawing.Size(281, 22)
        Me.lbl_AddMsg.TabIndex = 15
        Me.lbl_AddMsg.Text = "This message won't be indicated from now on."
        Me.lbl_AddMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_ShowMsg
        '
        Me.chk_ShowMsg.AutoSize = True
        Me.chk_ShowMsg.Location = New System.Drawing.Point(22, 73)
        Me.chk_ShowMsg.Name = "chk_ShowMsg"
        Me.chk_ShowMsg.Size = New System.Drawing.Size(15, 14)
        Me.chk_ShowMsg.TabIndex = 2
        Me.chk_ShowMsg.UseVisualStyleBackColor = True
        '
        'lbl_msg
        '
        Me.lbl_msg.BackColor = System.Drawing.Color.White
        Me.lbl_msg.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_msg.Location = New System.Drawing.Point(22, 6)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(408, 44)
        Me.lbl_msg.TabIndex = 31
        Me.lbl_msg.Text = "メッセージエリア"
        Me.lbl_msg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C_MessageInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(455, 107)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.chk_ShowMsg)
        Me.Controls.Add(Me.lbl_AddMsg)
        Me.Controls.Add(Me.btn_Ok)
        Me.Controls.Add(Me.lbl_Back)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "C_MessageInfo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Back As System.Windows.Forms.Label
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
    Friend WithEvents lbl_AddMsg As System.Windows.Forms.Label
    Friend WithEvents chk_ShowMsg As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
End Class
