<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_RecognitionChk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_RecognitionChk))
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.btn_Output = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lbl_AuthorizerName_E = New System.Windows.Forms.Label()
        Me.lbl_Authorizer_Name_E = New System.Windows.Forms.Label()
        Me.lbl_AuthorizerName_L = New System.Windows.Forms.Label()
        Me.lbl_Authorizer_Name_L = New System.Windows.Forms.Label()
        Me.lbl_colon1 = New System.Windows.Forms.Label()
        Me.lbl_colon2 = New System.Windows.Forms.Label()
        Me.chkExcel = New System.Windows.Forms.CheckBox()
        Me.lbl_NoBlame_Info = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lbl_Info
        '
        Me.lbl_Info.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_Info.Location = New System.Drawing.Point(12, 6)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(440, 23)
        Me.lbl_Info.TabIndex = 0
        Me.lbl_Info.Text = "入力内容を承認し、新スキームデータを出力しますか？"
        Me.lbl_Info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Output
        '
        Me.btn_Output.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Output.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Output.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Output.Location = New System.Drawing.Point(130, 367)
        Me.btn_Output.Name = "btn_Output"
        Me.btn_Output.Size = New System.Drawing.Size(139, 26)
        Me.btn_Output.TabIndex = 2
        Me.btn_Output.Text = "承認／出力"
        Me.btn_Output.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Cancel.Location = New System.Drawing.Point(288, 367)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(139, 26)
        Me.btn_Cancel.TabIndex = 3
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'lbl_AuthorizerName_E
        '
        Me.lbl_AuthorizerName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_AuthorizerName_E.Location = New System.Drawing.Point(14, 34)
        Me.lbl_AuthorizerName_E.Name = "lbl_AuthorizerName_E"
        Me.lbl_AuthorizerName_E.Size = New System.Drawing.Size(223, 23)
        Me.lbl_AuthorizerName_E.TabIndex = 0
        Me.lbl_AuthorizerName_E.Text = "Authorizer name(English)"
        Me.lbl_AuthorizerName_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Authorizer_Name_E
        '
        Me.lbl_Authorizer_Name_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_Authorizer_Name_E.Location = New System.Drawing.Point(210, 34)
        Me.lbl_Authorizer_Name_E.Name = "lbl_Authorizer_Name_E"
        Me.lbl_Authorizer_Name_E.Size = New System.Drawing.Size(214, 23)
        Me.lbl_Authorizer_Name_E.TabIndex = 0
        Me.lbl_Authorizer_Name_E.Text = "XXXXX"
        Me.lbl_Authorizer_Name_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AuthorizerName_L
        '
        Me.lbl_AuthorizerName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_AuthorizerName_L.Location = New System.Drawing.Point(14, 60)
        Me.lbl_AuthorizerName_L.Name = "lbl_AuthorizerName_L"
        Me.lbl_AuthorizerName_L.Size = New System.Drawing.Size(223, 23)
        Me.lbl_AuthorizerName_L.TabIndex = 0
        Me.lbl_AuthorizerName_L.Text = "承認者名(ローカル)"
        Me.lbl_AuthorizerName_L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Authorizer_Name_L
        '
        Me.lbl_Authorizer_Name_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_Authorizer_Name_L.Location = New System.Drawing.Point(210, 60)
        Me.lbl_Authorizer_Name_L.Name = "lbl_Authorizer_Name_L"
        Me.lbl_Authorizer_Name_L.Size = New System.Drawing.Size(214, 23)
        Me.lbl_Authorizer_Name_L.TabIndex = 0
        Me.lbl_Authorizer_Name_L.Text = "XXXXX"
        Me.lbl_Authorizer_Name_L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_colon1
        '
        Me.lbl_colon1.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_colon1.Location = New System.Drawing.Point(194, 33)
        Me.lbl_colon1.Name = "lbl_colon1"
        Me.lbl_colon1.Size = New System.Drawing.Size(18, 19)
        Me.lbl_colon1.TabIndex = 3
        Me.lbl_colon1.Text = "："
        '
        'lbl_colon2
        '
        Me.lbl_colon2.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_colon2.Location = New System.Drawing.Point(194, 60)
        Me.lbl_colon2.Name = "lbl_colon2"
        Me.lbl_colon2.Size = New System.Drawing.Size(18, 19)
        Me.lbl_colon2.TabIndex = 4
        Me.lbl_colon2.Text = "："
        '
        'chkExcel
        '
        Me.chkExcel.AutoSize = True
        Me.chkExcel.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.chkExcel.Location = New System.Drawing.Point(14, 343)
        Me.chkExcel.Name = "chkExcel"
        Me.chkExcel.Size = New System.Drawing.Size(173, 24)
        Me.chkExcel.TabIndex = 1
        Me.chkExcel.Text = "EXCELを同時に出力する"
        Me.chkExcel.UseVisualStyleBackColor = True
        '
        'lbl_NoBlame_Info
        '
        Me.lbl_NoBlame_Info.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NoBlame_Info.Location = New System.Drawing.Point(16, 86)
        Me.lbl_NoBlame_Info.Multiline = True
        Me.lbl_NoBlame_Info.Name = "lbl_NoBlame_Info"
        Me.lbl_NoBlame_Info.ReadOnly = True
        Me.lbl_NoBlame_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lbl_NoBlame_Info.Size = New System.Drawing.Size(559, 254)
        Me.lbl_NoBlame_Info.TabIndex = 5
        Me.lbl_NoBlame_Info.Text = "本ツールのご利用にあたって・・・・"
        '
        'C_RecognitionChk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 398)
        Me.Controls.Add(Me.lbl_NoBlame_Info)
        Me.Controls.Add(Me.chkExcel)
        Me.Controls.Add(Me.lbl_colon2)
        Me.Controls.Add(Me.lbl_colon1)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Output)
        Me.Controls.Add(Me.lbl_Authorizer_Name_L)
        Me.Controls.Add(Me.lbl_Authorizer_Name_E)
        Me.Controls.Add(Me.lbl_AuthorizerName_L)
        Me.Controls.Add(Me.lbl_AuthorizerName_E)
        Me.Controls.Add(Me.lbl_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "C_RecognitionChk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "承認画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents btn_Output As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_AuthorizerName_E As System.Windows.Forms.Label
    Friend WithEvents lbl_Authorizer_Name_E As System.Windows.Forms.Label
    Friend WithEvents lbl_AuthorizerName_L As System.Windows.Forms.Label
    Friend WithEvents lbl_Authorizer_Name_L As System.Windows.Forms.Label
    Friend WithEvents lbl_colon1 As System.Windows.Forms.Label
    Friend WithEvents lbl_colon2 As System.Windows.Forms.Label
    Friend WithEvents chkExcel As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_NoBlame_Info As System.Windows.Forms.TextBox
End Class
