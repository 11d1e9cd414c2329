Partial Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer11 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim GradientHeaderRenderer1 As FarPoint.Win.Spread.CellType.GradientHeaderRenderer = New FarPoint.Win.Spread.CellType.GradientHeaderRenderer()
        Dim GradientHeaderRenderer2 As FarPoint.Win.Spread.CellType.GradientHeaderRenderer = New FarPoint.Win.Spread.CellType.GradientHeaderRenderer()
        Dim GradientHeaderRenderer3 As FarPoint.Win.Spread.CellType.GradientHeaderRenderer = New FarPoint.Win.Spread.CellType.GradientHeaderRenderer()
        Dim GradientHeaderRenderer4 As FarPoint.Win.Spread.CellType.GradientHeaderRenderer = New FarPoint.Win.Spread.CellType.GradientHeaderRenderer()
        Dim GradientHeaderRenderer5 As FarPoint.Win.Spread.CellType.GradientHeaderRenderer = New FarPoint.Win.Spread.CellType.GradientHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_BasicInfo))
        Dim BevelBorder1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim LineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Me.lbl_P_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_P_HeadTitle = New System.Windows.Forms.Label()
        Me.lbl_P_CreationDate = New System.Windows.Forms.Label()
        Me.lbl_PublisherName = New System.Windows.Forms.Label()
        Me.lbl_P_ReferenceNo = New System.Windows.Forms.Label()
        Me.lbl_AuthorizerName = New System.Windows.Forms.Label()
        Me.lbl_C_HeadTitle = New System.Windows.Forms.Label()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.Mem_Bar = New System.Windows.Forms.MenuStrip()
        Me.mem_File = New Common.CustomToolStripMenuItem()
        Me.mem_Open = New Common.CustomToolStripMenuItem()
        Me.mem_OpenNewScheme = New Common.CustomToolStripMenuItem()
        Me.mem_Print = New Common.CustomToolStripMenuItem()
        Me.mem_BasicInfoOutput = New Common.CustomToolStripMenuItem()
        Me.mem_Version = New Common.CustomToolStripMenuItem()
        Me.mem_End = New Common.CustomToolStripMenuItem()
        Me.mem_CompanyInfo = New Common.CustomToolStripMenuItem()
        Me.mem_Input = New Common.CustomToolStripMenuItem()
        Me.mem_PublishAuthorizerInfo = New Common.CustomToolStripMenuItem()
        Me.mem_ClientInfo = New Common.CustomToolStripMenuItem()
        Me.mem_DispLang = New Common.CustomToolStripMenuItem()
        Me.mem_DispJpn = New Common.CustomToolStripMenuItem()
        Me.mem_DispEng = New Common.CustomToolStripMenuItem()
        Me.mem_DispChn = New Common.CustomToolStripMenuItem()
        Me.mem_Tool = New Common.CustomToolStripMenuItem()
        Me.mem_AddNew = New Common.CustomToolStripMenuItem()
        Me.mem_AddNewScheme = New Common.CustomToolStripMenuItem()
        Me.mem_AddConvert = New Common.CustomToolStripMenuItem()
        Me.mem_AddMSDSplusScheme = New Common.CustomToolStripMenuItem()
        Me.lbl_P_Item = New System.Windows.Forms.Label()
        Me.lbl_P_E = New System.Windows.Forms.Label()
        Me.lbl_P_L = New System.Windows.Forms.Label()
        Me.lbl_RequestDate = New System.Windows.Forms.Label()
        Me.lbl_ReplyDeadLine = New System.Windows.Forms.Label()
        Me.lbl_C_ReferenceNo = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_C_Item = New System.Windows.Forms.Label()
        Me.lbl_C_E = New System.Windows.Forms.Label()
        Me.lbl_C_L = New System.Windows.Forms.Label()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.lbl_ApprovalDate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_ClientComment = New System.Windows.Forms.Label()
        Me.lbl_PublishComment = New System.Windows.Forms.Label()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.chk_ClientInfoInputted = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chk_DetailsDispSelect2 = New System.Windows.Forms.CheckBox()
        Me.chk_DetailsDispSelect1 = New System.Windows.Forms.CheckBox()
        Me.btn_IngredientInfo = New System.Windows.Forms.Button()
        Me.btn_CreatedDataQuota = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_AddRow = New System.Windows.Forms.Button()
        Me.btn_saveAdmit = New System.Windows.Forms.Button()
        Me.btn_saveClient = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.btn_ErrChk = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.txt_ClientComment_E = New Common.CustomTextBox()
        Me.txt_PublishComment_E = New Common.CustomTextBox()
        Me.txt_AuthorizerName_E = New Common.CustomTextBox()
        Me.txt_ClientName_L = New Common.CustomTextBox()
        Me.txt_PublisherName_L = New Common.CustomTextBox()
        Me.txt_C_CompanyName_L = New Common.CustomTextBox()
        Me.txt_P_CompanyName_L = New Common.CustomTextBox()
        Me.txt_ApprovalDate = New Common.CustomTextBox()
        Me.txt_ReplyDeadLine = New Common.CustomTextBox()
        Me.txt_C_ReferenceNo = New Common.CustomTextBox()
        Me.txt_ClientComment_L = New Common.CustomTextBox()
        Me.txt_PublishComment_L = New Common.CustomTextBox()
        Me.txt_AuthorizerName_L = New Common.CustomTextBox()
        Me.txt_ClientName_E = New Common.CustomTextBox()
        Me.txt_PublisherName_E = New Common.CustomTextBox()
        Me.txt_RequestDate = New Common.CustomTextBox()
        Me.txt_P_CreationDate = New Common.CustomTextBox()
        Me.txt_C_CompanyName_E = New Common.CustomTextBox()
        Me.txt_P_CompanyName_E = New Common.CustomTextBox()
        Me.txt_P_ReferenceNo = New Common.CustomTextBox()
        Me.BasicSpread = New Common.CustomSpread()
        Me.BasicSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.lbl_Sort_Control = New System.Windows.Forms.Label()
        Me.lbl_Control_Star = New System.Windows.Forms.Label()
        Me.mem_SystemInfo = New Common.CustomToolStripMenuItem()
        Me.Mem_Bar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasicSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasicSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer5.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer7
        '
        EnhancedColumnHeaderRenderer7.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer7.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer7.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer7.Name = "EnhancedColumnHeaderRenderer7"
        EnhancedColumnHeaderRenderer7.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer8
        '
        EnhancedColumnHeaderRenderer8.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer8.Name = "EnhancedColumnHeaderRenderer8"
        EnhancedColumnHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer9
        '
        EnhancedColumnHeaderRenderer9.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer9.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer9.Name = "EnhancedColumnHeaderRenderer9"
        EnhancedColumnHeaderRenderer9.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer9.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer4
        '
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer4"
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer10
        '
        EnhancedColumnHeaderRenderer10.Name = "EnhancedColumnHeaderRenderer10"
        EnhancedColumnHeaderRenderer10.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer11
        '
        EnhancedColumnHeaderRenderer11.ActiveBackgroundColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer11.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer11.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer11.Name = "EnhancedColumnHeaderRenderer11"
        EnhancedColumnHeaderRenderer11.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer11.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer5
        '
        EnhancedRowHeaderRenderer5.Name = "EnhancedRowHeaderRenderer5"
        EnhancedRowHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'GradientHeaderRenderer1
        '
        GradientHeaderRenderer1.ActiveBottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer1.ActiveTopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        GradientHeaderRenderer1.BottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        GradientHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        GradientHeaderRenderer1.Mode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        GradientHeaderRenderer1.Name = "GradientHeaderRenderer1"
        GradientHeaderRenderer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        GradientHeaderRenderer1.SelectionBottomColor = System.Drawing.Color.White
        GradientHeaderRenderer1.SelectionTopColor = System.Drawing.Color.Orange
        GradientHeaderRenderer1.TextRotationAngle = 0.0R
        GradientHeaderRenderer1.TopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        '
        'GradientHeaderRenderer2
        '
        GradientHeaderRenderer2.ActiveBottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer2.ActiveTopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer2.BottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer2.Mode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        GradientHeaderRenderer2.Name = "GradientHeaderRenderer2"
        GradientHeaderRenderer2.SelectionBottomColor = System.Drawing.Color.White
        GradientHeaderRenderer2.SelectionTopColor = System.Drawing.Color.Orange
        GradientHeaderRenderer2.TextRotationAngle = 0.0R
        GradientHeaderRenderer2.TopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        '
        'GradientHeaderRenderer3
        '
        GradientHeaderRenderer3.ActiveBottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer3.ActiveTopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        GradientHeaderRenderer3.BottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        GradientHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        GradientHeaderRenderer3.Mode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        GradientHeaderRenderer3.Name = "GradientHeaderRenderer3"
        GradientHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        GradientHeaderRenderer3.SelectionBottomColor = System.Drawing.Color.White
        GradientHeaderRenderer3.SelectionTopColor = System.Drawing.Color.Orange
        GradientHeaderRenderer3.TextRotationAngle = 0.0R
        GradientHeaderRenderer3.TopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        '
        'GradientHeaderRenderer4
        '
        GradientHeaderRenderer4.ActiveBottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer4.ActiveTopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        GradientHeaderRenderer4.BottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        GradientHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        GradientHeaderRenderer4.Mode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        GradientHeaderRenderer4.Name = "GradientHeaderRenderer4"
        GradientHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        GradientHeaderRenderer4.SelectionBottomColor = System.Drawing.Color.White
        GradientHeaderRenderer4.SelectionTopColor = System.Drawing.Color.Orange
        GradientHeaderRenderer4.TextRotationAngle = 0.0R
        GradientHeaderRenderer4.TopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        '
        'GradientHeaderRenderer5
        '
        GradientHeaderRenderer5.ActiveBottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer5.ActiveTopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer5.BackColor = System.Drawing.SystemColors.Control
        GradientHeaderRenderer5.BottomColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        GradientHeaderRenderer5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        GradientHeaderRenderer5.ForeColor = System.Drawing.SystemColors.ControlText
        GradientHeaderRenderer5.Mode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        GradientHeaderRenderer5.Name = "GradientHeaderRenderer5"
        GradientHeaderRenderer5.RightToLeft = System.Windows.Forms.RightToLeft.No
        GradientHeaderRenderer5.SelectionBottomColor = System.Drawing.Color.White
        GradientHeaderRenderer5.SelectionTopColor = System.Drawing.Color.Orange
        GradientHeaderRenderer5.TextRotationAngle = 0.0R
        GradientHeaderRenderer5.TopColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        '
        'lbl_P_CompanyName
        '
        Me.lbl_P_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_CompanyName.Location = New System.Drawing.Point(5, 172)
        Me.lbl_P_CompanyName.Name = "lbl_P_CompanyName"
        Me.lbl_P_CompanyName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_CompanyName.TabIndex = 0
        Me.lbl_P_CompanyName.Text = "会社名"
        Me.lbl_P_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_HeadTitle
        '
        Me.lbl_P_HeadTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.lbl_P_HeadTitle.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_P_HeadTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_P_HeadTitle.Location = New System.Drawing.Point(7, 51)
        Me.lbl_P_HeadTitle.Name = "lbl_P_HeadTitle"
        Me.lbl_P_HeadTitle.Size = New System.Drawing.Size(198, 15)
        Me.lbl_P_HeadTitle.TabIndex = 0
        Me.lbl_P_HeadTitle.Text = "《発行者・承認者情報》"
        Me.lbl_P_HeadTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_CreationDate
        '
        Me.lbl_P_CreationDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_CreationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CreationDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_CreationDate.Location = New System.Drawing.Point(5, 99)
        Me.lbl_P_CreationDate.Name = "lbl_P_CreationDate"
        Me.lbl_P_CreationDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_CreationDate.TabIndex = 0
        Me.lbl_P_CreationDate.Text = "作成日"
        Me.lbl_P_CreationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PublisherName
        '
        Me.lbl_PublisherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_PublisherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PublisherName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_PublisherName.Location = New System.Drawing.Point(5, 195)
        Me.lbl_PublisherName.Name = "lbl_PublisherName"
        Me.lbl_PublisherName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_PublisherName.TabIndex = 0
        Me.lbl_PublisherName.Text = "発行者名"
        Me.lbl_PublisherName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_ReferenceNo
        '
        Me.lbl_P_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_ReferenceNo.Location = New System.Drawing.Point(5, 76)
        Me.lbl_P_ReferenceNo.Name = "lbl_P_ReferenceNo"
        Me.lbl_P_ReferenceNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_ReferenceNo.TabIndex = 0
        Me.lbl_P_ReferenceNo.Text = "整理番号"
        Me.lbl_P_ReferenceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AuthorizerName
        '
        Me.lbl_AuthorizerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_AuthorizerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AuthorizerName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_AuthorizerName.Location = New System.Drawing.Point(5, 241)
        Me.lbl_AuthorizerName.Name = "lbl_AuthorizerName"
        Me.lbl_AuthorizerName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_AuthorizerName.TabIndex = 0
        Me.lbl_AuthorizerName.Text = "承認者名"
        Me.lbl_AuthorizerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_HeadTitle
        '
        Me.lbl_C_HeadTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.lbl_C_HeadTitle.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_C_HeadTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_C_HeadTitle.Location = New System.Drawing.Point(507, 51)
        Me.lbl_C_HeadTitle.Name = "lbl_C_HeadTitle"
        Me.lbl_C_HeadTitle.Size = New System.Drawing.Size(120, 18)
        Me.lbl_C_HeadTitle.TabIndex = 0
        Me.lbl_C_HeadTitle.Text = "依頼者情報"
        Me.lbl_C_HeadTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(8, 276)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(165, 21)
        Me.lbl_Details_Title.TabIndex = 0
        Me.lbl_Details_Title.Text = "《製品・部品情報》"
        '
        'Mem_Bar
        '
        Me.Mem_Bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mem_Bar.AutoSize = False
        Me.Mem_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Mem_Bar.Dock = System.Windows.Forms.DockStyle.None
        Me.Mem_Bar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_File, Me.mem_CompanyInfo, Me.mem_DispLang, Me.mem_Tool})
        Me.Mem_Bar.Location = New System.Drawing.Point(0, 0)
        Me.Mem_Bar.Name = "Mem_Bar"
        Me.Mem_Bar.Size = New System.Drawing.Size(1008, 24)
        Me.Mem_Bar.TabIndex = 0
        Me.Mem_Bar.Text = "MenuStrip1"
        '
        'mem_File
        '
        Me.mem_File.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_Open, Me.mem_Print, Me.mem_Version, Me.mem_SystemInfo, Me.mem_End})
        Me.mem_File.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.mem_File.ForeColor = System.Drawing.Color.White
        Me.mem_File.Name = "mem_File"
        Me.mem_File.Size = New System.Drawing.Size(73, 20)
        Me.mem_File.Text = "ファイル"
        '
        'mem_Open
        '
        Me.mem_Open.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Open.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_OpenNewScheme})
        Me.mem_Open.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Open.Name = "mem_Open"
        Me.mem_Open.Size = New System.Drawing.Size(156, 24)
        Me.mem_Open.Text = "開く"
        '
        'mem_OpenNewScheme
        '
        Me.mem_OpenNewScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_OpenNewScheme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_OpenNewScheme.Name = "mem_OpenNewScheme"
        Me.mem_OpenNewScheme.Size = New System.Drawing.Size(130, 24)
        Me.mem_OpenNewScheme.Text = "SHERPA"
        '
        'mem_Print
        '
        Me.mem_Print.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Print.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_BasicInfoOutput})
        Me.mem_Print.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Print.Name = "mem_Print"
        Me.mem_Print.Size = New System.Drawing.Size(156, 24)
        Me.mem_Print.Text = "印刷"
        '
        'mem_BasicInfoOutput
        '
        Me.mem_BasicInfoOutput.ActiveColor = System.Drawing.Color.Empty
        Me.mem_BasicInfoOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_BasicInfoOutput.Name = "mem_BasicInfoOutput"
        Me.mem_BasicInfoOutput.Size = New System.Drawing.Size(210, 24)
        Me.mem_BasicInfoOutput.Text = "EXCEL出力（参照用）"
        '
        'mem_Version
        '
        Me.mem_Version.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Version.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Version.Name = "mem_Version"
        Me.mem_Version.Size = New System.Drawing.Size(156, 24)
        Me.mem_Version.Text = "バージョン"
        '
        'mem_End
        '
        Me.mem_End.ActiveColor = System.Drawing.Color.Empty
        Me.mem_End.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_End.Name = "mem_End"
        Me.mem_End.Size = New System.Drawing.Size(156, 24)
        Me.mem_End.Text = "終了"
        '
        'mem_CompanyInfo
        '
        Me.mem_CompanyInfo.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_CompanyInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_CompanyInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_Input})
        Me.mem_CompanyInfo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.mem_CompanyInfo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.mem_CompanyInfo.Name = "mem_CompanyInfo"
        Me.mem_CompanyInfo.Size = New System.Drawing.Size(73, 20)
        Me.mem_CompanyInfo.Text = "会社情報"
        '
        'mem_Input
        '
        Me.mem_Input.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Input.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_PublishAuthorizerInfo, Me.mem_ClientInfo})
        Me.mem_Input.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Input.Name = "mem_Input"
        Me.mem_Input.Size = New System.Drawing.Size(104, 24)
        Me.mem_Input.Text = "入力"
        '
        'mem_PublishAuthorizerInfo
        '
        Me.mem_PublishAuthorizerInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_PublishAuthorizerInfo.Name = "mem_PublishAuthorizerInfo"
        Me.mem_PublishAuthorizerInfo.Size = New System.Drawing.Size(195, 24)
        Me.mem_PublishAuthorizerInfo.Text = "発行者・承認者情報"
        '
        'mem_ClientInfo
        '
        Me.mem_ClientInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_ClientInfo.Enabled = False
        Me.mem_ClientInfo.Name = "mem_ClientInfo"
        Me.mem_ClientInfo.Size = New System.Drawing.Size(195, 24)
        Me.mem_ClientInfo.Text = "依頼者情報"
        '
        'mem_DispLang
        '
        Me.mem_DispLang.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_DispLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_DispJpn, Me.mem_DispEng, Me.mem_DispChn})
        Me.mem_DispLang.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.mem_DispLang.ForeColor = System.Drawing.Color.White
        Me.mem_DispLang.Name = "mem_DispLang"
        Me.mem_DispLang.Size = New System.Drawing.Size(47, 20)
        Me.mem_DispLang.Text = "言語"
        '
        'mem_DispJpn
        '
        Me.mem_DispJpn.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispJpn.Name = "mem_DispJpn"
        Me.mem_DispJpn.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispJpn.Text = "日"
        '
        'mem_DispEng
        '
        Me.mem_DispEng.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispEng.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_DispEng.Name = "mem_DispEng"
        Me.mem_DispEng.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispEng.Text = "英"
        '
        'mem_DispChn
        '
        Me.mem_DispChn.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispChn.Name = "mem_DispChn"
        Me.mem_DispChn.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispChn.Text = "中"
        '
        'mem_Tool
        '
        Me.mem_Tool.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.mem_Tool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_AddNew, Me.mem_AddConvert})
        Me.mem_Tool.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.mem_Tool.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.mem_Tool.Name = "mem_Tool"
        Me.mem_Tool.Size = New System.Drawing.Size(60, 20)
        Me.mem_Tool.Text = "ツール"
        '
        'mem_AddNew
        '
        Me.mem_AddNew.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_AddNewScheme})
        Me.mem_AddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_AddNew.Name = "mem_AddNew"
        Me.mem_AddNew.Size = New System.Drawing.Size(169, 24)
        Me.mem_AddNew.Text = "追加取込"
        '
        'mem_AddNewScheme
        '
        Me.mem_AddNewScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddNewScheme.Name = "mem_AddNewScheme"
        Me.mem_AddNewScheme.Size = New System.Drawing.Size(130, 24)
        Me.mem_AddNewScheme.Text = "SHERPA"
        '
        'mem_AddConvert
        '
        Me.mem_AddConvert.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddConvert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_AddMSDSplusScheme})
        Me.mem_AddConvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_AddConvert.Name = "mem_AddConvert"
        Me.mem_AddConvert.Size = New System.Drawing.Size(169, 24)
        Me.mem_AddConvert.Text = "コンバート取込"
        '
        'mem_AddMSDSplusScheme
        '
        Me.mem_AddMSDSplusScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddMSDSplusScheme.Name = "mem_AddMSDSplusScheme"
        Me.mem_AddMSDSplusScheme.Size = New System.Drawing.Size(140, 24)
        Me.mem_AddMSDSplusScheme.Text = "MSDSplus"
        '
        'lbl_P_Item
        '
        Me.lbl_P_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Item.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_Item.Location = New System.Drawing.Point(5, 149)
        Me.lbl_P_Item.Name = "lbl_P_Item"
        Me.lbl_P_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Item.TabIndex = 0
        Me.lbl_P_Item.Text = "項目"
        Me.lbl_P_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_E
        '
        Me.lbl_P_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_E.Location = New System.Drawing.Point(150, 149)
        Me.lbl_P_E.Name = "lbl_P_E"
        Me.lbl_P_E.Size = New System.Drawing.Size(175, 24)
        Me.lbl_P_E.TabIndex = 0
        Me.lbl_P_E.Text = "英語"
        Me.lbl_P_E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_P_L
        '
        Me.lbl_P_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_P_L.Location = New System.Drawing.Point(324, 149)
        Me.lbl_P_L.Name = "lbl_P_L"
        Me.lbl_P_L.Size = New System.Drawing.Size(175, 24)
        Me.lbl_P_L.TabIndex = 0
        Me.lbl_P_L.Text = "日本語"
        Me.lbl_P_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RequestDate
        '
        Me.lbl_RequestDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_RequestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RequestDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_RequestDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_RequestDate.Location = New System.Drawing.Point(507, 99)
        Me.lbl_RequestDate.Name = "lbl_RequestDate"
        Me.lbl_RequestDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_RequestDate.TabIndex = 0
        Me.lbl_RequestDate.Text = "依頼日"
        Me.lbl_RequestDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ReplyDeadLine
        '
        Me.lbl_ReplyDeadLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ReplyDeadLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ReplyDeadLine.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ReplyDeadLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ReplyDeadLine.Location = New System.Drawing.Point(507, 122)
        Me.lbl_ReplyDeadLine.Name = "lbl_ReplyDeadLine"
        Me.lbl_ReplyDeadLine.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ReplyDeadLine.TabIndex = 0
        Me.lbl_ReplyDeadLine.Text = "回答期限"
        Me.lbl_ReplyDeadLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_ReferenceNo
        '
        Me.lbl_C_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_ReferenceNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_ReferenceNo.Location = New System.Drawing.Point(507, 76)
        Me.lbl_C_ReferenceNo.Name = "lbl_C_ReferenceNo"
        Me.lbl_C_ReferenceNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_ReferenceNo.TabIndex = 0
        Me.lbl_C_ReferenceNo.Text = "整理番号"
        Me.lbl_C_ReferenceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CompanyName
        '
        Me.lbl_C_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_CompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_CompanyName.Location = New System.Drawing.Point(507, 172)
        Me.lbl_C_CompanyName.Name = "lbl_C_CompanyName"
        Me.lbl_C_CompanyName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_CompanyName.TabIndex = 0
        Me.lbl_C_CompanyName.Text = "会社名"
        Me.lbl_C_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Item
        '
        Me.lbl_C_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Item.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_Item.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_Item.Location = New System.Drawing.Point(507, 149)
        Me.lbl_C_Item.Name = "lbl_C_Item"
        Me.lbl_C_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Item.TabIndex = 0
        Me.lbl_C_Item.Text = "項目"
        Me.lbl_C_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_E
        '
        Me.lbl_C_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_E.Location = New System.Drawing.Point(652, 149)
        Me.lbl_C_E.Name = "lbl_C_E"
        Me.lbl_C_E.Size = New System.Drawing.Size(175, 24)
        Me.lbl_C_E.TabIndex = 0
        Me.lbl_C_E.Text = "英語"
        Me.lbl_C_E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_L
        '
        Me.lbl_C_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_L.Location = New System.Drawing.Point(826, 149)
        Me.lbl_C_L.Name = "lbl_C_L"
        Me.lbl_C_L.Size = New System.Drawing.Size(175, 24)
        Me.lbl_C_L.TabIndex = 0
        Me.lbl_C_L.Text = "日本語"
        Me.lbl_C_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientName.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ClientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ClientName.Location = New System.Drawing.Point(507, 195)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientName.TabIndex = 0
        Me.lbl_ClientName.Text = "依頼者名"
        Me.lbl_ClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(136, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "*"
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label96.ForeColor = System.Drawing.Color.Red
        Me.Label96.Location = New System.Drawing.Point(136, 105)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(12, 16)
        Me.Label96.TabIndex = 16
        Me.Label96.Text = "*"
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label98.ForeColor = System.Drawing.Color.Red
        Me.Label98.Location = New System.Drawing.Point(136, 177)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(10, 14)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "*"
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label102.ForeColor = System.Drawing.Color.Red
        Me.Label102.Location = New System.Drawing.Point(136, 199)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(12, 16)
        Me.Label102.TabIndex = 16
        Me.Label102.Text = "*"
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label107.ForeColor = System.Drawing.Color.Red
        Me.Label107.Location = New System.Drawing.Point(136, 243)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(10, 14)
        Me.Label107.TabIndex = 16
        Me.Label107.Text = "*"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label111.ForeColor = System.Drawing.Color.Red
        Me.Label111.Location = New System.Drawing.Point(639, 82)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(10, 14)
        Me.Label111.TabIndex = 16
        Me.Label111.Text = "*"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label112.ForeColor = System.Drawing.Color.Red
        Me.Label112.Location = New System.Drawing.Point(639, 104)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(10, 14)
        Me.Label112.TabIndex = 16
        Me.Label112.Text = "*"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label113.ForeColor = System.Drawing.Color.Red
        Me.Label113.Location = New System.Drawing.Point(639, 198)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(10, 14)
        Me.Label113.TabIndex = 16
        Me.Label113.Text = "*"
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label116.ForeColor = System.Drawing.Color.Red
        Me.Label116.Location = New System.Drawing.Point(639, 176)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(10, 14)
        Me.Label116.TabIndex = 16
        Me.Label116.Text = "*"
        '
        'lbl_ApprovalDate
        '
        Me.lbl_ApprovalDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ApprovalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ApprovalDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ApprovalDate.Location = New System.Drawing.Point(5, 122)
        Me.lbl_ApprovalDate.Name = "lbl_ApprovalDate"
        Me.lbl_ApprovalDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ApprovalDate.TabIndex = 0
        Me.lbl_ApprovalDate.Text = "承認日"
        Me.lbl_ApprovalDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(136, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 14)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "*"
        '
        'lbl_ClientComment
        '
        Me.lbl_ClientComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ClientComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientComment.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_ClientComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ClientComment.Location = New System.Drawing.Point(507, 218)
        Me.lbl_ClientComment.Name = "lbl_ClientComment"
        Me.lbl_ClientComment.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientComment.TabIndex = 0
        Me.lbl_ClientComment.Text = "依頼者コメント"
        Me.lbl_ClientComment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PublishComment
        '
        Me.lbl_PublishComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_PublishComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PublishComment.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_PublishComment.Location = New System.Drawing.Point(5, 218)
        Me.lbl_PublishComment.Name = "lbl_PublishComment"
        Me.lbl_PublishComment.Size = New System.Drawing.Size(146, 24)
        Me.lbl_PublishComment.TabIndex = 0
        Me.lbl_PublishComment.Text = "コメント"
        Me.lbl_PublishComment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Title
        '
        Me.lbl_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_Title.Location = New System.Drawing.Point(8, 24)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(319, 15)
        Me.lbl_Title.TabIndex = 76
        Me.lbl_Title.Text = "■ 基本情報 画面"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_ClientInfoInputted
        '
        Me.chk_ClientInfoInputted.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.chk_ClientInfoInputted.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.chk_ClientInfoInputted.Location = New System.Drawing.Point(652, 51)
        Me.chk_ClientInfoInputted.Name = "chk_ClientInfoInputted"
        Me.chk_ClientInfoInputted.Size = New System.Drawing.Size(244, 21)
        Me.chk_ClientInfoInputted.TabIndex = 14
        Me.chk_ClientInfoInputted.Text = "Enter information on requester"
        Me.chk_ClientInfoInputted.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(801, 5)
        Me.Panel3.TabIndex = 134
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 133
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(5, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(496, 22)
        Me.Panel2.TabIndex = 135
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(507, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(490, 22)
        Me.Panel4.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(3, 271)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1005, 30)
        Me.Panel5.TabIndex = 0
        '
        'chk_DetailsDispSelect2
        '
        Me.chk_DetailsDispSelect2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.chk_DetailsDispSelect2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_DetailsDispSelect2.Location = New System.Drawing.Point(394, 276)
        Me.chk_DetailsDispSelect2.Name = "chk_DetailsDispSelect2"
        Me.chk_DetailsDispSelect2.Size = New System.Drawing.Size(131, 20)
        Me.chk_DetailsDispSelect2.TabIndex = 25
        Me.chk_DetailsDispSelect2.Text = "Administrative"
        Me.chk_DetailsDispSelect2.UseVisualStyleBackColor = False
        '
        'chk_DetailsDispSelect1
        '
        Me.chk_DetailsDispSelect1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.chk_DetailsDispSelect1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_DetailsDispSelect1.Location = New System.Drawing.Point(279, 276)
        Me.chk_DetailsDispSelect1.Name = "chk_DetailsDispSelect1"
        Me.chk_DetailsDispSelect1.Size = New System.Drawing.Size(112, 20)
        Me.chk_DetailsDispSelect1.TabIndex = 24
        Me.chk_DetailsDispSelect1.Text = "製品情報"
        Me.chk_DetailsDispSelect1.UseVisualStyleBackColor = False
        '
        'btn_IngredientInfo
        '
        Me.btn_IngredientInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_IngredientInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_IngredientInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_IngredientInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_IngredientInfo.Location = New System.Drawing.Point(547, 273)
        Me.btn_IngredientInfo.Name = "btn_IngredientInfo"
        Me.btn_IngredientInfo.Size = New System.Drawing.Size(120, 26)
        Me.btn_IngredientInfo.TabIndex = 26
        Me.btn_IngredientInfo.Text = "成分情報"
        Me.btn_IngredientInfo.UseVisualStyleBackColor = False
        '
        'btn_CreatedDataQuota
        '
        Me.btn_CreatedDataQuota.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CreatedDataQuota.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_CreatedDataQuota.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_CreatedDataQuota.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CreatedDataQuota.Location = New System.Drawing.Point(673, 273)
        Me.btn_CreatedDataQuota.Name = "btn_CreatedDataQuota"
        Me.btn_CreatedDataQuota.Size = New System.Drawing.Size(139, 26)
        Me.btn_CreatedDataQuota.TabIndex = 27
        Me.btn_CreatedDataQuota.Text = "作成済データ引用"
        Me.btn_CreatedDataQuota.UseVisualStyleBackColor = False
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(818, 273)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(59, 26)
        Me.btn_Delete.TabIndex = 28
        Me.btn_Delete.Text = "削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_AddRow
        '
        Me.btn_AddRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_AddRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AddRow.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AddRow.Location = New System.Drawing.Point(880, 273)
        Me.btn_AddRow.Name = "btn_AddRow"
        Me.btn_AddRow.Size = New System.Drawing.Size(59, 26)
        Me.btn_AddRow.TabIndex = 148
        Me.btn_AddRow.Text = "行追加"
        Me.btn_AddRow.UseVisualStyleBackColor = False
        '
        'btn_saveAdmit
        '
        Me.btn_saveAdmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_saveAdmit.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.btn_saveAdmit.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_saveAdmit.ForeColor = System.Drawing.Color.White
        Me.btn_saveAdmit.Location = New System.Drawing.Point(770, 558)
        Me.btn_saveAdmit.Name = "btn_saveAdmit"
        Me.btn_saveAdmit.Size = New System.Drawing.Size(170, 26)
        Me.btn_saveAdmit.TabIndex = 32
        Me.btn_saveAdmit.Text = "保存（承認）"
        Me.btn_saveAdmit.UseVisualStyleBackColor = False
        '
        'btn_saveClient
        '
        Me.btn_saveClient.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_saveClient.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.btn_saveClient.Enabled = False
        Me.btn_saveClient.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_saveClient.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        Me.btn_saveClient.Location = New System.Drawing.Point(639, 558)
        Me.btn_saveClient.Name = "btn_saveClient"
        Me.btn_saveClient.Size = New System.Drawing.Size(130, 26)
        Me.btn_saveClient.TabIndex = 31
        Me.btn_saveClient.Text = "保存（依頼）"
        Me.btn_saveClient.UseVisualStyleBackColor = False
        '
        'btn_save
        '
        Me.btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.btn_save.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        Me.btn_save.Location = New System.Drawing.Point(515, 558)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(120, 26)
        Me.btn_save.TabIndex = 30
        Me.btn_save.Text = "一時保存"
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'btn_ErrChk
        '
        Me.btn_ErrChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ErrChk.BackColor = System.Drawing.Color.White
        Me.btn_ErrChk.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_ErrChk.Location = New System.Drawing.Point(378, 558)
        Me.btn_ErrChk.Name = "btn_ErrChk"
        Me.btn_ErrChk.Size = New System.Drawing.Size(128, 26)
        Me.btn_ErrChk.TabIndex = 29
        Me.btn_ErrChk.Text = "エラーチェック"
        Me.btn_ErrChk.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(756, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(167, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 142
        Me.PictureBox1.TabStop = False
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_P_ToolTile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(607, 24)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(319, 15)
        Me.lbl_P_ToolTile.TabIndex = 143
        Me.lbl_P_ToolTile.Text = "化学品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ClientComment_E
        '
        Me.txt_ClientComment_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ClientComment_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientComment_E.ConAutoSize = False
        Me.txt_ClientComment_E.Enabled = False
        Me.txt_ClientComment_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientComment_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ClientComment_E.Location = New System.Drawing.Point(652, 218)
        Me.txt_ClientComment_E.Name = "txt_ClientComment_E"
        Me.txt_ClientComment_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_ClientComment_E.TabIndex = 22
        '
        'txt_PublishComment_E
        '
        Me.txt_PublishComment_E.BackColor = System.Drawing.Color.White
        Me.txt_PublishComment_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublishComment_E.ConAutoSize = False
        Me.txt_PublishComment_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_PublishComment_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_PublishComment_E.Location = New System.Drawing.Point(150, 218)
        Me.txt_PublishComment_E.Name = "txt_PublishComment_E"
        Me.txt_PublishComment_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_PublishComment_E.TabIndex = 8
        Me.txt_PublishComment_E.Text = "XXXXXX"
        '
        'txt_AuthorizerName_E
        '
        Me.txt_AuthorizerName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AuthorizerName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_E.ConAutoSize = False
        Me.txt_AuthorizerName_E.Enabled = False
        Me.txt_AuthorizerName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_AuthorizerName_E.Location = New System.Drawing.Point(150, 241)
        Me.txt_AuthorizerName_E.Name = "txt_AuthorizerName_E"
        Me.txt_AuthorizerName_E.ReadOnly = True
        Me.txt_AuthorizerName_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_AuthorizerName_E.TabIndex = 10
        '
        'txt_ClientName_L
        '
        Me.txt_ClientName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ClientName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_L.ConAutoSize = False
        Me.txt_ClientName_L.Enabled = False
        Me.txt_ClientName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientName_L.Location = New System.Drawing.Point(826, 195)
        Me.txt_ClientName_L.Name = "txt_ClientName_L"
        Me.txt_ClientName_L.ReadOnly = True
        Me.txt_ClientName_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_ClientName_L.TabIndex = 21
        '
        'txt_PublisherName_L
        '
        Me.txt_PublisherName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_PublisherName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_L.ConAutoSize = False
        Me.txt_PublisherName_L.Enabled = False
        Me.txt_PublisherName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_PublisherName_L.Location = New System.Drawing.Point(324, 195)
        Me.txt_PublisherName_L.Name = "txt_PublisherName_L"
        Me.txt_PublisherName_L.ReadOnly = True
        Me.txt_PublisherName_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_PublisherName_L.TabIndex = 7
        '
        'txt_C_CompanyName_L
        '
        Me.txt_C_CompanyName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_C_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_L.ConAutoSize = False
        Me.txt_C_CompanyName_L.Enabled = False
        Me.txt_C_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CompanyName_L.Location = New System.Drawing.Point(826, 172)
        Me.txt_C_CompanyName_L.Name = "txt_C_CompanyName_L"
        Me.txt_C_CompanyName_L.ReadOnly = True
        Me.txt_C_CompanyName_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_C_CompanyName_L.TabIndex = 19
        '
        'txt_P_CompanyName_L
        '
        Me.txt_P_CompanyName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_P_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_L.ConAutoSize = False
        Me.txt_P_CompanyName_L.Enabled = False
        Me.txt_P_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_P_CompanyName_L.Location = New System.Drawing.Point(324, 172)
        Me.txt_P_CompanyName_L.Name = "txt_P_CompanyName_L"
        Me.txt_P_CompanyName_L.ReadOnly = True
        Me.txt_P_CompanyName_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_P_CompanyName_L.TabIndex = 5
        '
        'txt_ApprovalDate
        '
        Me.txt_ApprovalDate.BackColor = System.Drawing.Color.White
        Me.txt_ApprovalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ApprovalDate.ConAutoSize = False
        Me.txt_ApprovalDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ApprovalDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ApprovalDate.Location = New System.Drawing.Point(150, 122)
        Me.txt_ApprovalDate.Name = "txt_ApprovalDate"
        Me.txt_ApprovalDate.Size = New System.Drawing.Size(175, 24)
        Me.txt_ApprovalDate.TabIndex = 3
        Me.txt_ApprovalDate.Text = "yyyy-mm-dd"
        '
        'txt_ReplyDeadLine
        '
        Me.txt_ReplyDeadLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ReplyDeadLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ReplyDeadLine.ConAutoSize = False
        Me.txt_ReplyDeadLine.Enabled = False
        Me.txt_ReplyDeadLine.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ReplyDeadLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_ReplyDeadLine.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ReplyDeadLine.Location = New System.Drawing.Point(652, 122)
        Me.txt_ReplyDeadLine.Name = "txt_ReplyDeadLine"
        Me.txt_ReplyDeadLine.Size = New System.Drawing.Size(175, 24)
        Me.txt_ReplyDeadLine.TabIndex = 17
        '
        'txt_C_ReferenceNo
        '
        Me.txt_C_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_C_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_ReferenceNo.ConAutoSize = False
        Me.txt_C_ReferenceNo.Enabled = False
        Me.txt_C_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_ReferenceNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_C_ReferenceNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_ReferenceNo.Location = New System.Drawing.Point(652, 76)
        Me.txt_C_ReferenceNo.Name = "txt_C_ReferenceNo"
        Me.txt_C_ReferenceNo.Size = New System.Drawing.Size(175, 24)
        Me.txt_C_ReferenceNo.TabIndex = 15
        '
        'txt_ClientComment_L
        '
        Me.txt_ClientComment_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ClientComment_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientComment_L.ConAutoSize = False
        Me.txt_ClientComment_L.Enabled = False
        Me.txt_ClientComment_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientComment_L.Location = New System.Drawing.Point(826, 218)
        Me.txt_ClientComment_L.Name = "txt_ClientComment_L"
        Me.txt_ClientComment_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_ClientComment_L.TabIndex = 23
        '
        'txt_PublishComment_L
        '
        Me.txt_PublishComment_L.BackColor = System.Drawing.Color.White
        Me.txt_PublishComment_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublishComment_L.ConAutoSize = False
        Me.txt_PublishComment_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_PublishComment_L.Location = New System.Drawing.Point(324, 218)
        Me.txt_PublishComment_L.Name = "txt_PublishComment_L"
        Me.txt_PublishComment_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_PublishComment_L.TabIndex = 9
        Me.txt_PublishComment_L.Text = "XXXXXX"
        '
        'txt_AuthorizerName_L
        '
        Me.txt_AuthorizerName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AuthorizerName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_L.ConAutoSize = False
        Me.txt_AuthorizerName_L.Enabled = False
        Me.txt_AuthorizerName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_AuthorizerName_L.Location = New System.Drawing.Point(324, 241)
        Me.txt_AuthorizerName_L.Name = "txt_AuthorizerName_L"
        Me.txt_AuthorizerName_L.ReadOnly = True
        Me.txt_AuthorizerName_L.Size = New System.Drawing.Size(175, 24)
        Me.txt_AuthorizerName_L.TabIndex = 11
        '
        'txt_ClientName_E
        '
        Me.txt_ClientName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ClientName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_E.ConAutoSize = False
        Me.txt_ClientName_E.Enabled = False
        Me.txt_ClientName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientName_E.Location = New System.Drawing.Point(652, 195)
        Me.txt_ClientName_E.Name = "txt_ClientName_E"
        Me.txt_ClientName_E.ReadOnly = True
        Me.txt_ClientName_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_ClientName_E.TabIndex = 20
        '
        'txt_PublisherName_E
        '
        Me.txt_PublisherName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_PublisherName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_E.ConAutoSize = False
        Me.txt_PublisherName_E.Enabled = False
        Me.txt_PublisherName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_PublisherName_E.Location = New System.Drawing.Point(150, 195)
        Me.txt_PublisherName_E.Name = "txt_PublisherName_E"
        Me.txt_PublisherName_E.ReadOnly = True
        Me.txt_PublisherName_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_PublisherName_E.TabIndex = 6
        '
        'txt_RequestDate
        '
        Me.txt_RequestDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_RequestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_RequestDate.ConAutoSize = False
        Me.txt_RequestDate.Enabled = False
        Me.txt_RequestDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_RequestDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_RequestDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_RequestDate.Location = New System.Drawing.Point(652, 99)
        Me.txt_RequestDate.Name = "txt_RequestDate"
        Me.txt_RequestDate.Size = New System.Drawing.Size(175, 24)
        Me.txt_RequestDate.TabIndex = 16
        '
        'txt_P_CreationDate
        '
        Me.txt_P_CreationDate.BackColor = System.Drawing.Color.White
        Me.txt_P_CreationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CreationDate.ConAutoSize = False
        Me.txt_P_CreationDate.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_P_CreationDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_CreationDate.Location = New System.Drawing.Point(150, 99)
        Me.txt_P_CreationDate.Name = "txt_P_CreationDate"
        Me.txt_P_CreationDate.Size = New System.Drawing.Size(175, 24)
        Me.txt_P_CreationDate.TabIndex = 2
        Me.txt_P_CreationDate.Text = "yyyy-mm-dd"
        '
        'txt_C_CompanyName_E
        '
        Me.txt_C_CompanyName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_C_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_E.ConAutoSize = False
        Me.txt_C_CompanyName_E.Enabled = False
        Me.txt_C_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CompanyName_E.Location = New System.Drawing.Point(652, 172)
        Me.txt_C_CompanyName_E.Name = "txt_C_CompanyName_E"
        Me.txt_C_CompanyName_E.ReadOnly = True
        Me.txt_C_CompanyName_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_C_CompanyName_E.TabIndex = 18
        '
        'txt_P_CompanyName_E
        '
        Me.txt_P_CompanyName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_P_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_E.ConAutoSize = False
        Me.txt_P_CompanyName_E.Enabled = False
        Me.txt_P_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_P_CompanyName_E.Location = New System.Drawing.Point(150, 172)
        Me.txt_P_CompanyName_E.Name = "txt_P_CompanyName_E"
        Me.txt_P_CompanyName_E.ReadOnly = True
        Me.txt_P_CompanyName_E.Size = New System.Drawing.Size(175, 24)
        Me.txt_P_CompanyName_E.TabIndex = 4
        '
        'txt_P_ReferenceNo
        '
        Me.txt_P_ReferenceNo.BackColor = System.Drawing.Color.White
        Me.txt_P_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_ReferenceNo.ConAutoSize = False
        Me.txt_P_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_P_ReferenceNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_ReferenceNo.Location = New System.Drawing.Point(150, 76)
        Me.txt_P_ReferenceNo.Name = "txt_P_ReferenceNo"
        Me.txt_P_ReferenceNo.Size = New System.Drawing.Size(175, 24)
        Me.txt_P_ReferenceNo.TabIndex = 1
        Me.txt_P_ReferenceNo.Text = "123456789012345678901"
        '
        'BasicSpread
        '
        Me.BasicSpread.AccessibleDescription = "BasicSpread, Sheet, Row 0, Column 0, "
        Me.BasicSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BasicSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.BasicSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BasicSpread.EditModeReplace = True
        Me.BasicSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BasicSpread.Location = New System.Drawing.Point(5, 305)
        Me.BasicSpread.Name = "BasicSpread"
        Me.BasicSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.BasicSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.BasicSpread_Sheet})
        Me.BasicSpread.Size = New System.Drawing.Size(997, 250)
        Me.BasicSpread.TabIndex = 144
        Me.BasicSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        Me.BasicSpread.SetViewportLeftColumn(0, 0, 12)
        '
        'BasicSpread_Sheet
        '
        Me.BasicSpread_Sheet.Reset()
        Me.BasicSpread_Sheet.SheetName = "Sheet"
        Me.BasicSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.BasicSpread_Sheet.ColumnCount = 21
        Me.BasicSpread_Sheet.ColumnHeader.RowCount = 4
        Me.BasicSpread_Sheet.RowCount = 100
        Me.BasicSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        Me.BasicSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.BasicSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.BasicSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Border = BevelBorder1
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "全選択"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).Value = "依頼者情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 8
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 11).Value = "入力状況"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).Value = "出力情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).Value = "取込XMLステータス"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 14).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 14).Value = "統合バージョン"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Value = "XMLファイル"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 16).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 16).Value = "成分情報_確定日時"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).Value = "成分情報（入力状況）"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).Value = "出力状況ステータスID"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).Value = "取込XMLステータスID"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).Value = "管理対象物質の含有FLG"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Value = "製品名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Value = "製品品番"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Value = "製品名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Value = "製品品番"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Value = "メーカ名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Value = "シリーズ名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Value = "発行日"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Value = "改訂日"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Value = "改訂履歴"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "管理対象物質の含有有無"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "成分情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Border = LineBorder3
        CheckBoxCellType2.TextAlign = FarPoint.Win.ButtonTextAlign.TextLeftPictRight
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).CellType = CheckBoxCellType2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Value = True
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 1).Value = " "
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 2).Value = " "
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 3).Value = " "
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 4).Value = " "
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 5).Value = " "
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 6).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 7).Value = "<yyyy-mm-dd>"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 8).Value = "<yyyy-mm-dd>"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(0).Height = 17.0!
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 44.0!
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 21.0!
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(3).Height = 11.0!
        Me.BasicSpread_Sheet.Columns.Get(0).CellType = CheckBoxCellType3
        Me.BasicSpread_Sheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.Columns.Get(0).Width = 21.0!
        Me.BasicSpread_Sheet.Columns.Get(1).Width = 116.0!
        Me.BasicSpread_Sheet.Columns.Get(2).Width = 130.0!
        Me.BasicSpread_Sheet.Columns.Get(3).Width = 116.0!
        Me.BasicSpread_Sheet.Columns.Get(4).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(4).Width = 130.0!
        Me.BasicSpread_Sheet.Columns.Get(5).Width = 152.0!
        Me.BasicSpread_Sheet.Columns.Get(6).Width = 159.0!
        Me.BasicSpread_Sheet.Columns.Get(7).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(7).Width = 140.0!
        Me.BasicSpread_Sheet.Columns.Get(8).Width = 140.0!
        Me.BasicSpread_Sheet.Columns.Get(9).Width = 132.0!
        Me.BasicSpread_Sheet.Columns.Get(10).Width = 176.0!
        Me.BasicSpread_Sheet.Columns.Get(11).Width = 180.0!
        Me.BasicSpread_Sheet.Columns.Get(12).Width = 180.0!
        Me.BasicSpread_Sheet.Columns.Get(13).Width = 154.0!
        Me.BasicSpread_Sheet.Columns.Get(14).Width = 221.0!
        Me.BasicSpread_Sheet.DefaultStyle.Border = LineBorder4
        Me.BasicSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        Me.BasicSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.BasicSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.BasicSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.RowHeader.Columns.Get(0).Width = 33.0!
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.Rows.Get(0).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(1).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(2).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(3).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(4).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(5).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(6).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(7).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(8).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(9).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(10).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(11).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(12).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(13).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(14).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(15).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(16).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(17).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(18).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(19).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(20).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(21).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(22).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(23).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(24).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(25).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(26).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(27).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(28).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(29).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(30).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(31).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(32).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(33).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(34).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(35).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(36).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(37).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(38).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(39).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(40).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(41).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(42).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(43).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(44).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(45).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(46).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(47).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(48).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(49).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(50).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(51).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(52).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(53).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(54).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(55).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(56).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(57).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(58).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(59).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(60).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(61).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(62).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(63).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(64).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(65).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(66).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(67).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(68).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(69).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(70).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(71).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(72).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(73).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(74).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(75).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(76).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(77).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(78).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(79).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(80).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(81).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(82).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(83).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(84).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(85).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(86).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(87).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(88).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(89).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(90).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(91).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(92).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(93).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(94).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(95).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(96).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(97).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(98).Height = 23.0!
        Me.BasicSpread_Sheet.Rows.Get(99).Height = 23.0!
        Me.BasicSpread_Sheet.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.BasicSpread_Sheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.BasicSpread_Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.BasicSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(4, 558)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(178, 17)
        Me.lbl_Font_Control.TabIndex = 145
        Me.lbl_Font_Control.Text = "ctrl+マウススクロールで拡大縮小"
        '
        'lbl_Sort_Control
        '
        Me.lbl_Sort_Control.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Sort_Control.AutoSize = True
        Me.lbl_Sort_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Sort_Control.Location = New System.Drawing.Point(4, 575)
        Me.lbl_Sort_Control.Name = "lbl_Sort_Control"
        Me.lbl_Sort_Control.Size = New System.Drawing.Size(228, 17)
        Me.lbl_Sort_Control.TabIndex = 146
        Me.lbl_Sort_Control.Text = "製品・部品情報の明細横△▽ボタンでソート"
        '
        'lbl_Control_Star
        '
        Me.lbl_Control_Star.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Control_Star.AutoSize = True
        Me.lbl_Control_Star.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Control_Star.Location = New System.Drawing.Point(4, 558)
        Me.lbl_Control_Star.Name = "lbl_Control_Star"
        Me.lbl_Control_Star.Size = New System.Drawing.Size(19, 17)
        Me.lbl_Control_Star.TabIndex = 147
        Me.lbl_Control_Star.Text = "※"
        Me.lbl_Control_Star.Visible = False
        '
        'mem_SystemInfo
        '
        Me.mem_SystemInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_SystemInfo.Name = "mem_SystemInfo"
        Me.mem_SystemInfo.Size = New System.Drawing.Size(156, 24)
        Me.mem_SystemInfo.Text = "システム情報"
        '
        'C_BasicInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 607)
        Me.Controls.Add(Me.lbl_Control_Star)
        Me.Controls.Add(Me.lbl_Sort_Control)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.BasicSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_CreatedDataQuota)
        Me.Controls.Add(Me.chk_DetailsDispSelect2)
        Me.Controls.Add(Me.btn_saveAdmit)
        Me.Controls.Add(Me.chk_DetailsDispSelect1)
        Me.Controls.Add(Me.btn_saveClient)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.btn_ErrChk)
        Me.Controls.Add(Me.lbl_P_HeadTitle)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_AddRow)
        Me.Controls.Add(Me.btn_IngredientInfo)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chk_ClientInfoInputted)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label116)
        Me.Controls.Add(Me.Label113)
        Me.Controls.Add(Me.Label112)
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_ClientComment_E)
        Me.Controls.Add(Me.txt_PublishComment_E)
        Me.Controls.Add(Me.txt_AuthorizerName_E)
        Me.Controls.Add(Me.txt_ClientName_L)
        Me.Controls.Add(Me.txt_PublisherName_L)
        Me.Controls.Add(Me.txt_C_CompanyName_L)
        Me.Controls.Add(Me.txt_P_CompanyName_L)
        Me.Controls.Add(Me.txt_ApprovalDate)
        Me.Controls.Add(Me.txt_ReplyDeadLine)
        Me.Controls.Add(Me.txt_C_ReferenceNo)
        Me.Controls.Add(Me.txt_ClientComment_L)
        Me.Controls.Add(Me.txt_PublishComment_L)
        Me.Controls.Add(Me.txt_AuthorizerName_L)
        Me.Controls.Add(Me.txt_ClientName_E)
        Me.Controls.Add(Me.txt_PublisherName_E)
        Me.Controls.Add(Me.lbl_PublishComment)
        Me.Controls.Add(Me.lbl_ClientComment)
        Me.Controls.Add(Me.txt_RequestDate)
        Me.Controls.Add(Me.txt_P_CreationDate)
        Me.Controls.Add(Me.lbl_AuthorizerName)
        Me.Controls.Add(Me.lbl_ClientName)
        Me.Controls.Add(Me.lbl_PublisherName)
        Me.Controls.Add(Me.lbl_C_ReferenceNo)
        Me.Controls.Add(Me.lbl_P_ReferenceNo)
        Me.Controls.Add(Me.lbl_ApprovalDate)
        Me.Controls.Add(Me.lbl_ReplyDeadLine)
        Me.Controls.Add(Me.lbl_RequestDate)
        Me.Controls.Add(Me.lbl_P_CreationDate)
        Me.Controls.Add(Me.txt_C_CompanyName_E)
        Me.Controls.Add(Me.txt_P_CompanyName_E)
        Me.Controls.Add(Me.lbl_C_L)
        Me.Controls.Add(Me.lbl_P_L)
        Me.Controls.Add(Me.lbl_C_E)
        Me.Controls.Add(Me.lbl_C_Item)
        Me.Controls.Add(Me.lbl_P_E)
        Me.Controls.Add(Me.lbl_C_CompanyName)
        Me.Controls.Add(Me.lbl_P_Item)
        Me.Controls.Add(Me.lbl_P_CompanyName)
        Me.Controls.Add(Me.lbl_C_HeadTitle)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.Mem_Bar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txt_P_ReferenceNo)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Mem_Bar
        Me.MinimumSize = New System.Drawing.Size(1024, 634)
        Me.Name = "C_BasicInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(化学品)spread                                          基本画面                                     ToolVersion:1.00     Language:Japanese"
        Me.Mem_Bar.ResumeLayout(False)
        Me.Mem_Bar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasicSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasicSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
