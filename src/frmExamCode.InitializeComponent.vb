Partial Class frmExamCode
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatFocusIndicatorRenderer1 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer5 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer6 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer7 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer8 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer9 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer10 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer11 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer12 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExamCode))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.tabCode = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprYs = New FarPoint.Win.Spread.FpSpread()
        Me.sprYs_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSearch0 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtSearch0 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.tabiCode약수가코드 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSearch2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtSearch2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.tabiCode등록코드 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprMc = New FarPoint.Win.Spread.FpSpread()
        Me.sprMc_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.sprSubCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprSubCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSearch1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtSearch1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.tabiCode묶음코드 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tabExam = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabiExam묶음코드 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList0 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabiExam단일코드 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.tabCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCode.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.sprYs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprYs_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.sprMc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMc_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSubCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSubCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.tabExam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExam.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel4.SuspendLayout()
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1018, 37)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTop.Style.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.Style.MarginLeft = 5
        Me.pnlTop.TabIndex = 31
        Me.pnlTop.Text = "검진 코드 맵핑"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnCancel.Location = New System.Drawing.Point(863, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 31)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.Symbol = ChrW(&HF01E)
        Me.btnCancel.SymbolSize = 15.0!
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "취소"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnSave.Location = New System.Drawing.Point(709, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 31)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.Symbol = ChrW(&HF0C7)
        Me.btnSave.SymbolColor = System.Drawing.SystemColors.HotTrack
        Me.btnSave.SymbolSize = 15.0!
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "저장"
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnDelete.Location = New System.Drawing.Point(786, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 31)
        Me.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDelete.Symbol = ChrW(&HF00D)
        Me.btnDelete.SymbolSize = 15.0!
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "삭제"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnExit.Location = New System.Drawing.Point(940, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 31)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 8
        Me.btnExit.Tag = "1"
        Me.btnExit.Text = "종료"
        Me.btnExit.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'tabCode
        '
        Me.tabCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.tabCode.CanReorderTabs = False
        Me.tabCode.Controls.Add(Me.TabControlPanel1)
        Me.tabCode.Controls.Add(Me.TabControlPanel3)
        Me.tabCode.Controls.Add(Me.TabControlPanel2)
        Me.tabCode.Dock = System.Windows.Forms.DockStyle.Left
        Me.tabCode.Location = New System.Drawing.Point(0, 37)
        Me.tabCode.Name = "tabCode"
        Me.tabCode.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabCode.SelectedTabIndex = 0
        Me.tabCode.Size = New System.Drawing.Size(319, 555)
        Me.tabCode.TabIndex = 32
        Me.tabCode.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tabCode.Tabs.Add(Me.tabiCode약수가코드)
        Me.tabCode.Tabs.Add(Me.tabiCode묶음코드)
        Me.tabCode.Tabs.Add(Me.tabiCode등록코드)
        Me.tabCode.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.sprYs)
        Me.TabControlPanel1.Controls.Add(Me.Panel1)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(319, 530)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.tabiCode약수가코드
        '
        'sprYs
        '
        Me.sprYs.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, "
        Me.sprYs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprYs.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprYs.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprYs.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprYs.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprYs.HorizontalScrollBar.TabIndex = 29
        Me.sprYs.Location = New System.Drawing.Point(1, 30)
        Me.sprYs.Name = "sprYs"
        Me.sprYs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYs_Sheet1})
        Me.sprYs.Size = New System.Drawing.Size(317, 499)
        Me.sprYs.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprYs.TabIndex = 40
        Me.sprYs.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprYs.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprYs.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprYs.VerticalScrollBar.TabIndex = 30
        '
        'sprYs_Sheet1
        '
        Me.sprYs_Sheet1.Reset()
        Me.sprYs_Sheet1.SheetName = "Sheet1"
        Me.sprYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprYs_Sheet1.ColumnCount = 3
        Me.sprYs_Sheet1.RowCount = 1
        Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병원코드"
        Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
        Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "코드명칭"
        Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprYs_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYs_Sheet1.Columns.Get(0).Label = "병원코드"
        Me.sprYs_Sheet1.Columns.Get(0).Locked = True
        Me.sprYs_Sheet1.Columns.Get(0).Tag = "병원코드"
        Me.sprYs_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYs_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprYs_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYs_Sheet1.Columns.Get(1).Label = "전산코드"
        Me.sprYs_Sheet1.Columns.Get(1).Locked = True
        Me.sprYs_Sheet1.Columns.Get(1).Tag = "전산코드"
        Me.sprYs_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYs_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprYs_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprYs_Sheet1.Columns.Get(2).Label = "코드명칭"
        Me.sprYs_Sheet1.Columns.Get(2).Locked = True
        Me.sprYs_Sheet1.Columns.Get(2).Tag = "코드명칭"
        Me.sprYs_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprYs_Sheet1.Columns.Get(2).Width = 141.0!
        Me.sprYs_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprYs_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprYs_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprYs_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprYs_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprYs_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprYs_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprYs_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbSearch0)
        Me.Panel1.Controls.Add(Me.txtSearch0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(317, 29)
        Me.Panel1.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "조회구분"
        '
        'cmbSearch0
        '
        Me.cmbSearch0.DisplayMember = "Text"
        Me.cmbSearch0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSearch0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch0.FormattingEnabled = True
        Me.cmbSearch0.ItemHeight = 16
        Me.cmbSearch0.Location = New System.Drawing.Point(61, 4)
        Me.cmbSearch0.Name = "cmbSearch0"
        Me.cmbSearch0.Size = New System.Drawing.Size(97, 22)
        Me.cmbSearch0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSearch0.TabIndex = 14
        '
        'txtSearch0
        '
        '
        '
        '
        Me.txtSearch0.Border.Class = "TextBoxBorder"
        Me.txtSearch0.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSearch0.Location = New System.Drawing.Point(161, 4)
        Me.txtSearch0.Name = "txtSearch0"
        Me.txtSearch0.PreventEnterBeep = True
        Me.txtSearch0.Size = New System.Drawing.Size(146, 21)
        Me.txtSearch0.TabIndex = 15
        '
        'tabiCode약수가코드
        '
        Me.tabiCode약수가코드.AttachedControl = Me.TabControlPanel1
        Me.tabiCode약수가코드.Name = "tabiCode약수가코드"
        Me.tabiCode약수가코드.Text = "약수가코드"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.sprCode)
        Me.TabControlPanel3.Controls.Add(Me.Panel3)
        Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(319, 530)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 9
        Me.TabControlPanel3.TabItem = Me.tabiCode등록코드
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, "
        Me.sprCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCode.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprCode.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCode.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprCode.HorizontalScrollBar.TabIndex = 32
        Me.sprCode.Location = New System.Drawing.Point(1, 30)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(317, 499)
        Me.sprCode.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprCode.TabIndex = 41
        Me.sprCode.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCode.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprCode.VerticalScrollBar.TabIndex = 33
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 3
        Me.sprCode_Sheet1.RowCount = 1
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병원코드" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/묶음코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "코드명칭/묶음명칭"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType4
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(0).Label = "병원코드" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/묶음코드"
        Me.sprCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprCode_Sheet1.Columns.Get(0).Tag = "병원코드/묶음코드"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType5
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(1).Locked = True
        Me.sprCode_Sheet1.Columns.Get(1).Tag = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType6
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(2).Label = "코드명칭/묶음명칭"
        Me.sprCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprCode_Sheet1.Columns.Get(2).Tag = "코드명칭/묶음명칭"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 141.0!
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.cmbSearch2)
        Me.Panel3.Controls.Add(Me.txtSearch2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(1, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(317, 29)
        Me.Panel3.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(2, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "조회구분"
        '
        'cmbSearch2
        '
        Me.cmbSearch2.DisplayMember = "Text"
        Me.cmbSearch2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSearch2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch2.FormattingEnabled = True
        Me.cmbSearch2.ItemHeight = 16
        Me.cmbSearch2.Location = New System.Drawing.Point(61, 4)
        Me.cmbSearch2.Name = "cmbSearch2"
        Me.cmbSearch2.Size = New System.Drawing.Size(97, 22)
        Me.cmbSearch2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSearch2.TabIndex = 14
        '
        'txtSearch2
        '
        '
        '
        '
        Me.txtSearch2.Border.Class = "TextBoxBorder"
        Me.txtSearch2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSearch2.Location = New System.Drawing.Point(161, 4)
        Me.txtSearch2.Name = "txtSearch2"
        Me.txtSearch2.PreventEnterBeep = True
        Me.txtSearch2.Size = New System.Drawing.Size(146, 21)
        Me.txtSearch2.TabIndex = 15
        '
        'tabiCode등록코드
        '
        Me.tabiCode등록코드.AttachedControl = Me.TabControlPanel3
        Me.tabiCode등록코드.Name = "tabiCode등록코드"
        Me.tabiCode등록코드.Text = "등록코드"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.sprMc)
        Me.TabControlPanel2.Controls.Add(Me.Splitter2)
        Me.TabControlPanel2.Controls.Add(Me.sprSubCode)
        Me.TabControlPanel2.Controls.Add(Me.Panel2)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(319, 530)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.tabiCode묶음코드
        '
        'sprMc
        '
        Me.sprMc.AccessibleDescription = "FpSpread6, Sheet1, Row 0, Column 0, "
        Me.sprMc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMc.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprMc.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMc.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprMc.HorizontalScrollBar.Renderer = FlatScrollBarRenderer5
        Me.sprMc.HorizontalScrollBar.TabIndex = 36
        Me.sprMc.Location = New System.Drawing.Point(1, 30)
        Me.sprMc.Name = "sprMc"
        Me.sprMc.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMc_Sheet1})
        Me.sprMc.Size = New System.Drawing.Size(317, 263)
        Me.sprMc.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprMc.TabIndex = 43
        Me.sprMc.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMc.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprMc.VerticalScrollBar.Renderer = FlatScrollBarRenderer6
        Me.sprMc.VerticalScrollBar.TabIndex = 37
        '
        'sprMc_Sheet1
        '
        Me.sprMc_Sheet1.Reset()
        Me.sprMc_Sheet1.SheetName = "Sheet1"
        Me.sprMc_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMc_Sheet1.ColumnCount = 3
        Me.sprMc_Sheet1.RowCount = 1
        Me.sprMc_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprMc_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprMc_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "묶음코드"
        Me.sprMc_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "부서코드"
        Me.sprMc_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "묶음명칭"
        Me.sprMc_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprMc_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprMc_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMc_Sheet1.Columns.Get(0).Label = "묶음코드"
        Me.sprMc_Sheet1.Columns.Get(0).Locked = True
        Me.sprMc_Sheet1.Columns.Get(0).Tag = "묶음코드"
        Me.sprMc_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMc_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.sprMc_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMc_Sheet1.Columns.Get(1).Label = "부서코드"
        Me.sprMc_Sheet1.Columns.Get(1).Locked = True
        Me.sprMc_Sheet1.Columns.Get(1).Tag = "부서코드"
        Me.sprMc_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMc_Sheet1.Columns.Get(2).CellType = TextCellType9
        Me.sprMc_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMc_Sheet1.Columns.Get(2).Label = "묶음명칭"
        Me.sprMc_Sheet1.Columns.Get(2).Locked = True
        Me.sprMc_Sheet1.Columns.Get(2).Tag = "묶음명칭"
        Me.sprMc_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMc_Sheet1.Columns.Get(2).Width = 141.0!
        Me.sprMc_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprMc_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprMc_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprMc_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprMc_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMc_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMc_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprMc_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMc_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(1, 293)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(317, 3)
        Me.Splitter2.TabIndex = 42
        Me.Splitter2.TabStop = False
        '
        'sprSubCode
        '
        Me.sprSubCode.AccessibleDescription = "FpSpread5, Sheet1, Row 0, Column 0, "
        Me.sprSubCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sprSubCode.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprSubCode.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSubCode.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSubCode.HorizontalScrollBar.Renderer = FlatScrollBarRenderer7
        Me.sprSubCode.HorizontalScrollBar.TabIndex = 34
        Me.sprSubCode.Location = New System.Drawing.Point(1, 296)
        Me.sprSubCode.Name = "sprSubCode"
        Me.sprSubCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSubCode_Sheet1})
        Me.sprSubCode.Size = New System.Drawing.Size(317, 233)
        Me.sprSubCode.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprSubCode.TabIndex = 41
        Me.sprSubCode.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSubCode.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSubCode.VerticalScrollBar.Renderer = FlatScrollBarRenderer8
        Me.sprSubCode.VerticalScrollBar.TabIndex = 35
        '
        'sprSubCode_Sheet1
        '
        Me.sprSubCode_Sheet1.Reset()
        Me.sprSubCode_Sheet1.SheetName = "Sheet1"
        Me.sprSubCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSubCode_Sheet1.ColumnCount = 4
        Me.sprSubCode_Sheet1.RowCount = 1
        Me.sprSubCode_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprSubCode_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprSubCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병원코드"
        Me.sprSubCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
        Me.sprSubCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "코드명칭"
        Me.sprSubCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Gu"
        Me.sprSubCode_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprSubCode_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.Columns.Get(0).CellType = TextCellType10
        Me.sprSubCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSubCode_Sheet1.Columns.Get(0).Label = "병원코드"
        Me.sprSubCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprSubCode_Sheet1.Columns.Get(0).Tag = "병원코드"
        Me.sprSubCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubCode_Sheet1.Columns.Get(1).CellType = TextCellType11
        Me.sprSubCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSubCode_Sheet1.Columns.Get(1).Label = "전산코드"
        Me.sprSubCode_Sheet1.Columns.Get(1).Locked = True
        Me.sprSubCode_Sheet1.Columns.Get(1).Tag = "전산코드"
        Me.sprSubCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubCode_Sheet1.Columns.Get(2).CellType = TextCellType12
        Me.sprSubCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSubCode_Sheet1.Columns.Get(2).Label = "코드명칭"
        Me.sprSubCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprSubCode_Sheet1.Columns.Get(2).Tag = "코드명칭"
        Me.sprSubCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubCode_Sheet1.Columns.Get(2).Width = 141.0!
        Me.sprSubCode_Sheet1.Columns.Get(3).CellType = TextCellType13
        Me.sprSubCode_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSubCode_Sheet1.Columns.Get(3).Label = "Gu"
        Me.sprSubCode_Sheet1.Columns.Get(3).Locked = True
        Me.sprSubCode_Sheet1.Columns.Get(3).Tag = "Gu"
        Me.sprSubCode_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSubCode_Sheet1.Columns.Get(3).Width = 31.0!
        Me.sprSubCode_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprSubCode_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprSubCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSubCode_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprSubCode_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSubCode_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprSubCode_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprSubCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSubCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbSearch1)
        Me.Panel2.Controls.Add(Me.txtSearch1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(317, 29)
        Me.Panel2.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(2, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "조회구분"
        '
        'cmbSearch1
        '
        Me.cmbSearch1.DisplayMember = "Text"
        Me.cmbSearch1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSearch1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch1.FormattingEnabled = True
        Me.cmbSearch1.ItemHeight = 16
        Me.cmbSearch1.Location = New System.Drawing.Point(61, 4)
        Me.cmbSearch1.Name = "cmbSearch1"
        Me.cmbSearch1.Size = New System.Drawing.Size(97, 22)
        Me.cmbSearch1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSearch1.TabIndex = 14
        '
        'txtSearch1
        '
        '
        '
        '
        Me.txtSearch1.Border.Class = "TextBoxBorder"
        Me.txtSearch1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSearch1.Location = New System.Drawing.Point(161, 4)
        Me.txtSearch1.Name = "txtSearch1"
        Me.txtSearch1.PreventEnterBeep = True
        Me.txtSearch1.Size = New System.Drawing.Size(146, 21)
        Me.txtSearch1.TabIndex = 15
        '
        'tabiCode묶음코드
        '
        Me.tabiCode묶음코드.AttachedControl = Me.TabControlPanel2
        Me.tabiCode묶음코드.Name = "tabiCode묶음코드"
        Me.tabiCode묶음코드.Text = "묶음코드"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(319, 37)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 555)
        Me.Splitter1.TabIndex = 33
        Me.Splitter1.TabStop = False
        '
        'tabExam
        '
        Me.tabExam.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.tabExam.CanReorderTabs = False
        Me.tabExam.Controls.Add(Me.TabControlPanel4)
        Me.tabExam.Controls.Add(Me.TabControlPanel5)
        Me.tabExam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabExam.Location = New System.Drawing.Point(322, 37)
        Me.tabExam.Name = "tabExam"
        Me.tabExam.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabExam.SelectedTabIndex = 1
        Me.tabExam.Size = New System.Drawing.Size(696, 555)
        Me.tabExam.TabIndex = 34
        Me.tabExam.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tabExam.Tabs.Add(Me.tabiExam단일코드)
        Me.tabExam.Tabs.Add(Me.tabiExam묶음코드)
        Me.tabExam.Text = "TabControl2"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.sprList1)
        Me.TabControlPanel5.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel5.Size = New System.Drawing.Size(696, 530)
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = 90
        Me.TabControlPanel5.TabIndex = 5
        Me.TabControlPanel5.TabItem = Me.tabiExam묶음코드
        '
        'sprList1
        '
        Me.sprList1.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, "
        Me.sprList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList1.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprList1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList1.HorizontalScrollBar.Renderer = FlatScrollBarRenderer9
        Me.sprList1.HorizontalScrollBar.TabIndex = 25
        Me.sprList1.Location = New System.Drawing.Point(1, 1)
        Me.sprList1.Name = "sprList1"
        Me.sprList1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList1_Sheet1})
        Me.sprList1.Size = New System.Drawing.Size(694, 528)
        Me.sprList1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList1.TabIndex = 1
        Me.sprList1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList1.VerticalScrollBar.Renderer = FlatScrollBarRenderer10
        Me.sprList1.VerticalScrollBar.TabIndex = 26
        '
        'sprList1_Sheet1
        '
        Me.sprList1_Sheet1.Reset()
        Me.sprList1_Sheet1.SheetName = "Sheet1"
        Me.sprList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList1_Sheet1.ColumnCount = 11
        Me.sprList1_Sheet1.RowCount = 1
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "묶음코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "묶음명칭"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "검사코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "전산코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "검사명칭"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "구분"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "검진업체코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "순번"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "묶음코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "묶음명칭"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "저장여부"
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.sprList1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(0).Label = "묶음코드"
        Me.sprList1_Sheet1.Columns.Get(0).Locked = True
        Me.sprList1_Sheet1.Columns.Get(0).Tag = "묶음코드"
        Me.sprList1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprList1_Sheet1.Columns.Get(1).CellType = TextCellType15
        Me.sprList1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(1).Label = "묶음명칭"
        Me.sprList1_Sheet1.Columns.Get(1).Locked = True
        Me.sprList1_Sheet1.Columns.Get(1).Tag = "묶음명칭"
        Me.sprList1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(1).Width = 120.0!
        Me.sprList1_Sheet1.Columns.Get(2).CellType = TextCellType16
        Me.sprList1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(2).Label = "검사코드"
        Me.sprList1_Sheet1.Columns.Get(2).Locked = True
        Me.sprList1_Sheet1.Columns.Get(2).Tag = "검사코드"
        Me.sprList1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprList1_Sheet1.Columns.Get(3).CellType = TextCellType17
        Me.sprList1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(3).Label = "전산코드"
        Me.sprList1_Sheet1.Columns.Get(3).Locked = True
        Me.sprList1_Sheet1.Columns.Get(3).Tag = "전산코드"
        Me.sprList1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprList1_Sheet1.Columns.Get(4).CellType = TextCellType18
        Me.sprList1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(4).Label = "검사명칭"
        Me.sprList1_Sheet1.Columns.Get(4).Locked = True
        Me.sprList1_Sheet1.Columns.Get(4).Tag = "검사명칭"
        Me.sprList1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(4).Width = 120.0!
        Me.sprList1_Sheet1.Columns.Get(5).CellType = TextCellType19
        Me.sprList1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(5).Label = "구분"
        Me.sprList1_Sheet1.Columns.Get(5).Tag = "구분"
        Me.sprList1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(5).Width = 50.0!
        Me.sprList1_Sheet1.Columns.Get(6).CellType = TextCellType20
        Me.sprList1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(6).Label = "검진업체코드"
        Me.sprList1_Sheet1.Columns.Get(6).Locked = True
        Me.sprList1_Sheet1.Columns.Get(6).Tag = "검진업체코드"
        Me.sprList1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(6).Width = 100.0!
        Me.sprList1_Sheet1.Columns.Get(7).CellType = TextCellType21
        Me.sprList1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(7).Label = "순번"
        Me.sprList1_Sheet1.Columns.Get(7).Locked = True
        Me.sprList1_Sheet1.Columns.Get(7).Tag = "순번"
        Me.sprList1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(7).Width = 50.0!
        Me.sprList1_Sheet1.Columns.Get(8).CellType = TextCellType22
        Me.sprList1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(8).Label = "묶음코드"
        Me.sprList1_Sheet1.Columns.Get(8).Locked = True
        Me.sprList1_Sheet1.Columns.Get(8).Tag = "묶음코드2"
        Me.sprList1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprList1_Sheet1.Columns.Get(9).CellType = TextCellType23
        Me.sprList1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(9).Label = "묶음명칭"
        Me.sprList1_Sheet1.Columns.Get(9).Locked = True
        Me.sprList1_Sheet1.Columns.Get(9).Tag = "묶음명칭2"
        Me.sprList1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(9).Width = 120.0!
        Me.sprList1_Sheet1.Columns.Get(10).CellType = TextCellType24
        Me.sprList1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(10).Label = "저장여부"
        Me.sprList1_Sheet1.Columns.Get(10).Locked = True
        Me.sprList1_Sheet1.Columns.Get(10).Tag = "저장여부"
        Me.sprList1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprList1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprList1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tabiExam묶음코드
        '
        Me.tabiExam묶음코드.AttachedControl = Me.TabControlPanel5
        Me.tabiExam묶음코드.Name = "tabiExam묶음코드"
        Me.tabiExam묶음코드.Text = "묶음코드"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.sprList0)
        Me.TabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(696, 530)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = 90
        Me.TabControlPanel4.TabIndex = 9
        Me.TabControlPanel4.TabItem = Me.tabiExam단일코드
        '
        'sprList0
        '
        Me.sprList0.AccessibleDescription = "sprList0, Sheet1, Row 0, Column 0, "
        Me.sprList0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList0.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.sprList0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList0.HorizontalScrollBar.Renderer = FlatScrollBarRenderer11
        Me.sprList0.HorizontalScrollBar.TabIndex = 23
        Me.sprList0.Location = New System.Drawing.Point(1, 1)
        Me.sprList0.Name = "sprList0"
        Me.sprList0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList0_Sheet1})
        Me.sprList0.Size = New System.Drawing.Size(694, 528)
        Me.sprList0.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList0.TabIndex = 0
        Me.sprList0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList0.VerticalScrollBar.Renderer = FlatScrollBarRenderer12
        Me.sprList0.VerticalScrollBar.TabIndex = 24
        '
        'sprList0_Sheet1
        '
        Me.sprList0_Sheet1.Reset()
        Me.sprList0_Sheet1.SheetName = "Sheet1"
        Me.sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList0_Sheet1.ColumnCount = 11
        Me.sprList0_Sheet1.RowCount = 1
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병원코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "전산코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "코드명칭"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "서브코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "서브코드명칭"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "검진업체코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "순번"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전산코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "코드명칭"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "저장여부"
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.Columns.Get(0).CellType = TextCellType25
        Me.sprList0_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(0).Label = "병원코드"
        Me.sprList0_Sheet1.Columns.Get(0).Locked = True
        Me.sprList0_Sheet1.Columns.Get(0).Tag = "병원코드"
        Me.sprList0_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(0).Width = 70.0!
        Me.sprList0_Sheet1.Columns.Get(1).CellType = TextCellType26
        Me.sprList0_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(1).Label = "전산코드"
        Me.sprList0_Sheet1.Columns.Get(1).Locked = True
        Me.sprList0_Sheet1.Columns.Get(1).Tag = "전산코드"
        Me.sprList0_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprList0_Sheet1.Columns.Get(2).CellType = TextCellType27
        Me.sprList0_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(2).Label = "코드명칭"
        Me.sprList0_Sheet1.Columns.Get(2).Locked = True
        Me.sprList0_Sheet1.Columns.Get(2).Tag = "코드명칭"
        Me.sprList0_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprList0_Sheet1.Columns.Get(3).CellType = TextCellType28
        Me.sprList0_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(3).Label = "서브코드"
        Me.sprList0_Sheet1.Columns.Get(3).Locked = True
        Me.sprList0_Sheet1.Columns.Get(3).Tag = "서브코드"
        Me.sprList0_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprList0_Sheet1.Columns.Get(4).CellType = TextCellType29
        Me.sprList0_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(4).Label = "서브코드명칭"
        Me.sprList0_Sheet1.Columns.Get(4).Locked = True
        Me.sprList0_Sheet1.Columns.Get(4).Tag = "서브코드명칭"
        Me.sprList0_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(4).Width = 120.0!
        Me.sprList0_Sheet1.Columns.Get(5).CellType = TextCellType30
        Me.sprList0_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(5).Label = "검진업체코드"
        Me.sprList0_Sheet1.Columns.Get(5).Locked = True
        Me.sprList0_Sheet1.Columns.Get(5).Tag = "검진업체코드"
        Me.sprList0_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(5).Width = 100.0!
        Me.sprList0_Sheet1.Columns.Get(6).CellType = TextCellType31
        Me.sprList0_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(6).Label = "순번"
        Me.sprList0_Sheet1.Columns.Get(6).Locked = True
        Me.sprList0_Sheet1.Columns.Get(6).Tag = "순번"
        Me.sprList0_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(6).Width = 50.0!
        Me.sprList0_Sheet1.Columns.Get(7).CellType = TextCellType32
        Me.sprList0_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(7).Label = "코드"
        Me.sprList0_Sheet1.Columns.Get(7).Locked = True
        Me.sprList0_Sheet1.Columns.Get(7).Tag = "코드"
        Me.sprList0_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprList0_Sheet1.Columns.Get(8).CellType = TextCellType33
        Me.sprList0_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(8).Label = "전산코드"
        Me.sprList0_Sheet1.Columns.Get(8).Locked = True
        Me.sprList0_Sheet1.Columns.Get(8).Tag = "전산코드2"
        Me.sprList0_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprList0_Sheet1.Columns.Get(9).CellType = TextCellType34
        Me.sprList0_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(9).Label = "코드명칭"
        Me.sprList0_Sheet1.Columns.Get(9).Locked = True
        Me.sprList0_Sheet1.Columns.Get(9).Tag = "코드명칭2"
        Me.sprList0_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprList0_Sheet1.Columns.Get(10).CellType = TextCellType35
        Me.sprList0_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(10).Label = "저장여부"
        Me.sprList0_Sheet1.Columns.Get(10).Locked = True
        Me.sprList0_Sheet1.Columns.Get(10).Tag = "저장여부"
        Me.sprList0_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprList0_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprList0_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tabiExam단일코드
        '
        Me.tabiExam단일코드.AttachedControl = Me.TabControlPanel4
        Me.tabiExam단일코드.Name = "tabiExam단일코드"
        Me.tabiExam단일코드.Text = "단일코드"
        '
        'frmExamCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 592)
        Me.Controls.Add(Me.tabExam)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.tabCode)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExamCode"
        Me.Text = "검진 코드 맵핑"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.tabCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCode.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        CType(Me.sprYs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprYs_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControlPanel3.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.sprMc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMc_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSubCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSubCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.tabExam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExam.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel4.ResumeLayout(False)
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
