<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_SpreadSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_SpreadSearch))
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.lbl_Back = New System.Windows.Forms.Label()
        Me.lbl_Search = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(152, 19)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(278, 19)
        Me.txtSearch.TabIndex = 0
        '
        'btn_Search
        '
        Me.btn_Search.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Search.Location = New System.Drawing.Point(224, 62)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(100, 26)
        Me.btn_Search.TabIndex = 11
        Me.btn_Search.Text = "Serch Next"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.btn_Close.Location = New System.Drawing.Point(330, 62)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(100, 26)
        Me.btn_Close.TabIndex = 13
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'lbl_Back
        '
        Me.lbl_Back.BackColor = System.Drawing.Color.White
        Me.lbl_Back.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Back.Location = New System.Drawing.Point(0, 2)
        Me.lbl_Back.Name = "lbl_Back"
        Me.lbl_Back.Size = New System.Drawing.Size(455, 53)
        Me.lbl_Back.TabIndex = 15
        Me.lbl_Back.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Search
        '
        Me.lbl_Search.AutoSize = True
        Me.lbl_Search.BackColor = System.Drawing.Color.White
        Me.lbl_Search.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.lbl_Search.Location = New System.Drawing.Point(12, 21)
        Me.lbl_Search.Name = "lbl_Search"
        Me.lbl_Search.Size = New System.Drawing.Size(96, 17)
        Me.lbl_Search.TabIndex = 16
        Me.lbl_Search.Text = "検索する文字列："
        '
        'C_SpreadSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 97)
        Me.Controls.Add(Me.lbl_Search)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btn_Search)
        Me.Controls.Add(Me.lbl_Back)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "C_SpreadSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_Back As System.Windows.Forms.Label
    Friend WithEvents lbl_Search As System.Windows.Forms.Label

End Class
