<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_SubstanceGSelect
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
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_SubstanceGSelect))
        Me.gbx_SubstanceNarrowDown = New System.Windows.Forms.GroupBox()
        Me.chk_SubstanceNarrowDown9 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown8 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown7 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown6 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown3 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown5 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown2 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown4 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceNarrowDown1 = New System.Windows.Forms.CheckBox()
        Me.btn_Release = New System.Windows.Forms.Button()
        Me.btn_NarrowDown = New System.Windows.Forms.Button()
        Me.gbx_SearchKey = New System.Windows.Forms.GroupBox()
        Me.btn_RefersEcNo = New System.Windows.Forms.Button()
        Me.btn_RefersCasId = New System.Windows.Forms.Button()
        Me.txt_SearchKey = New Common.CustomTextBox()
        Me.btn_RefersLName = New System.Windows.Forms.Button()
        Me.btn_RefersEName = New System.Windows.Forms.Button()
        Me.rad_SearchMethod2 = New System.Windows.Forms.RadioButton()
        Me.rad_SearchMethod1 = New System.Windows.Forms.RadioButton()
        Me.lbl_Ver = New System.Windows.Forms.Label()
        Me.btn_Select = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lbl_S_CasId = New System.Windows.Forms.Label()
        Me.lbl_S_EcNo = New System.Windows.Forms.Label()
        Me.lbl_S_SubstanceName_E = New System.Windows.Forms.Label()
        Me.lbl_S_SubstanceGName_L = New System.Windows.Forms.Label()
        Me.lbl_S_SubstanceGName_E = New System.Windows.Forms.Label()
        Me.lbl_S_SubstanceName_L = New System.Windows.Forms.Label()
        Me.chk_SubstanceSelection8 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection7 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection6 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection3 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection5 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection2 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection4 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection1 = New System.Windows.Forms.CheckBox()
        Me.chk_SubstanceSelection9 = New System.Windows.Forms.CheckBox()
        Me.dataGridView = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_SubstanceSelection1 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection2 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection3 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection4 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection5 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection6 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection7 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection8 = New System.Windows.Forms.Label()
        Me.txt_SubstanceSelection9 = New System.Windows.Forms.Label()
        Me.txt_S_CasId = New Common.CustomTextBox()
        Me.txt_S_EcNo = New Common.CustomTextBox()
        Me.txt_S_SubstanceName_E = New Common.CustomTextBox()
        Me.txt_S_SubstanceGName_E = New Common.CustomTextBox()
        Me.txt_S_SubstanceName_L = New Common.CustomTextBox()
        Me.txt_S_SubstanceGName_L = New Common.CustomTextBox()
        Me.lbl_SubstanceVer = New System.Windows.Forms.Label()
        Me.gbx_SubstanceNarrowDown.SuspendLayout()
        Me.gbx_SearchKey.SuspendLayout()
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbx_SubstanceNarrowDown
        '
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown9)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown8)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown7)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown6)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown3)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown5)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown2)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown4)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.chk_SubstanceNarrowDown1)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.btn_Release)
        Me.gbx_SubstanceNarrowDown.Controls.Add(Me.btn_NarrowDown)
        Me.gbx_SubstanceNarrowDown.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_SubstanceNarrowDown.Location = New System.Drawing.Point(12, 2)
        Me.gbx_SubstanceNarrowDown.Name = "gbx_SubstanceNarrowDown"
        Me.gbx_SubstanceNarrowDown.Size = New System.Drawing.Size(311, 110)
        Me.gbx_SubstanceNarrowDown.TabIndex = 0
        Me.gbx_SubstanceNarrowDown.TabStop = False
        Me.gbx_SubstanceNarrowDown.Text = "物質表示絞込み"
        '
        'chk_SubstanceNarrowDown9
        '
        Me.chk_SubstanceNarrowDown9.AutoSize = True
        Me.chk_SubstanceNarrowDown9.Location = New System.Drawing.Point(240, 62)
        Me.chk_SubstanceNarrowDown9.Name = "chk_SubstanceNarrowDown9"
        Me.chk_SubstanceNarrowDown9.Size = New System.Drawing.Size(52, 21)
        Me.chk_SubstanceNarrowDown9.TabIndex = 11
        Me.chk_SubstanceNarrowDown9.Text = "IC02"
        Me.chk_SubstanceNarrowDown9.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown8
        '
        Me.chk_SubstanceNarrowDown8.AutoSize = True
        Me.chk_SubstanceNarrowDown8.Location = New System.Drawing.Point(240, 40)
        Me.chk_SubstanceNarrowDown8.Name = "chk_SubstanceNarrowDown8"
        Me.chk_SubstanceNarrowDown8.Size = New System.Drawing.Size(52, 21)
        Me.chk_SubstanceNarrowDown8.TabIndex = 10
        Me.chk_SubstanceNarrowDown8.Text = "IC01"
        Me.chk_SubstanceNarrowDown8.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown7
        '
        Me.chk_SubstanceNarrowDown7.AutoSize = True
        Me.chk_SubstanceNarrowDown7.Location = New System.Drawing.Point(240, 18)
        Me.chk_SubstanceNarrowDown7.Name = "chk_SubstanceNarrowDown7"
        Me.chk_SubstanceNarrowDown7.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown7.TabIndex = 9
        Me.chk_SubstanceNarrowDown7.Text = "LR07"
        Me.chk_SubstanceNarrowDown7.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown6
        '
        Me.chk_SubstanceNarrowDown6.AutoSize = True
        Me.chk_SubstanceNarrowDown6.Location = New System.Drawing.Point(176, 62)
        Me.chk_SubstanceNarrowDown6.Name = "chk_SubstanceNarrowDown6"
        Me.chk_SubstanceNarrowDown6.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown6.TabIndex = 8
        Me.chk_SubstanceNarrowDown6.Text = "LR06"
        Me.chk_SubstanceNarrowDown6.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown3
        '
        Me.chk_SubstanceNarrowDown3.AutoSize = True
        Me.chk_SubstanceNarrowDown3.Location = New System.Drawing.Point(110, 62)
        Me.chk_SubstanceNarrowDown3.Name = "chk_SubstanceNarrowDown3"
        Me.chk_SubstanceNarrowDown3.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown3.TabIndex = 5
        Me.chk_SubstanceNarrowDown3.Text = "LR03"
        Me.chk_SubstanceNarrowDown3.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown5
        '
        Me.chk_SubstanceNarrowDown5.AutoSize = True
        Me.chk_SubstanceNarrowDown5.Location = New System.Drawing.Point(176, 41)
        Me.chk_SubstanceNarrowDown5.Name = "chk_SubstanceNarrowDown5"
        Me.chk_SubstanceNarrowDown5.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown5.TabIndex = 7
        Me.chk_SubstanceNarrowDown5.Text = "LR05"
        Me.chk_SubstanceNarrowDown5.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown2
        '
        Me.chk_SubstanceNarrowDown2.AutoSize = True
        Me.chk_SubstanceNarrowDown2.Location = New System.Drawing.Point(110, 40)
        Me.chk_SubstanceNarrowDown2.Name = "chk_SubstanceNarrowDown2"
        Me.chk_SubstanceNarrowDown2.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown2.TabIndex = 4
        Me.chk_SubstanceNarrowDown2.Text = "LR02"
        Me.chk_SubstanceNarrowDown2.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown4
        '
        Me.chk_SubstanceNarrowDown4.AutoSize = True
        Me.chk_SubstanceNarrowDown4.Location = New System.Drawing.Point(176, 18)
        Me.chk_SubstanceNarrowDown4.Name = "chk_SubstanceNarrowDown4"
        Me.chk_SubstanceNarrowDown4.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown4.TabIndex = 6
        Me.chk_SubstanceNarrowDown4.Text = "LR04"
        Me.chk_SubstanceNarrowDown4.UseVisualStyleBackColor = True
        '
        'chk_SubstanceNarrowDown1
        '
        Me.chk_SubstanceNarrowDown1.AutoSize = True
        Me.chk_SubstanceNarrowDown1.Location = New System.Drawing.Point(110, 18)
        Me.chk_SubstanceNarrowDown1.Name = "chk_SubstanceNarrowDown1"
        Me.chk_SubstanceNarrowDown1.Size = New System.Drawing.Size(55, 21)
        Me.chk_SubstanceNarrowDown1.TabIndex = 3
        Me.chk_SubstanceNarrowDown1.Text = "LR01"
        Me.chk_SubstanceNarrowDown1.UseVisualStyleBackColor = True
        '
        'btn_Release
        '
        Me.btn_Release.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Release.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Release.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Release.Location = New System.Drawing.Point(10, 49)
        Me.btn_Release.Name = "btn_Release"
        Me.btn_Release.Size = New System.Drawing.Size(77, 26)
        Me.btn_Release.TabIndex = 2
        Me.btn_Release.Text = "Cancel"
        Me.btn_Release.UseVisualStyleBackColor = False
        '
        'btn_NarrowDown
        '
        Me.btn_NarrowDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_NarrowDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_NarrowDown.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_NarrowDown.Location = New System.Drawing.Point(10, 20)
        Me.btn_NarrowDown.Name = "btn_NarrowDown"
        Me.btn_NarrowDown.Size = New System.Drawing.Size(77, 26)
        Me.btn_NarrowDown.TabIndex = 1
        Me.btn_NarrowDown.Text = "絞込み"
        Me.btn_NarrowDown.UseVisualStyleBackColor = False
        '
        'gbx_SearchKey
        '
        Me.gbx_SearchKey.Controls.Add(Me.btn_RefersEcNo)
        Me.gbx_SearchKey.Controls.Add(Me.btn_RefersCasId)
        Me.gbx_SearchKey.Controls.Add(Me.txt_SearchKey)
        Me.gbx_SearchKey.Controls.Add(Me.btn_RefersLName)
        Me.gbx_SearchKey.Controls.Add(Me.btn_RefersEName)
        Me.gbx_SearchKey.Controls.Add(Me.rad_SearchMethod2)
        Me.gbx_SearchKey.Controls.Add(Me.rad_SearchMethod1)
        Me.gbx_SearchKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_SearchKey.Location = New System.Drawing.Point(331, 2)
        Me.gbx_SearchKey.Name = "gbx_SearchKey"
        Me.gbx_SearchKey.Size = New System.Drawing.Size(285, 110)
        Me.gbx_SearchKey.TabIndex = 12
        Me.gbx_SearchKey.TabStop = False
        Me.gbx_SearchKey.Text = "検索"
        '
        'btn_RefersEcNo
        '
        Me.btn_RefersEcNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RefersEcNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersEcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersEcNo.Location = New System.Drawing.Point(132, 76)
        Me.btn_RefersEcNo.Name = "btn_RefersEcNo"
        Me.btn_RefersEcNo.Size = New System.Drawing.Size(114, 26)
        Me.btn_RefersEcNo.TabIndex = 19
        Me.btn_RefersEcNo.Text = "EC No.で検索"
        Me.btn_RefersEcNo.UseVisualStyleBackColor = False
        '
        'btn_RefersCasId
        '
        Me.btn_RefersCasId.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RefersCasId.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersCasId.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersCasId.Location = New System.Drawing.Point(6, 76)
        Me.btn_RefersCasId.Name = "btn_RefersCasId"
        Me.btn_RefersCasId.Size = New System.Drawing.Size(114, 26)
        Me.btn_RefersCasId.TabIndex = 18
        Me.btn_RefersCasId.Text = "CASで検索"
        Me.btn_RefersCasId.UseVisualStyleBackColor = False
        '
        'txt_SearchKey
        '
        Me.txt_SearchKey.BackColor = System.Drawing.Color.White
        Me.txt_SearchKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SearchKey.ConAutoSize = False
        Me.txt_SearchKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SearchKey.Location = New System.Drawing.Point(6, 18)
        Me.txt_SearchKey.Name = "txt_SearchKey"
        Me.txt_SearchKey.Size = New System.Drawing.Size(169, 21)
        Me.txt_SearchKey.TabIndex = 13
        '
        'btn_RefersLName
        '
        Me.btn_RefersLName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RefersLName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersLName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersLName.Location = New System.Drawing.Point(132, 48)
        Me.btn_RefersLName.Name = "btn_RefersLName"
        Me.btn_RefersLName.Size = New System.Drawing.Size(114, 26)
        Me.btn_RefersLName.TabIndex = 17
        Me.btn_RefersLName.Text = "Japanese name"
        Me.btn_RefersLName.UseVisualStyleBackColor = False
        '
        'btn_RefersEName
        '
        Me.btn_RefersEName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RefersEName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersEName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersEName.Location = New System.Drawing.Point(6, 48)
        Me.btn_RefersEName.Name = "btn_RefersEName"
        Me.btn_RefersEName.Size = New System.Drawing.Size(114, 26)
        Me.btn_RefersEName.TabIndex = 16
        Me.btn_RefersEName.Text = "English name"
        Me.btn_RefersEName.UseVisualStyleBackColor = False
        '
        'rad_SearchMethod2
        '
        Me.rad_SearchMethod2.AutoSize = True
        Me.rad_SearchMethod2.Location = New System.Drawing.Point(181, 29)
        Me.rad_SearchMethod2.Name = "rad_SearchMethod2"
        Me.rad_SearchMethod2.Size = New System.Drawing.Size(70, 21)
        Me.rad_SearchMethod2.TabIndex = 15
        Me.rad_SearchMethod2.Text = "完全一致"
        Me.rad_SearchMethod2.UseVisualStyleBackColor = True
        '
        'rad_SearchMethod1
        '
        Me.rad_SearchMethod1.AutoSize = True
        Me.rad_SearchMethod1.Checked = True
        Me.rad_SearchMethod1.Location = New System.Drawing.Point(181, 12)
        Me.rad_SearchMethod1.Name = "rad_SearchMethod1"
        Me.rad_SearchMethod1.Size = New System.Drawing.Size(98, 21)
        Me.rad_SearchMethod1.TabIndex = 14
        Me.rad_SearchMethod1.TabStop = True
        Me.rad_SearchMethod1.Text = "Partial match"
        Me.rad_SearchMethod1.UseVisualStyleBackColor = True
        '
        'lbl_Ver
        '
        Me.lbl_Ver.AutoSize = True
        Me.lbl_Ver.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Ver.Location = New System.Drawing.Point(624, 97)
        Me.lbl_Ver.Name = "lbl_Ver"
        Me.lbl_Ver.Size = New System.Drawing.Size(53, 17)
        Me.lbl_Ver.TabIndex = 56
        Me.lbl_Ver.Text = "Ver.1.00"
        '
        'btn_Select
        '
        Me.btn_Select.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Select.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Select.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Select.Location = New System.Drawing.Point(505, 334)
        Me.btn_Select.Name = "btn_Select"
        Me.btn_Select.Size = New System.Drawing.Size(104, 26)
        Me.btn_Select.TabIndex = 23
        Me.btn_Select.Text = "選択"
        Me.btn_Select.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(616, 334)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(104, 26)
        Me.btn_Cancel.TabIndex = 24
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'lbl_S_CasId
        '
        Me.lbl_S_CasId.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_CasId.Location = New System.Drawing.Point(0, 335)
        Me.lbl_S_CasId.Name = "lbl_S_CasId"
        Me.lbl_S_CasId.Size = New System.Drawing.Size(156, 21)
        Me.lbl_S_CasId.TabIndex = 82
        Me.lbl_S_CasId.Text = "CAS"
        Me.lbl_S_CasId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_EcNo
        '
        Me.lbl_S_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_EcNo.Location = New System.Drawing.Point(314, 336)
        Me.lbl_S_EcNo.Name = "lbl_S_EcNo"
        Me.lbl_S_EcNo.Size = New System.Drawing.Size(47, 21)
        Me.lbl_S_EcNo.TabIndex = 84
        Me.lbl_S_EcNo.Text = "EC No."
        Me.lbl_S_EcNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_S_SubstanceName_E
        '
        Me.lbl_S_SubstanceName_E.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_SubstanceName_E.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_S_SubstanceName_E.Location = New System.Drawing.Point(0, 360)
        Me.lbl_S_SubstanceName_E.Name = "lbl_S_SubstanceName_E"
        Me.lbl_S_SubstanceName_E.Size = New System.Drawing.Size(156, 21)
        Me.lbl_S_SubstanceName_E.TabIndex = 86
        Me.lbl_S_SubstanceName_E.Text = "物質名[英語]"
        Me.lbl_S_SubstanceName_E.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_SubstanceGName_L
        '
        Me.lbl_S_SubstanceGName_L.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_SubstanceGName_L.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_S_SubstanceGName_L.Location = New System.Drawing.Point(0, 469)
        Me.lbl_S_SubstanceGName_L.Name = "lbl_S_SubstanceGName_L"
        Me.lbl_S_SubstanceGName_L.Size = New System.Drawing.Size(156, 21)
        Me.lbl_S_SubstanceGName_L.TabIndex = 87
        Me.lbl_S_SubstanceGName_L.Text = "Substance group name [J]"
        Me.lbl_S_SubstanceGName_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_SubstanceGName_E
        '
        Me.lbl_S_SubstanceGName_E.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_SubstanceGName_E.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_S_SubstanceGName_E.Location = New System.Drawing.Point(0, 402)
        Me.lbl_S_SubstanceGName_E.Name = "lbl_S_SubstanceGName_E"
        Me.lbl_S_SubstanceGName_E.Size = New System.Drawing.Size(156, 21)
        Me.lbl_S_SubstanceGName_E.TabIndex = 90
        Me.lbl_S_SubstanceGName_E.Text = "物質群名[英語]"
        Me.lbl_S_SubstanceGName_E.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_SubstanceName_L
        '
        Me.lbl_S_SubstanceName_L.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_SubstanceName_L.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_S_SubstanceName_L.Location = New System.Drawing.Point(0, 430)
        Me.lbl_S_SubstanceName_L.Name = "lbl_S_SubstanceName_L"
        Me.lbl_S_SubstanceName_L.Size = New System.Drawing.Size(156, 21)
        Me.lbl_S_SubstanceName_L.TabIndex = 93
        Me.lbl_S_SubstanceName_L.Text = "物質名[日本語]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_S_SubstanceName_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_SubstanceSelection8
        '
        Me.chk_SubstanceSelection8.AutoSize = True
        Me.chk_SubstanceSelection8.Enabled = False
        Me.chk_SubstanceSelection8.Location = New System.Drawing.Point(543, 523)
        Me.chk_SubstanceSelection8.Name = "chk_SubstanceSelection8"
        Me.chk_SubstanceSelection8.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection8.TabIndex = 36
        Me.chk_SubstanceSelection8.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection7
        '
        Me.chk_SubstanceSelection7.AutoSize = True
        Me.chk_SubstanceSelection7.Enabled = False
        Me.chk_SubstanceSelection7.Location = New System.Drawing.Point(543, 504)
        Me.chk_SubstanceSelection7.Name = "chk_SubstanceSelection7"
        Me.chk_SubstanceSelection7.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection7.TabIndex = 35
        Me.chk_SubstanceSelection7.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection6
        '
        Me.chk_SubstanceSelection6.AutoSize = True
        Me.chk_SubstanceSelection6.Enabled = False
        Me.chk_SubstanceSelection6.Location = New System.Drawing.Point(274, 542)
        Me.chk_SubstanceSelection6.Name = "chk_SubstanceSelection6"
        Me.chk_SubstanceSelection6.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection6.TabIndex = 34
        Me.chk_SubstanceSelection6.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection3
        '
        Me.chk_SubstanceSelection3.AutoSize = True
        Me.chk_SubstanceSelection3.Enabled = False
        Me.chk_SubstanceSelection3.Location = New System.Drawing.Point(13, 542)
        Me.chk_SubstanceSelection3.Name = "chk_SubstanceSelection3"
        Me.chk_SubstanceSelection3.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection3.TabIndex = 31
        Me.chk_SubstanceSelection3.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection5
        '
        Me.chk_SubstanceSelection5.AutoSize = True
        Me.chk_SubstanceSelection5.Enabled = False
        Me.chk_SubstanceSelection5.Location = New System.Drawing.Point(274, 523)
        Me.chk_SubstanceSelection5.Name = "chk_SubstanceSelection5"
        Me.chk_SubstanceSelection5.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection5.TabIndex = 33
        Me.chk_SubstanceSelection5.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection2
        '
        Me.chk_SubstanceSelection2.AutoSize = True
        Me.chk_SubstanceSelection2.Enabled = False
        Me.chk_SubstanceSelection2.Location = New System.Drawing.Point(13, 523)
        Me.chk_SubstanceSelection2.Name = "chk_SubstanceSelection2"
        Me.chk_SubstanceSelection2.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection2.TabIndex = 30
        Me.chk_SubstanceSelection2.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection4
        '
        Me.chk_SubstanceSelection4.AutoSize = True
        Me.chk_SubstanceSelection4.Enabled = False
        Me.chk_SubstanceSelection4.Location = New System.Drawing.Point(274, 504)
        Me.chk_SubstanceSelection4.Name = "chk_SubstanceSelection4"
        Me.chk_SubstanceSelection4.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection4.TabIndex = 32
        Me.chk_SubstanceSelection4.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection1
        '
        Me.chk_SubstanceSelection1.AutoSize = True
        Me.chk_SubstanceSelection1.Enabled = False
        Me.chk_SubstanceSelection1.Location = New System.Drawing.Point(13, 504)
        Me.chk_SubstanceSelection1.Name = "chk_SubstanceSelection1"
        Me.chk_SubstanceSelection1.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection1.TabIndex = 29
        Me.chk_SubstanceSelection1.UseVisualStyleBackColor = True
        '
        'chk_SubstanceSelection9
        '
        Me.chk_SubstanceSelection9.AutoSize = True
        Me.chk_SubstanceSelection9.Enabled = False
        Me.chk_SubstanceSelection9.Location = New System.Drawing.Point(543, 542)
        Me.chk_SubstanceSelection9.Name = "chk_SubstanceSelection9"
        Me.chk_SubstanceSelection9.Size = New System.Drawing.Size(15, 14)
        Me.chk_SubstanceSelection9.TabIndex = 37
        Me.chk_SubstanceSelection9.UseVisualStyleBackColor = True
        '
        'dataGridView
        '
        Me.dataGridView.AllowUserToAddRows = False
        Me.dataGridView.AllowUserToDeleteRows = False
        Me.dataGridView.AllowUserToResizeColumns = False
        Me.dataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle33.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.dataGridView.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dataGridView.ColumnHeadersHeight = 20
        Me.dataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column6, Me.Key})
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle37.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView.DefaultCellStyle = DataGridViewCellStyle37
        Me.dataGridView.EnableHeadersVisualStyles = False
        Me.dataGridView.GridColor = System.Drawing.Color.White
        Me.dataGridView.Location = New System.Drawing.Point(12, 117)
        Me.dataGridView.MultiSelect = False
        Me.dataGridView.Name = "dataGridView"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.Font = New System.Drawing.Font("メイリオ", 8.25!)
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dataGridView.RowHeadersVisible = False
        Me.dataGridView.RowTemplate.Height = 21
        Me.dataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView.ShowCellErrors = False
        Me.dataGridView.Size = New System.Drawing.Size(706, 213)
        Me.dataGridView.TabIndex = 20
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "CAS番号"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column2.HeaderText = "CAS"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 130
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "EC_NO"
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column3.HeaderText = "EC No."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 130
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "LanguageFlag"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column6.HeaderText = "NAME"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 500
        '
        'Key
        '
        Me.Key.DataPropertyName = "物質コード種別"
        Me.Key.HeaderText = "Column1"
        Me.Key.Name = "Key"
        Me.Key.Visible = False
        '
        'txt_SubstanceSelection1
        '
        Me.txt_SubstanceSelection1.AutoSize = True
        Me.txt_SubstanceSelection1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection1.Location = New System.Drawing.Point(35, 503)
        Me.txt_SubstanceSelection1.Name = "txt_SubstanceSelection1"
        Me.txt_SubstanceSelection1.Size = New System.Drawing.Size(101, 17)
        Me.txt_SubstanceSelection1.TabIndex = 94
        Me.txt_SubstanceSelection1.Text = "LR01[化審法一特]"
        '
        'txt_SubstanceSelection2
        '
        Me.txt_SubstanceSelection2.AutoSize = True
        Me.txt_SubstanceSelection2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection2.Location = New System.Drawing.Point(35, 522)
        Me.txt_SubstanceSelection2.Name = "txt_SubstanceSelection2"
        Me.txt_SubstanceSelection2.Size = New System.Drawing.Size(117, 17)
        Me.txt_SubstanceSelection2.TabIndex = 95
        Me.txt_SubstanceSelection2.Text = "LR02[EU RoHS指令]"
        '
        'txt_SubstanceSelection3
        '
        Me.txt_SubstanceSelection3.AutoSize = True
        Me.txt_SubstanceSelection3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection3.Location = New System.Drawing.Point(35, 541)
        Me.txt_SubstanceSelection3.Name = "txt_SubstanceSelection3"
        Me.txt_SubstanceSelection3.Size = New System.Drawing.Size(107, 17)
        Me.txt_SubstanceSelection3.TabIndex = 96
        Me.txt_SubstanceSelection3.Text = "LR03[EU ELV指令]"
        '
        'txt_SubstanceSelection4
        '
        Me.txt_SubstanceSelection4.AutoSize = True
        Me.txt_SubstanceSelection4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection4.Location = New System.Drawing.Point(295, 503)
        Me.txt_SubstanceSelection4.Name = "txt_SubstanceSelection4"
        Me.txt_SubstanceSelection4.Size = New System.Drawing.Size(172, 17)
        Me.txt_SubstanceSelection4.TabIndex = 97
        Me.txt_SubstanceSelection4.Text = "LR04[EU REACH 規則制限物質]"
        '
        'txt_SubstanceSelection5
        '
        Me.txt_SubstanceSelection5.AutoSize = True
        Me.txt_SubstanceSelection5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection5.Location = New System.Drawing.Point(295, 522)
        Me.txt_SubstanceSelection5.Name = "txt_SubstanceSelection5"
        Me.txt_SubstanceSelection5.Size = New System.Drawing.Size(216, 17)
        Me.txt_SubstanceSelection5.TabIndex = 98
        Me.txt_SubstanceSelection5.Text = "LR05[EU REACH 規則対象認可候補物質]"
        '
        'txt_SubstanceSelection6
        '
        Me.txt_SubstanceSelection6.AutoSize = True
        Me.txt_SubstanceSelection6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection6.Location = New System.Drawing.Point(295, 541)
        Me.txt_SubstanceSelection6.Name = "txt_SubstanceSelection6"
        Me.txt_SubstanceSelection6.Size = New System.Drawing.Size(166, 17)
        Me.txt_SubstanceSelection6.TabIndex = 99
        Me.txt_SubstanceSelection6.Text = "LR06[EU POPs 規則 AnnexⅠ]"
        '
        'txt_SubstanceSelection7
        '
        Me.txt_SubstanceSelection7.AutoSize = True
        Me.txt_SubstanceSelection7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection7.Location = New System.Drawing.Point(564, 503)
        Me.txt_SubstanceSelection7.Name = "txt_SubstanceSelection7"
        Me.txt_SubstanceSelection7.Size = New System.Drawing.Size(129, 17)
        Me.txt_SubstanceSelection7.TabIndex = 100
        Me.txt_SubstanceSelection7.Text = "LR07[TSCA 第6条物質]"
        '
        'txt_SubstanceSelection8
        '
        Me.txt_SubstanceSelection8.AutoSize = True
        Me.txt_SubstanceSelection8.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection8.Location = New System.Drawing.Point(564, 522)
        Me.txt_SubstanceSelection8.Name = "txt_SubstanceSelection8"
        Me.txt_SubstanceSelection8.Size = New System.Drawing.Size(79, 17)
        Me.txt_SubstanceSelection8.TabIndex = 101
        Me.txt_SubstanceSelection8.Text = "IC01[GADSL]"
        '
        'txt_SubstanceSelection9
        '
        Me.txt_SubstanceSelection9.AutoSize = True
        Me.txt_SubstanceSelection9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceSelection9.Location = New System.Drawing.Point(564, 541)
        Me.txt_SubstanceSelection9.Name = "txt_SubstanceSelection9"
        Me.txt_SubstanceSelection9.Size = New System.Drawing.Size(100, 17)
        Me.txt_SubstanceSelection9.TabIndex = 102
        Me.txt_SubstanceSelection9.Text = "IC02[IEC 62474]"
        '
        'txt_S_CasId
        '
        Me.txt_S_CasId.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_CasId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_CasId.ConAutoSize = False
        Me.txt_S_CasId.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_CasId.Location = New System.Drawing.Point(165, 335)
        Me.txt_S_CasId.Name = "txt_S_CasId"
        Me.txt_S_CasId.ReadOnly = True
        Me.txt_S_CasId.Size = New System.Drawing.Size(118, 24)
        Me.txt_S_CasId.TabIndex = 21
        '
        'txt_S_EcNo
        '
        Me.txt_S_EcNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_EcNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_EcNo.ConAutoSize = False
        Me.txt_S_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_EcNo.Location = New System.Drawing.Point(362, 335)
        Me.txt_S_EcNo.Name = "txt_S_EcNo"
        Me.txt_S_EcNo.ReadOnly = True
        Me.txt_S_EcNo.Size = New System.Drawing.Size(98, 24)
        Me.txt_S_EcNo.TabIndex = 22
        '
        'txt_S_SubstanceName_E
        '
        Me.txt_S_SubstanceName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_SubstanceName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_SubstanceName_E.ConAutoSize = False
        Me.txt_S_SubstanceName_E.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_SubstanceName_E.Location = New System.Drawing.Point(165, 362)
        Me.txt_S_SubstanceName_E.Multiline = True
        Me.txt_S_SubstanceName_E.Name = "txt_S_SubstanceName_E"
        Me.txt_S_SubstanceName_E.ReadOnly = True
        Me.txt_S_SubstanceName_E.Size = New System.Drawing.Size(555, 39)
        Me.txt_S_SubstanceName_E.TabIndex = 25
        '
        'txt_S_SubstanceGName_E
        '
        Me.txt_S_SubstanceGName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_SubstanceGName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_SubstanceGName_E.ConAutoSize = False
        Me.txt_S_SubstanceGName_E.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_SubstanceGName_E.Location = New System.Drawing.Point(165, 404)
        Me.txt_S_SubstanceGName_E.Multiline = True
        Me.txt_S_SubstanceGName_E.Name = "txt_S_SubstanceGName_E"
        Me.txt_S_SubstanceGName_E.ReadOnly = True
        Me.txt_S_SubstanceGName_E.Size = New System.Drawing.Size(555, 24)
        Me.txt_S_SubstanceGName_E.TabIndex = 26
        '
        'txt_S_SubstanceName_L
        '
        Me.txt_S_SubstanceName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_SubstanceName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_SubstanceName_L.ConAutoSize = False
        Me.txt_S_SubstanceName_L.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_SubstanceName_L.Location = New System.Drawing.Point(165, 431)
        Me.txt_S_SubstanceName_L.Multiline = True
        Me.txt_S_SubstanceName_L.Name = "txt_S_SubstanceName_L"
        Me.txt_S_SubstanceName_L.ReadOnly = True
        Me.txt_S_SubstanceName_L.Size = New System.Drawing.Size(555, 39)
        Me.txt_S_SubstanceName_L.TabIndex = 27
        '
        'txt_S_SubstanceGName_L
        '
        Me.txt_S_SubstanceGName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_SubstanceGName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_SubstanceGName_L.ConAutoSize = False
        Me.txt_S_SubstanceGName_L.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_SubstanceGName_L.Location = New System.Drawing.Point(165, 473)
        Me.txt_S_SubstanceGName_L.Multiline = True
        Me.txt_S_SubstanceGName_L.Name = "txt_S_SubstanceGName_L"
        Me.txt_S_SubstanceGName_L.ReadOnly = True
        Me.txt_S_SubstanceGName_L.Size = New System.Drawing.Size(555, 24)
        Me.txt_S_SubstanceGName_L.TabIndex = 28
        '
        'lbl_SubstanceVer
        '
        Me.lbl_SubstanceVer.AutoSize = True
        Me.lbl_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SubstanceVer.Location = New System.Drawing.Point(623, 81)
        Me.lbl_SubstanceVer.Name = "lbl_SubstanceVer"
        Me.lbl_SubstanceVer.Size = New System.Drawing.Size(95, 17)
        Me.lbl_SubstanceVer.TabIndex = 103
        Me.lbl_SubstanceVer.Text = "Substance infor."
        '
        'C_SubstanceGSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 562)
        Me.Controls.Add(Me.lbl_SubstanceVer)
        Me.Controls.Add(Me.txt_S_SubstanceGName_L)
        Me.Controls.Add(Me.txt_S_SubstanceName_L)
        Me.Controls.Add(Me.txt_S_SubstanceGName_E)
        Me.Controls.Add(Me.txt_S_SubstanceName_E)
        Me.Controls.Add(Me.txt_S_EcNo)
        Me.Controls.Add(Me.txt_S_CasId)
        Me.Controls.Add(Me.txt_SubstanceSelection9)
        Me.Controls.Add(Me.txt_SubstanceSelection8)
        Me.Controls.Add(Me.txt_SubstanceSelection7)
        Me.Controls.Add(Me.txt_SubstanceSelection6)
        Me.Controls.Add(Me.txt_SubstanceSelection5)
        Me.Controls.Add(Me.txt_SubstanceSelection4)
        Me.Controls.Add(Me.txt_SubstanceSelection3)
        Me.Controls.Add(Me.txt_SubstanceSelection2)
        Me.Controls.Add(Me.txt_SubstanceSelection1)
        Me.Controls.Add(Me.dataGridView)
        Me.Controls.Add(Me.chk_SubstanceSelection9)
        Me.Controls.Add(Me.chk_SubstanceSelection8)
        Me.Controls.Add(Me.chk_SubstanceSelection7)
        Me.Controls.Add(Me.chk_SubstanceSelection6)
        Me.Controls.Add(Me.chk_SubstanceSelection3)
        Me.Controls.Add(Me.chk_SubstanceSelection5)
        Me.Controls.Add(Me.chk_SubstanceSelection2)
        Me.Controls.Add(Me.chk_SubstanceSelection4)
        Me.Controls.Add(Me.chk_SubstanceSelection1)
        Me.Controls.Add(Me.lbl_S_SubstanceName_L)
        Me.Controls.Add(Me.lbl_S_SubstanceGName_E)
        Me.Controls.Add(Me.lbl_S_SubstanceGName_L)
        Me.Controls.Add(Me.lbl_S_SubstanceName_E)
        Me.Controls.Add(Me.lbl_S_EcNo)
        Me.Controls.Add(Me.lbl_S_CasId)
        Me.Controls.Add(Me.btn_Select)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_Ver)
        Me.Controls.Add(Me.gbx_SearchKey)
        Me.Controls.Add(Me.gbx_SubstanceNarrowDown)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "C_SubstanceGSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "物質検索"
        Me.gbx_SubstanceNarrowDown.ResumeLayout(False)
        Me.gbx_SubstanceNarrowDown.PerformLayout()
        Me.gbx_SearchKey.ResumeLayout(False)
        Me.gbx_SearchKey.PerformLayout()
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbx_SubstanceNarrowDown As System.Windows.Forms.GroupBox
    Friend WithEvents gbx_SearchKey As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Ver As System.Windows.Forms.Label
    Friend WithEvents chk_SubstanceNarrowDown6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown1 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Release As System.Windows.Forms.Button
    Friend WithEvents btn_NarrowDown As System.Windows.Forms.Button
    Friend WithEvents btn_RefersLName As System.Windows.Forms.Button
    Friend WithEvents btn_RefersEName As System.Windows.Forms.Button
    Friend WithEvents rad_SearchMethod2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_SearchMethod1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_RefersEcNo As System.Windows.Forms.Button
    Friend WithEvents btn_RefersCasId As System.Windows.Forms.Button
    Friend WithEvents chk_SubstanceNarrowDown9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceNarrowDown7 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Select As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_S_CasId As System.Windows.Forms.Label
    Friend WithEvents lbl_S_EcNo As System.Windows.Forms.Label
    Friend WithEvents lbl_S_SubstanceName_E As System.Windows.Forms.Label
    Friend WithEvents lbl_S_SubstanceGName_L As System.Windows.Forms.Label
    Friend WithEvents lbl_S_SubstanceGName_E As System.Windows.Forms.Label
    Friend WithEvents lbl_S_SubstanceName_L As System.Windows.Forms.Label
    Friend WithEvents chk_SubstanceSelection8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SubstanceSelection9 As System.Windows.Forms.CheckBox
    Friend WithEvents dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents txt_SubstanceSelection1 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection2 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection3 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection4 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection5 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection6 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection7 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection8 As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceSelection9 As System.Windows.Forms.Label
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txt_SearchKey As Common.CustomTextBox
    Friend WithEvents txt_S_CasId As Common.CustomTextBox
    Friend WithEvents txt_S_EcNo As Common.CustomTextBox
    Friend WithEvents txt_S_SubstanceName_E As Common.CustomTextBox
    Friend WithEvents txt_S_SubstanceGName_E As Common.CustomTextBox
    Friend WithEvents txt_S_SubstanceName_L As Common.CustomTextBox
    Friend WithEvents txt_S_SubstanceGName_L As Common.CustomTextBox
    Friend WithEvents lbl_SubstanceVer As System.Windows.Forms.Label
End Class
