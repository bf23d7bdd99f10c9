Partial Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer5 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer7 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources_kicho As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExamInterface))
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim txtC2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim txtC11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.MetroTileItem1 = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.MetroTileItem3 = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.MetroTileItem2 = New DevComponents.DotNetBar.Metro.MetroTileItem()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnClick = New DevComponents.DotNetBar.ButtonX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.chkNotSend = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ExamDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.cmdExamSetup = New DevComponents.DotNetBar.ButtonX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprKicho = New FarPoint.Win.Spread.FpSpread()
        Me.sprKicho_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabi인적검진정보 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.SupportResultSpread = New FarPoint.Win.Spread.FpSpread()
        Me.sprJiwon_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabi지원실결과 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.ExamDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.sprKicho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKicho_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.SupportResultSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJiwon_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EnhancedRowHeaderRenderer4
        '
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer4"
        EnhancedRowHeaderRenderer4.PictureZoomEffect = False
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer4.ZoomFactor = 1.0!
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.PictureZoomEffect = False
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer2.ZoomFactor = 1.0!
        '
        'MetroTileItem1
        '
        Me.MetroTileItem1.ImageTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTileItem1.Name = "MetroTileItem1"
        Me.MetroTileItem1.Symbol = ChrW(&HF00B)
        Me.MetroTileItem1.SymbolColor = System.Drawing.Color.Empty
        Me.MetroTileItem1.SymbolSize = 26.0!
        Me.MetroTileItem1.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Orange
        Me.MetroTileItem1.TileSize = New System.Drawing.Size(120, 70)
        Me.MetroTileItem1.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MetroTileItem1.TitleText = "브레인변환(ASP)"
        Me.MetroTileItem1.TitleTextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'MetroTileItem3
        '
        Me.MetroTileItem3.Name = "MetroTileItem3"
        Me.MetroTileItem3.SymbolColor = System.Drawing.Color.Empty
        Me.MetroTileItem3.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.LightGreen
        Me.MetroTileItem3.TileSize = New System.Drawing.Size(120, 70)
        Me.MetroTileItem3.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'MetroTileItem2
        '
        Me.MetroTileItem2.ImageTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.MetroTileItem2.Name = "MetroTileItem2"
        Me.MetroTileItem2.Symbol = ChrW(&HF009)
        Me.MetroTileItem2.SymbolColor = System.Drawing.Color.Empty
        Me.MetroTileItem2.SymbolSize = 26.0!
        Me.MetroTileItem2.TileColor = DevComponents.DotNetBar.Metro.eMetroTileColor.Green
        Me.MetroTileItem2.TileSize = New System.Drawing.Size(110, 60)
        Me.MetroTileItem2.TileStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MetroTileItem2.TitleText = "네오(SENSE)"
        Me.MetroTileItem2.TitleTextAlignment = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.btnClick)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.chkNotSend)
        Me.pnlTop.Controls.Add(Me.ExamDatePicker)
        Me.pnlTop.Controls.Add(Me.cmdExamSetup)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.cmdExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1161, 42)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.Style.MarginLeft = 5
        Me.pnlTop.TabIndex = 23
        '
        'btnClick
        '
        Me.btnClick.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClick.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnClick.Location = New System.Drawing.Point(391, 3)
        Me.btnClick.Name = "btnClick"
        Me.btnClick.Size = New System.Drawing.Size(110, 36)
        Me.btnClick.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnClick.Symbol = ChrW(&HF01A)
        Me.btnClick.TabIndex = 12
        Me.btnClick.Text = "클릭으로" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "가져오기"
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnSearch.Location = New System.Drawing.Point(314, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 36)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSearch.Symbol = ChrW(&HF01D)
        Me.btnSearch.TabIndex = 11
        Me.btnSearch.Text = "조회"
        '
        'chkNotSend
        '
        Me.chkNotSend.AutoSize = True
        Me.chkNotSend.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotSend.Checked = True
        Me.chkNotSend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNotSend.CheckValue = "Y"
        Me.chkNotSend.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotSend.Location = New System.Drawing.Point(209, 12)
        Me.chkNotSend.Name = "chkNotSend"
        Me.chkNotSend.Size = New System.Drawing.Size(99, 19)
        Me.chkNotSend.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkNotSend.TabIndex = 10
        Me.chkNotSend.Text = "미전송 조회"
        Me.chkNotSend.TextColor = System.Drawing.Color.Black
        '
        'ExamDatePicker
        '
        Me.ExamDatePicker.AllowEmptyState = False
        Me.ExamDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ExamDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExamDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ExamDatePicker.ButtonDropDown.Visible = True
        Me.ExamDatePicker.IsPopupCalendarOpen = False
        Me.ExamDatePicker.Location = New System.Drawing.Point(81, 11)
        Me.ExamDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExamDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ExamDatePicker.MonthCalendar.ClearButtonVisible = True
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ExamDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExamDatePicker.MonthCalendar.DisplayMonth = New Date(2020, 10, 1, 0, 0, 0, 0)
        Me.ExamDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExamDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ExamDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExamDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExamDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.ExamDatePicker.Name = "dtpYmd"
        Me.ExamDatePicker.Size = New System.Drawing.Size(122, 21)
        Me.ExamDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExamDatePicker.TabIndex = 1
        Me.ExamDatePicker.Value = New Date(2020, 10, 30, 16, 15, 51, 45)
        '
        'cmdExamSetup
        '
        Me.cmdExamSetup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExamSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExamSetup.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdExamSetup.Location = New System.Drawing.Point(992, 3)
        Me.cmdExamSetup.Name = "cmdExamSetup"
        Me.cmdExamSetup.Size = New System.Drawing.Size(90, 36)
        Me.cmdExamSetup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExamSetup.Symbol = ChrW(&HF013)
        Me.cmdExamSetup.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdExamSetup.SymbolSize = 16.0!
        Me.cmdExamSetup.TabIndex = 9
        Me.cmdExamSetup.Tag = "1"
        Me.cmdExamSetup.Text = "연동설정"
        Me.cmdExamSetup.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "검진일자"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdExit.Location = New System.Drawing.Point(1083, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(75, 36)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 16.0!
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Tag = "1"
        Me.cmdExit.Text = "종료"
        Me.cmdExit.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.Transparent
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 42)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1161, 631)
        Me.TabControl1.TabIndex = 37
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.SingleLineFit
        Me.TabControl1.Tabs.Add(Me.tabi인적검진정보)
        Me.TabControl1.Tabs.Add(Me.tabi지원실결과)
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.sprKicho)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1161, 605)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.tabi인적검진정보
        '
        'sprKicho
        '
        Me.sprKicho.AccessibleDescription = "sprKicho, Sheet1, Row 0, Column 0, "
        Me.sprKicho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprKicho.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprKicho.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKicho.HorizontalScrollBar.Name = ""
        Me.sprKicho.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer5
        Me.sprKicho.HorizontalScrollBar.TabIndex = 13
        Me.sprKicho.Location = New System.Drawing.Point(1, 1)
        Me.sprKicho.Name = "sprKicho"
        Me.sprKicho.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKicho_Sheet1})
        Me.sprKicho.Size = New System.Drawing.Size(1159, 603)
        Me.sprKicho.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprKicho.TabIndex = 4
        Me.sprKicho.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKicho.VerticalScrollBar.Name = ""
        Me.sprKicho.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer7
        Me.sprKicho.VerticalScrollBar.TabIndex = 14
        '
        'sprKicho_Sheet1
        '
        Me.sprKicho_Sheet1.Reset()
        Me.sprKicho_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprKicho_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprKicho_Sheet1.ColumnCount = 14
        Me.sprKicho_Sheet1.ColumnHeader.RowCount = 2
        Me.sprKicho_Sheet1.RowCount = 1
        Me.sprKicho_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprKicho_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKicho_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprKicho_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수일자"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "일련번호"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차트번호"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "성명"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "주민번호"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "전송"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "전송일시"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전화번호"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "휴대폰번호"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "접수시간"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "접수유형"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "주소"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "검사코드"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "일투"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "D"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "DelFlag"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "Auto"
        Me.sprKicho_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "유형"
        Me.sprKicho_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprKicho_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        CheckBoxCellType1.Picture.[False] = CType(resources_kicho.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType1.Picture.FalseDisabled = CType(resources_kicho.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        CheckBoxCellType1.Picture.FalsePressed = CType(resources_kicho.GetObject("resource.FalsePressed"), System.Drawing.Image)
        CheckBoxCellType1.Picture.[True] = CType(resources_kicho.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType1.Picture.TrueDisabled = CType(resources_kicho.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        CheckBoxCellType1.Picture.TruePressed = CType(resources_kicho.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprKicho_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprKicho_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprKicho_Sheet1.Columns.Get(0).Width = 20.0!
        Me.sprKicho_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(1).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(1).Tag = "접수일자"
        Me.sprKicho_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprKicho_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(2).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(2).Tag = "일련번호"
        Me.sprKicho_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(3).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(3).Tag = "차트번호"
        Me.sprKicho_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(4).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(4).Tag = "성명"
        Me.sprKicho_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprKicho_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(5).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(5).Tag = "주민번호"
        Me.sprKicho_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(5).Width = 100.0!
        Me.sprKicho_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(6).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(6).Tag = "전송"
        Me.sprKicho_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(6).Width = 32.0!
        Me.sprKicho_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(7).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(7).Tag = "전송일시"
        Me.sprKicho_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(7).Width = 120.0!
        Me.sprKicho_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(8).Label = "검사코드"
        Me.sprKicho_Sheet1.Columns.Get(8).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(8).Tag = "검사코드"
        Me.sprKicho_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprKicho_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(9).Label = "일투"
        Me.sprKicho_Sheet1.Columns.Get(9).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(9).Tag = "일투"
        Me.sprKicho_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprKicho_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(10).Label = "D"
        Me.sprKicho_Sheet1.Columns.Get(10).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(10).Tag = "D"
        Me.sprKicho_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(11).Label = "DelFlag"
        Me.sprKicho_Sheet1.Columns.Get(11).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(11).Tag = "DelFlag"
        Me.sprKicho_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(11).Width = 100.0!
        Me.sprKicho_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(12).Label = "Auto"
        Me.sprKicho_Sheet1.Columns.Get(12).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(12).Tag = "Auto"
        Me.sprKicho_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(12).Width = 100.0!
        Me.sprKicho_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.Columns.Get(13).Label = "유형"
        Me.sprKicho_Sheet1.Columns.Get(13).Locked = True
        Me.sprKicho_Sheet1.Columns.Get(13).Tag = "유형"
        Me.sprKicho_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprKicho_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer4
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKicho_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprKicho_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprKicho_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprKicho_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprKicho_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKicho_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKicho_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprKicho_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprKicho_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKicho_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tabi인적검진정보
        '
        Me.tabi인적검진정보.AttachedControl = Me.TabControlPanel1
        Me.tabi인적검진정보.Name = "tabi인적검진정보"
        Me.tabi인적검진정보.Text = "인적/검진 정보"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.SupportResultSpread)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1161, 605)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.tabi지원실결과
        '
        'SupportResultSpread
        '
        Me.SupportResultSpread.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.SupportResultSpread.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SupportResultSpread.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.SupportResultSpread.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.SupportResultSpread.HorizontalScrollBar.Name = ""
        Me.SupportResultSpread.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer4
        Me.SupportResultSpread.HorizontalScrollBar.TabIndex = 8
        Me.SupportResultSpread.Location = New System.Drawing.Point(1, 1)
        Me.SupportResultSpread.Name = "sprJiwon"
        Me.SupportResultSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJiwon_Sheet1})
        Me.SupportResultSpread.Size = New System.Drawing.Size(1159, 603)
        Me.SupportResultSpread.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.SupportResultSpread.TabIndex = 0
        Me.SupportResultSpread.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.SupportResultSpread.VerticalScrollBar.Name = ""
        Me.SupportResultSpread.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.SupportResultSpread.VerticalScrollBar.TabIndex = 9
        '
        'sprJiwon_Sheet1
        '
        Me.sprJiwon_Sheet1.Reset()
        Me.sprJiwon_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJiwon_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJiwon_Sheet1.ColumnCount = 10
        Me.sprJiwon_Sheet1.RowCount = 1
        Me.sprJiwon_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJiwon_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJiwon_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "일련번호"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "성명"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "주민번호"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "전송"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "약수가코드"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "서브코드"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "DelFlg"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전송일시"
        Me.sprJiwon_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Auto"
        Me.sprJiwon_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJiwon_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.Columns.Get(0).CellType = txtC2
        Me.sprJiwon_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(0).Label = "일련번호"
        Me.sprJiwon_Sheet1.Columns.Get(0).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(0).Tag = "일련번호"
        Me.sprJiwon_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprJiwon_Sheet1.Columns.Get(1).CellType = txtC3
        Me.sprJiwon_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprJiwon_Sheet1.Columns.Get(1).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprJiwon_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprJiwon_Sheet1.Columns.Get(2).CellType = txtC4
        Me.sprJiwon_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJiwon_Sheet1.Columns.Get(2).Label = "성명"
        Me.sprJiwon_Sheet1.Columns.Get(2).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(2).Tag = "성명"
        Me.sprJiwon_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprJiwon_Sheet1.Columns.Get(3).CellType = txtC5
        Me.sprJiwon_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJiwon_Sheet1.Columns.Get(3).Label = "주민번호"
        Me.sprJiwon_Sheet1.Columns.Get(3).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(3).Tag = "주민번호"
        Me.sprJiwon_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(3).Width = 100.0!
        Me.sprJiwon_Sheet1.Columns.Get(4).CellType = txtC6
        Me.sprJiwon_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(4).Label = "전송"
        Me.sprJiwon_Sheet1.Columns.Get(4).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(4).Tag = "전송"
        Me.sprJiwon_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(4).Width = 50.0!
        Me.sprJiwon_Sheet1.Columns.Get(5).CellType = txtC7
        Me.sprJiwon_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJiwon_Sheet1.Columns.Get(5).Label = "약수가코드"
        Me.sprJiwon_Sheet1.Columns.Get(5).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(5).Tag = "약수가코드"
        Me.sprJiwon_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(5).Width = 100.0!
        Me.sprJiwon_Sheet1.Columns.Get(6).CellType = txtC8
        Me.sprJiwon_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJiwon_Sheet1.Columns.Get(6).Label = "서브코드"
        Me.sprJiwon_Sheet1.Columns.Get(6).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(6).Tag = "서브코드"
        Me.sprJiwon_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprJiwon_Sheet1.Columns.Get(7).CellType = txtC9
        Me.sprJiwon_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(7).Label = "DelFlg"
        Me.sprJiwon_Sheet1.Columns.Get(7).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(7).Tag = "DelFlg"
        Me.sprJiwon_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(7).Width = 65.0!
        Me.sprJiwon_Sheet1.Columns.Get(8).CellType = txtC10
        Me.sprJiwon_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(8).Label = "전송일시"
        Me.sprJiwon_Sheet1.Columns.Get(8).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(8).Tag = "전송일시"
        Me.sprJiwon_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.Columns.Get(8).Width = 110.0!
        Me.sprJiwon_Sheet1.Columns.Get(9).CellType = txtC11
        Me.sprJiwon_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprJiwon_Sheet1.Columns.Get(9).Label = "Auto"
        Me.sprJiwon_Sheet1.Columns.Get(9).Locked = True
        Me.sprJiwon_Sheet1.Columns.Get(9).Tag = "Auto"
        Me.sprJiwon_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJiwon_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer2
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJiwon_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJiwon_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJiwon_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJiwon_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJiwon_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJiwon_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprJiwon_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJiwon_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJiwon_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tabi지원실결과
        '
        Me.tabi지원실결과.AttachedControl = Me.TabControlPanel2
        Me.tabi지원실결과.Name = "tabi지원실결과"
        Me.tabi지원실결과.Text = "지원실 결과"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmExamInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1161, 673)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources_kicho.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExamInterface"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "검진 연동 관리"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.ExamDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        CType(Me.sprKicho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKicho_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.SupportResultSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJiwon_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
