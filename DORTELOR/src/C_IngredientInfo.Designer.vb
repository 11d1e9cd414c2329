<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_IngredientInfo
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
        Dim BevelBorder9 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder10 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder11 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder12 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim BevelBorder7 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder8 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType5 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_IngredientInfo))
        Me.lblSbName = New System.Windows.Forms.Label()
        Me.lbl_DecisionTime = New System.Windows.Forms.Label()
        Me.lbl_ProductNo = New System.Windows.Forms.Label()
        Me.lbl_ProductName = New System.Windows.Forms.Label()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.lbl_DeclarationSubstanceM = New System.Windows.Forms.Label()
        Me.pul_DeclarationSubstanceM = New System.Windows.Forms.ComboBox()
        Me.btn_AllClear = New System.Windows.Forms.Button()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btn_UpdateSubstance = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.btn_Decision = New System.Windows.Forms.Button()
        Me.btn_SaveReturn = New System.Windows.Forms.Button()
        Me.btn_ErrChk = New System.Windows.Forms.Button()
        Me.btn_BasicInfo = New System.Windows.Forms.Button()
        Me.txt_DecisionTime = New Common.CustomTextBox()
        Me.txt_ProductName = New Common.CustomTextBox()
        Me.txt_ProductNo = New Common.CustomTextBox()
        Me.DetailDataSet = New Common.CommonDataSet()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.IngredientSpread = New Common.CustomSpread()
        Me.IngredientSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.CommonDataSet1 = New Common.CommonDataSet()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IngredientSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IngredientSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommonDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSbName
        '
        Me.lblSbName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblSbName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.lblSbName.Location = New System.Drawing.Point(8, 2)
        Me.lblSbName.Name = "lblSbName"
        Me.lblSbName.Size = New System.Drawing.Size(269, 17)
        Me.lblSbName.TabIndex = 5
        Me.lblSbName.Text = "■ 成分情報 画面"
        '
        'lbl_DecisionTime
        '
        Me.lbl_DecisionTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_DecisionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DecisionTime.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_DecisionTime.Location = New System.Drawing.Point(342, 31)
        Me.lbl_DecisionTime.Name = "lbl_DecisionTime"
        Me.lbl_DecisionTime.Size = New System.Drawing.Size(146, 24)
        Me.lbl_DecisionTime.TabIndex = 6
        Me.lbl_DecisionTime.Text = "確定日時"
        Me.lbl_DecisionTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ProductNo
        '
        Me.lbl_ProductNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ProductNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProductNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ProductNo.Location = New System.Drawing.Point(5, 31)
        Me.lbl_ProductNo.Name = "lbl_ProductNo"
        Me.lbl_ProductNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ProductNo.TabIndex = 6
        Me.lbl_ProductNo.Text = "製品品番"
        Me.lbl_ProductNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ProductName
        '
        Me.lbl_ProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProductName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ProductName.Location = New System.Drawing.Point(5, 54)
        Me.lbl_ProductName.Name = "lbl_ProductName"
        Me.lbl_ProductName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ProductName.TabIndex = 6
        Me.lbl_ProductName.Text = "製品名"
        Me.lbl_ProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Delete.Location = New System.Drawing.Point(734, 123)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(69, 26)
        Me.btn_Delete.TabIndex = 10
        Me.btn_Delete.Text = "削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'lbl_DeclarationSubstanceM
        '
        Me.lbl_DeclarationSubstanceM.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_DeclarationSubstanceM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DeclarationSubstanceM.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_DeclarationSubstanceM.Location = New System.Drawing.Point(5, 90)
        Me.lbl_DeclarationSubstanceM.Name = "lbl_DeclarationSubstanceM"
        Me.lbl_DeclarationSubstanceM.Size = New System.Drawing.Size(285, 28)
        Me.lbl_DeclarationSubstanceM.TabIndex = 6
        Me.lbl_DeclarationSubstanceM.Text = "Content status on declarable substances"
        Me.lbl_DeclarationSubstanceM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pul_DeclarationSubstanceM
        '
        Me.pul_DeclarationSubstanceM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pul_DeclarationSubstanceM.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.pul_DeclarationSubstanceM.IntegralHeight = False
        Me.pul_DeclarationSubstanceM.ItemHeight = 20
        Me.pul_DeclarationSubstanceM.Items.AddRange(New Object() {"", "1.本製品は管理対象基準に掲載される管理対象物質を含有します", "0.本製品は管理対象基準に掲載される管理対象物質を含有しません"})
        Me.pul_DeclarationSubstanceM.Location = New System.Drawing.Point(295, 90)
        Me.pul_DeclarationSubstanceM.Name = "pul_DeclarationSubstanceM"
        Me.pul_DeclarationSubstanceM.Size = New System.Drawing.Size(613, 28)
        Me.pul_DeclarationSubstanceM.TabIndex = 2
        '
        'btn_AllClear
        '
        Me.btn_AllClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AllClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_AllClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AllClear.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_AllClear.Location = New System.Drawing.Point(820, 123)
        Me.btn_AllClear.Name = "btn_AllClear"
        Me.btn_AllClear.Size = New System.Drawing.Size(93, 26)
        Me.btn_AllClear.TabIndex = 15
        Me.btn_AllClear.Text = "全クリア"
        Me.btn_AllClear.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label107.ForeColor = System.Drawing.Color.Red
        Me.Label107.Location = New System.Drawing.Point(273, 94)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(10, 21)
        Me.Label107.TabIndex = 17
        Me.Label107.Text = "*"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_UpdateSubstance
        '
        Me.btn_UpdateSubstance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_UpdateSubstance.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_UpdateSubstance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_UpdateSubstance.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_UpdateSubstance.Location = New System.Drawing.Point(503, 123)
        Me.btn_UpdateSubstance.Name = "btn_UpdateSubstance"
        Me.btn_UpdateSubstance.Size = New System.Drawing.Size(208, 26)
        Me.btn_UpdateSubstance.TabIndex = 5
        Me.btn_UpdateSubstance.Text = "物質情報更新"
        Me.btn_UpdateSubstance.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 22)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(801, 5)
        Me.Panel3.TabIndex = 132
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 131
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(-5, 121)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1018, 30)
        Me.Panel5.TabIndex = 133
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(5, 127)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(162, 17)
        Me.lbl_Details_Title.TabIndex = 133
        Me.lbl_Details_Title.Text = "成分情報"
        '
        'btn_Decision
        '
        Me.btn_Decision.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Decision.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.btn_Decision.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Decision.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btn_Decision.Location = New System.Drawing.Point(777, 566)
        Me.btn_Decision.Name = "btn_Decision"
        Me.btn_Decision.Size = New System.Drawing.Size(139, 26)
        Me.btn_Decision.TabIndex = 35
        Me.btn_Decision.Text = "確定"
        Me.btn_Decision.UseVisualStyleBackColor = False
        '
        'btn_SaveReturn
        '
        Me.btn_SaveReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SaveReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.btn_SaveReturn.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_SaveReturn.Location = New System.Drawing.Point(611, 566)
        Me.btn_SaveReturn.Name = "btn_SaveReturn"
        Me.btn_SaveReturn.Size = New System.Drawing.Size(139, 26)
        Me.btn_SaveReturn.TabIndex = 30
        Me.btn_SaveReturn.Text = "一時保存"
        Me.btn_SaveReturn.UseVisualStyleBackColor = False
        Me.btn_SaveReturn.Visible = False
        '
        'btn_ErrChk
        '
        Me.btn_ErrChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ErrChk.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_ErrChk.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_ErrChk.Location = New System.Drawing.Point(386, 566)
        Me.btn_ErrChk.Name = "btn_ErrChk"
        Me.btn_ErrChk.Size = New System.Drawing.Size(139, 26)
        Me.btn_ErrChk.TabIndex = 25
        Me.btn_ErrChk.Text = "エラーチェック"
        Me.btn_ErrChk.UseVisualStyleBackColor = False
        '
        'btn_BasicInfo
        '
        Me.btn_BasicInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_BasicInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.btn_BasicInfo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_BasicInfo.Location = New System.Drawing.Point(5, 566)
        Me.btn_BasicInfo.Name = "btn_BasicInfo"
        Me.btn_BasicInfo.Size = New System.Drawing.Size(151, 26)
        Me.btn_BasicInfo.TabIndex = 20
        Me.btn_BasicInfo.Text = "基本情報画面に遷移"
        Me.btn_BasicInfo.UseVisualStyleBackColor = False
        '
        'txt_DecisionTime
        '
        Me.txt_DecisionTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_DecisionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DecisionTime.ConAutoSize = False
        Me.txt_DecisionTime.Enabled = False
        Me.txt_DecisionTime.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_DecisionTime.Location = New System.Drawing.Point(487, 31)
        Me.txt_DecisionTime.Name = "txt_DecisionTime"
        Me.txt_DecisionTime.Size = New System.Drawing.Size(177, 24)
        Me.txt_DecisionTime.TabIndex = 6
        Me.txt_DecisionTime.Text = "2014-07-03 12:33"
        '
        'txt_ProductName
        '
        Me.txt_ProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductName.ConAutoSize = False
        Me.txt_ProductName.Enabled = False
        Me.txt_ProductName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ProductName.Location = New System.Drawing.Point(150, 54)
        Me.txt_ProductName.Name = "txt_ProductName"
        Me.txt_ProductName.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductName.TabIndex = 6
        Me.txt_ProductName.Text = "AAA"
        '
        'txt_ProductNo
        '
        Me.txt_ProductNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ProductNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductNo.ConAutoSize = False
        Me.txt_ProductNo.Enabled = False
        Me.txt_ProductNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ProductNo.Location = New System.Drawing.Point(150, 31)
        Me.txt_ProductNo.Name = "txt_ProductNo"
        Me.txt_ProductNo.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductNo.TabIndex = 6
        Me.txt_ProductNo.Text = "A"
        '
        'DetailDataSet
        '
        Me.DetailDataSet.DataSetName = "CommonDataSet"
        Me.DetailDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_P_ToolTile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(594, 2)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(319, 15)
        Me.lbl_P_ToolTile.TabIndex = 144
        Me.lbl_P_ToolTile.Text = "化学品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IngredientSpread
        '
        Me.IngredientSpread.AccessibleDescription = "IngredientSpread, Sheet, Row 0, Column 0, "
        Me.IngredientSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IngredientSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.IngredientSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IngredientSpread.EditModeReplace = True
        Me.IngredientSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IngredientSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.IngredientSpread.Location = New System.Drawing.Point(5, 155)
        Me.IngredientSpread.Name = "IngredientSpread"
        Me.IngredientSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.IngredientSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.IngredientSpread_Sheet})
        Me.IngredientSpread.Size = New System.Drawing.Size(999, 405)
        Me.IngredientSpread.TabIndex = 1
        Me.IngredientSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.IngredientSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'IngredientSpread_Sheet
        '
        Me.IngredientSpread_Sheet.Reset()
        Me.IngredientSpread_Sheet.SheetName = "Sheet"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.IngredientSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.IngredientSpread_Sheet.ColumnCount = 15
        Me.IngredientSpread_Sheet.ColumnHeader.RowCount = 4
        Me.IngredientSpread_Sheet.RowCount = 4
        '
        '
        '
        Me.IngredientSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        '
        'IngredientSpread_Sheet.ColumnFooter
        '
        Me.IngredientSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        '
        '
        '
        Me.IngredientSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        '
        'IngredientSpread_Sheet.ColumnHeader
        '
        Me.IngredientSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Border = BevelBorder9
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "物質"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Value = "任意報告"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 9
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).Value = "管理対象基準"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 14).RowSpan = 3
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 14).Value = "含有率sort"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Border = BevelBorder10
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Value = "物質名"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Border = BevelBorder11
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Value = "CAS番号"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Border = BevelBorder12
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Value = "最大含有率(%)"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Value = "コメント"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Border = LineBorder1
        CheckBoxCellType4.Caption = "一括"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).CellType = CheckBoxCellType4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Value = False
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Value = "LR01"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Value = "LR02"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Value = "LR03"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Value = "LR04"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Value = "LR05"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "LR06"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "LR07"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Value = "IC01"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Value = "IC02"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Border = BevelBorder7
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Text = "選択"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).CellType = ButtonCellType4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).Border = BevelBorder8
        ButtonCellType5.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType5.Text = "行追加"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).CellType = ButtonCellType5
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).Value = "CSCL"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 6).Value = "TSCA"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 7).Value = "ELV"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 8).Value = "RoHS"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 9).Value = "POPs"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 10).Value = "SVHC"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).Value = "REACH Annex ⅩⅦ"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Value = "GADSL"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 13).Value = "IEC62474"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 5).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 6).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 10).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 11).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 12).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 13).Value = " "
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 14).Value = " "
        '
        'IngredientSpread_Sheet.ColumnHeader.Columns
        '
        Me.IngredientSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        '
        'IngredientSpread_Sheet.ColumnHeader.DefaultStyle
        '
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        '
        '
        '
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 35.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 24.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(3).Height = 10.0!
        Me.IngredientSpread_Sheet.Columns.Get(0).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(0).Width = 300.0!
        Me.IngredientSpread_Sheet.Columns.Get(1).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(1).Width = 120.0!
        Me.IngredientSpread_Sheet.Columns.Get(2).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(2).Width = 160.0!
        Me.IngredientSpread_Sheet.Columns.Get(3).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(3).Width = 200.0!
        Me.IngredientSpread_Sheet.Columns.Get(4).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(4).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(5).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(5).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(6).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(6).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(7).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(7).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(8).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(8).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(9).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(9).Width = 130.0!
        Me.IngredientSpread_Sheet.Columns.Get(10).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(10).Width = 120.0!
        Me.IngredientSpread_Sheet.Columns.Get(11).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(11).Width = 200.0!
        Me.IngredientSpread_Sheet.Columns.Get(12).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(12).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(13).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(13).Width = 110.0!
        Me.IngredientSpread_Sheet.Columns.Get(14).Label = " "
        Me.IngredientSpread_Sheet.Columns.Get(14).Width = 48.0!
        Me.IngredientSpread_Sheet.DefaultStyle.Border = LineBorder2
        Me.IngredientSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        '
        'IngredientSpread_Sheet.FilterBar
        '
        Me.IngredientSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.IngredientSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        '
        'IngredientSpread_Sheet.RowHeader
        '
        Me.IngredientSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.IngredientSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        '
        'IngredientSpread_Sheet.RowHeader.Rows
        '
        Me.IngredientSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.IngredientSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(152, 127)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(189, 17)
        Me.lbl_Font_Control.TabIndex = 146
        Me.lbl_Font_Control.Text = "※ctrl+マウススクロールで拡大縮小"
        '
        'CommonDataSet1
        '
        Me.CommonDataSet1.DataSetName = "CommonDataSet"
        Me.CommonDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'C_IngredientInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1008, 596)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.IngredientSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.btn_AllClear)
        Me.Controls.Add(Me.btn_BasicInfo)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Decision)
        Me.Controls.Add(Me.btn_UpdateSubstance)
        Me.Controls.Add(Me.btn_SaveReturn)
        Me.Controls.Add(Me.btn_ErrChk)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.pul_DeclarationSubstanceM)
        Me.Controls.Add(Me.lbl_DecisionTime)
        Me.Controls.Add(Me.txt_DecisionTime)
        Me.Controls.Add(Me.lbl_DeclarationSubstanceM)
        Me.Controls.Add(Me.txt_ProductName)
        Me.Controls.Add(Me.lbl_ProductName)
        Me.Controls.Add(Me.txt_ProductNo)
        Me.Controls.Add(Me.lbl_ProductNo)
        Me.Controls.Add(Me.lblSbName)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 634)
        Me.Name = "C_IngredientInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(化学品)                                                  成分画面                                     ToolVersion:1.00     Language:Japanese"
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IngredientSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IngredientSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommonDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSbName As System.Windows.Forms.Label
    Friend WithEvents lbl_DecisionTime As System.Windows.Forms.Label
    Friend WithEvents lbl_ProductNo As System.Windows.Forms.Label
    Friend WithEvents lbl_ProductName As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents lbl_DeclarationSubstanceM As System.Windows.Forms.Label
    Friend WithEvents btn_AllClear As System.Windows.Forms.Button
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents btn_UpdateSubstance As System.Windows.Forms.Button
    Friend WithEvents DetailDataSet As Common.CommonDataSet
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txt_DecisionTime As Common.CustomTextBox
    Friend WithEvents txt_ProductNo As Common.CustomTextBox
    Friend WithEvents txt_ProductName As Common.CustomTextBox
    Public WithEvents pul_DeclarationSubstanceM As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Details_Title As System.Windows.Forms.Label
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents btn_SaveReturn As System.Windows.Forms.Button
    Friend WithEvents btn_ErrChk As System.Windows.Forms.Button
    Friend WithEvents btn_BasicInfo As System.Windows.Forms.Button
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    Friend WithEvents IngredientSpread As Common.CustomSpread
    Friend WithEvents IngredientSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Font_Control As System.Windows.Forms.Label
    Friend WithEvents CommonDataSet1 As Common.CommonDataSet
End Class
