<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_System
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

    'メモ: 以下のプロシージャは Windows Form デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder15 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder16 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder17 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder18 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder19 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder20 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder21 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim ComplexBorder22 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickInset))
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_System))
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SystemInfoSpread = New Common.CustomSpread()
        Me.SystemInfoSheet = New FarPoint.Win.Spread.SheetView()
        CType(Me.SystemInfoSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemInfoSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(453, 239)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(78, 26)
        Me.btn_Cancel.TabIndex = 59
        Me.btn_Cancel.Text = "閉じる"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(303, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 12)
        Me.Label7.TabIndex = 60
        '
        'SystemInfoSpread
        '
        Me.SystemInfoSpread.AccessibleDescription = "SystemInfoSpread, SystemInfo, Row 4, Column 0, Excelのバージョン"
        Me.SystemInfoSpread.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SystemInfoSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.SystemInfoSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SystemInfoSpread.EditModeReplace = True
        Me.SystemInfoSpread.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SystemInfoSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SystemInfoSpread.Location = New System.Drawing.Point(9, 12)
        Me.SystemInfoSpread.Name = "SystemInfoSpread"
        Me.SystemInfoSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.SystemInfoSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SystemInfoSheet})
        Me.SystemInfoSpread.Size = New System.Drawing.Size(522, 222)
        Me.SystemInfoSpread.TabIndex = 77
        Me.SystemInfoSpread.TabStripRatio = 0.3R
        Me.SystemInfoSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.SystemInfoSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'SystemInfoSheet
        '
        Me.SystemInfoSheet.Reset()
        Me.SystemInfoSheet.SheetName = "SystemInfo"
        Me.SystemInfoSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SystemInfoSheet.ColumnCount = 2
        Me.SystemInfoSheet.RowCount = 11
        Me.SystemInfoSheet.ActiveRowIndex = 4
        Me.SystemInfoSheet.AllowGroup = True
        Me.SystemInfoSheet.AllowNoteEdit = False
        Me.SystemInfoSheet.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(0, 0).Border = ComplexBorder1
        Me.SystemInfoSheet.Cells.Get(0, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(0, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(0, 0).Value = "OSバージョン"
        Me.SystemInfoSheet.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(0, 1).Border = ComplexBorder2
        Me.SystemInfoSheet.Cells.Get(0, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(0, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(1, 0).Border = ComplexBorder3
        Me.SystemInfoSheet.Cells.Get(1, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(1, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(1, 0).Value = "CPU"
        Me.SystemInfoSheet.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(1, 1).Border = ComplexBorder4
        Me.SystemInfoSheet.Cells.Get(1, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(1, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(2, 0).Border = ComplexBorder5
        Me.SystemInfoSheet.Cells.Get(2, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(2, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(2, 0).Value = "メモリ"
        Me.SystemInfoSheet.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(2, 1).Border = ComplexBorder6
        Me.SystemInfoSheet.Cells.Get(2, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(2, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(3, 0).Border = ComplexBorder7
        Me.SystemInfoSheet.Cells.Get(3, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(3, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(3, 0).Value = ".NETのバージョン"
        Me.SystemInfoSheet.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(3, 1).Border = ComplexBorder8
        Me.SystemInfoSheet.Cells.Get(3, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(3, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(4, 0).Border = ComplexBorder9
        Me.SystemInfoSheet.Cells.Get(4, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(4, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(4, 0).Value = "Excelのバージョン"
        Me.SystemInfoSheet.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(4, 1).Border = ComplexBorder10
        Me.SystemInfoSheet.Cells.Get(4, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(4, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(5, 0).Border = ComplexBorder11
        Me.SystemInfoSheet.Cells.Get(5, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(5, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(5, 0).Value = "インストール先のパス"
        Me.SystemInfoSheet.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(5, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(5, 1).Border = ComplexBorder12
        Me.SystemInfoSheet.Cells.Get(5, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(5, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(5, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(6, 0).Border = ComplexBorder13
        Me.SystemInfoSheet.Cells.Get(6, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(6, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(6, 0).Value = "インストール先の長さ"
        Me.SystemInfoSheet.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(6, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(6, 1).Border = ComplexBorder14
        Me.SystemInfoSheet.Cells.Get(6, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(6, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(6, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(6, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(7, 0).Border = ComplexBorder15
        Me.SystemInfoSheet.Cells.Get(7, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(7, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(7, 0).Value = "ロケール"
        Me.SystemInfoSheet.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(7, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(7, 1).Border = ComplexBorder16
        Me.SystemInfoSheet.Cells.Get(7, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(7, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(7, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(8, 0).Border = ComplexBorder17
        Me.SystemInfoSheet.Cells.Get(8, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(8, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(8, 0).Value = "カレンダー設定"
        Me.SystemInfoSheet.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(8, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(8, 1).Border = ComplexBorder18
        Me.SystemInfoSheet.Cells.Get(8, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(8, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(8, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(8, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(9, 0).Border = ComplexBorder19
        Me.SystemInfoSheet.Cells.Get(9, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(9, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(9, 0).ParseFormatString = "G"
        Me.SystemInfoSheet.Cells.Get(9, 0).Value = "統合バージョン"
        Me.SystemInfoSheet.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(9, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(9, 1).Border = ComplexBorder20
        Me.SystemInfoSheet.Cells.Get(9, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(9, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(9, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(9, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(10, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(10, 0).Border = ComplexBorder21
        Me.SystemInfoSheet.Cells.Get(10, 0).CellPadding.Left = 3
        Me.SystemInfoSheet.Cells.Get(10, 0).Font = New System.Drawing.Font("メイリオ", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SystemInfoSheet.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SystemInfoSheet.Cells.Get(10, 0).ParseFormatString = "G"
        Me.SystemInfoSheet.Cells.Get(10, 0).Value = "ツールバージョン"
        Me.SystemInfoSheet.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.Cells.Get(10, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SystemInfoSheet.Cells.Get(10, 1).Border = ComplexBorder22
        Me.SystemInfoSheet.Cells.Get(10, 1).CellPadding.Right = 3
        Me.SystemInfoSheet.Cells.Get(10, 1).Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.SystemInfoSheet.Cells.Get(10, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SystemInfoSheet.Cells.Get(10, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SystemInfoSheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SystemInfoSheet.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.SystemInfoSheet.ColumnHeader.Visible = False
        Me.SystemInfoSheet.Columns.Get(0).Width = 222.0!
        Me.SystemInfoSheet.Columns.Get(1).Width = 298.0!
        Me.SystemInfoSheet.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.SystemInfoSheet.RowHeader.Columns.Default.Resizable = False
        Me.SystemInfoSheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SystemInfoSheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SystemInfoSheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.SystemInfoSheet.RowHeader.Visible = False
        Me.SystemInfoSheet.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.SystemInfoSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.SystemInfoSheet.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SystemInfoSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'C_System
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(538, 277)
        Me.Controls.Add(Me.SystemInfoSpread)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "C_System"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "システム情報"
        CType(Me.SystemInfoSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemInfoSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SystemInfoSheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents SystemInfoSpread As Common.CustomSpread
End Class
