<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExamInterfaceType2
     Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FocusIndicatorRenderer1 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExamInterfaceType2))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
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
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnMapping = New DevComponents.DotNetBar.ButtonX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnSend = New DevComponents.DotNetBar.ButtonX()
        Me.btnExamSetup = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gb처리방법 = New System.Windows.Forms.GroupBox()
        Me.opt전체 = New System.Windows.Forms.RadioButton()
        Me.opt완료 = New System.Windows.Forms.RadioButton()
        Me.opt미완료 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.opt수동전송 = New System.Windows.Forms.RadioButton()
        Me.opt자동전송 = New System.Windows.Forms.RadioButton()
        Me.tabExam = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList0 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabi검진대상자조회 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.tabi검사결과조회 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb처리방법.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tabExam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExam.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.pnlTop.Controls.Add(Me.btnMapping)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnSend)
        Me.pnlTop.Controls.Add(Me.btnExamSetup)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1063, 42)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.Style.MarginLeft = 5
        Me.pnlTop.TabIndex = 27
        Me.pnlTop.Text = "검진연동관리(EMR->검진)"
        '
        'btnMapping
        '
        Me.btnMapping.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMapping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMapping.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btnMapping.Location = New System.Drawing.Point(893, 3)
        Me.btnMapping.Name = "btnMapping"
        Me.btnMapping.Size = New System.Drawing.Size(90, 36)
        Me.btnMapping.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnMapping.Symbol = ChrW(&HF0F6)
        Me.btnMapping.SymbolColor = System.Drawing.Color.SlateGray
        Me.btnMapping.SymbolSize = 16.0!
        Me.btnMapping.TabIndex = 13
        Me.btnMapping.Tag = "1"
        Me.btnMapping.Text = "코드맵핑"
        Me.btnMapping.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btnSearch.Location = New System.Drawing.Point(647, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 36)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSearch.Symbol = ChrW(&HF006)
        Me.btnSearch.SymbolColor = System.Drawing.Color.DarkGoldenrod
        Me.btnSearch.TabIndex = 12
        Me.btnSearch.Text = "조회"
        '
        'btnSend
        '
        Me.btnSend.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btnSend.Location = New System.Drawing.Point(724, 3)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 36)
        Me.btnSend.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSend.Symbol = ChrW(&HF01D)
        Me.btnSend.TabIndex = 11
        Me.btnSend.Text = "전송"
        '
        'btnExamSetup
        '
        Me.btnExamSetup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExamSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExamSetup.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btnExamSetup.Location = New System.Drawing.Point(801, 3)
        Me.btnExamSetup.Name = "btnExamSetup"
        Me.btnExamSetup.Size = New System.Drawing.Size(90, 36)
        Me.btnExamSetup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnExamSetup.Symbol = ChrW(&HF013)
        Me.btnExamSetup.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.btnExamSetup.SymbolSize = 16.0!
        Me.btnExamSetup.TabIndex = 9
        Me.btnExamSetup.Tag = "1"
        Me.btnExamSetup.Text = "연동설정"
        Me.btnExamSetup.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btnExit.Location = New System.Drawing.Point(985, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 36)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 16.0!
        Me.btnExit.TabIndex = 8
        Me.btnExit.Tag = "1"
        Me.btnExit.Text = "종료"
        Me.btnExit.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtpEymd)
        Me.Panel1.Controls.Add(Me.dtpSymd)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.gb처리방법)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1063, 44)
        Me.Panel1.TabIndex = 28
        '
        'dtpEymd
        '
        Me.dtpEymd.AllowEmptyState = False
        Me.dtpEymd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(838, 12)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2020, 10, 1, 0, 0, 0, 0)
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(122, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.dtpEymd.TabIndex = 4
        Me.dtpEymd.Value = New Date(2020, 10, 30, 16, 15, 51, 45)
        '
        'dtpSymd
        '
        Me.dtpSymd.AllowEmptyState = False
        Me.dtpSymd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.dtpSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSymd.ButtonDropDown.Visible = True
        Me.dtpSymd.IsPopupCalendarOpen = False
        Me.dtpSymd.Location = New System.Drawing.Point(713, 12)
        '
        '
        '
        Me.dtpSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.DisplayMonth = New Date(2020, 10, 1, 0, 0, 0, 0)
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(122, 21)
        Me.dtpSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.dtpSymd.TabIndex = 3
        Me.dtpSymd.Value = New Date(2020, 10, 30, 16, 15, 51, 45)
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(644, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "조회기간"
        '
        'gb처리방법
        '
        Me.gb처리방법.Controls.Add(Me.opt전체)
        Me.gb처리방법.Controls.Add(Me.opt완료)
        Me.gb처리방법.Controls.Add(Me.opt미완료)
        Me.gb처리방법.Location = New System.Drawing.Point(205, 3)
        Me.gb처리방법.Name = "gb처리방법"
        Me.gb처리방법.Size = New System.Drawing.Size(210, 38)
        Me.gb처리방법.TabIndex = 1
        Me.gb처리방법.TabStop = False
        Me.gb처리방법.Text = "처리방법"
        '
        'opt전체
        '
        Me.opt전체.AutoSize = True
        Me.opt전체.Location = New System.Drawing.Point(157, 16)
        Me.opt전체.Name = "opt전체"
        Me.opt전체.Size = New System.Drawing.Size(47, 16)
        Me.opt전체.TabIndex = 2
        Me.opt전체.Text = "전체"
        Me.opt전체.UseVisualStyleBackColor = True
        '
        'opt완료
        '
        Me.opt완료.AutoSize = True
        Me.opt완료.Location = New System.Drawing.Point(104, 16)
        Me.opt완료.Name = "opt완료"
        Me.opt완료.Size = New System.Drawing.Size(47, 16)
        Me.opt완료.TabIndex = 1
        Me.opt완료.Text = "완료"
        Me.opt완료.UseVisualStyleBackColor = True
        '
        'opt미완료
        '
        Me.opt미완료.AutoSize = True
        Me.opt미완료.Checked = True
        Me.opt미완료.Location = New System.Drawing.Point(39, 16)
        Me.opt미완료.Name = "opt미완료"
        Me.opt미완료.Size = New System.Drawing.Size(59, 16)
        Me.opt미완료.TabIndex = 0
        Me.opt미완료.TabStop = True
        Me.opt미완료.Text = "미완료"
        Me.opt미완료.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.opt수동전송)
        Me.GroupBox1.Controls.Add(Me.opt자동전송)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 38)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "처리방법"
        '
        'opt수동전송
        '
        Me.opt수동전송.AutoSize = True
        Me.opt수동전송.Location = New System.Drawing.Point(116, 16)
        Me.opt수동전송.Name = "opt수동전송"
        Me.opt수동전송.Size = New System.Drawing.Size(71, 16)
        Me.opt수동전송.TabIndex = 1
        Me.opt수동전송.Text = "수동전송"
        Me.opt수동전송.UseVisualStyleBackColor = True
        '
        'opt자동전송
        '
        Me.opt자동전송.AutoSize = True
        Me.opt자동전송.Checked = True
        Me.opt자동전송.Location = New System.Drawing.Point(39, 16)
        Me.opt자동전송.Name = "opt자동전송"
        Me.opt자동전송.Size = New System.Drawing.Size(71, 16)
        Me.opt자동전송.TabIndex = 0
        Me.opt자동전송.TabStop = True
        Me.opt자동전송.Text = "자동전송"
        Me.opt자동전송.UseVisualStyleBackColor = True
        '
        'tabExam
        '
        Me.tabExam.BackColor = System.Drawing.Color.White
        Me.tabExam.CanReorderTabs = True
        Me.tabExam.Controls.Add(Me.TabControlPanel1)
        Me.tabExam.Controls.Add(Me.TabControlPanel2)
        Me.tabExam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabExam.Location = New System.Drawing.Point(0, 86)
        Me.tabExam.Name = "tabExam"
        Me.tabExam.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabExam.SelectedTabIndex = 0
        Me.tabExam.Size = New System.Drawing.Size(1063, 604)
        Me.tabExam.TabIndex = 29
        Me.tabExam.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tabExam.Tabs.Add(Me.tabi검진대상자조회)
        Me.tabExam.Tabs.Add(Me.tabi검사결과조회)
        Me.tabExam.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.sprList0)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1063, 578)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.tabi검진대상자조회
        '
        'sprList0
        '
        Me.sprList0.AccessibleDescription = "sprList0, Sheet1, Row 0, Column 0, "
        Me.sprList0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList0.FocusRenderer = FocusIndicatorRenderer1
        Me.sprList0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList0.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList0.HorizontalScrollBar.TabIndex = 32
        Me.sprList0.Location = New System.Drawing.Point(1, 1)
        Me.sprList0.Name = "sprList0"
        Me.sprList0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList0_Sheet1})
        Me.sprList0.Size = New System.Drawing.Size(1061, 576)
        Me.sprList0.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList0.TabIndex = 0
        Me.sprList0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList0.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprList0.VerticalScrollBar.TabIndex = 33
        '
        'sprList0_Sheet1
        '
        Me.sprList0_Sheet1.Reset()
        Me.sprList0_Sheet1.SheetName = "Sheet1"
        Me.sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList0_Sheet1.ColumnCount = 30
        Me.sprList0_Sheet1.RowCount = 1
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수일자"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차트번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "수진자명"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "주민번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "우편번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "상세주소"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전화번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "접수시간"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "검진유형"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "참고사항"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "e-Mail"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "휴대전화"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "보험코드"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "사업장기호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "증번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "피보험자성명"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "피보험자주민번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "관계"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "취득일"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "종료일"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "사업장명칭"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "수정일시"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "사용자"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "1차검진일자"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "전송여부"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "전송일시"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "삭제여부"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "진료실"
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        CheckBoxCellType2.Picture.False = CType(resources.GetObject("resource.False"), System.Drawing.Image)
        CheckBoxCellType2.Picture.FalseDisabled = CType(resources.GetObject("resource.FalseDisabled"), System.Drawing.Image)
        CheckBoxCellType2.Picture.FalsePressed = CType(resources.GetObject("resource.FalsePressed"), System.Drawing.Image)
        CheckBoxCellType2.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        CheckBoxCellType2.Picture.TrueDisabled = CType(resources.GetObject("resource.TrueDisabled"), System.Drawing.Image)
        CheckBoxCellType2.Picture.TruePressed = CType(resources.GetObject("resource.TruePressed"), System.Drawing.Image)
        Me.sprList0_Sheet1.Columns.Get(0).CellType = CheckBoxCellType2
        Me.sprList0_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(0).Label = "C"
        Me.sprList0_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprList0_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(0).Width = 20.0!
        TextCellType1.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprList0_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(1).Label = "접수일자"
        Me.sprList0_Sheet1.Columns.Get(1).Tag = "접수일자"
        Me.sprList0_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(1).Width = 0.0!
        TextCellType2.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprList0_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(2).Label = "접수번호"
        Me.sprList0_Sheet1.Columns.Get(2).Tag = "접수번호"
        Me.sprList0_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(2).Width = 0.0!
        TextCellType3.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprList0_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(3).Label = "차트번호"
        Me.sprList0_Sheet1.Columns.Get(3).Tag = "차트번호"
        Me.sprList0_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(3).Width = 70.0!
        TextCellType4.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprList0_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(4).Label = "수진자명"
        Me.sprList0_Sheet1.Columns.Get(4).Tag = "수진자명"
        Me.sprList0_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(4).Width = 70.0!
        TextCellType5.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprList0_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(5).Label = "주민번호"
        Me.sprList0_Sheet1.Columns.Get(5).Tag = "주민번호"
        Me.sprList0_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(5).Width = 100.0!
        TextCellType6.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprList0_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(6).Label = "우편번호"
        Me.sprList0_Sheet1.Columns.Get(6).Tag = "우편번호"
        Me.sprList0_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType7.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprList0_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(7).Label = "상세주소"
        Me.sprList0_Sheet1.Columns.Get(7).Tag = "상세주소"
        Me.sprList0_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(7).Width = 172.0!
        TextCellType8.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprList0_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(8).Label = "전화번호"
        Me.sprList0_Sheet1.Columns.Get(8).Tag = "전화번호"
        Me.sprList0_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(8).Width = 100.0!
        TextCellType9.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprList0_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(9).Label = "접수시간"
        Me.sprList0_Sheet1.Columns.Get(9).Tag = "접수시간"
        Me.sprList0_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(9).Width = 70.0!
        TextCellType10.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprList0_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(10).Label = "검진유형"
        Me.sprList0_Sheet1.Columns.Get(10).Tag = "검진유형"
        Me.sprList0_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(10).Width = 70.0!
        TextCellType11.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprList0_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(11).Label = "참고사항"
        Me.sprList0_Sheet1.Columns.Get(11).Tag = "참고사항"
        Me.sprList0_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(11).Width = 140.0!
        TextCellType12.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprList0_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(12).Label = "e-Mail"
        Me.sprList0_Sheet1.Columns.Get(12).Tag = "e-Mail"
        Me.sprList0_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(12).Width = 100.0!
        TextCellType13.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprList0_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(13).Label = "휴대전화"
        Me.sprList0_Sheet1.Columns.Get(13).Tag = "휴대전화"
        Me.sprList0_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(13).Width = 100.0!
        TextCellType14.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(14).CellType = TextCellType14
        Me.sprList0_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(14).Label = "보험코드"
        Me.sprList0_Sheet1.Columns.Get(14).Tag = "보험코드"
        Me.sprList0_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(14).Width = 90.0!
        TextCellType15.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(15).CellType = TextCellType15
        Me.sprList0_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(15).Label = "사업장기호"
        Me.sprList0_Sheet1.Columns.Get(15).Tag = "사업장기호"
        Me.sprList0_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(15).Width = 90.0!
        TextCellType16.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(16).CellType = TextCellType16
        Me.sprList0_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(16).Label = "증번호"
        Me.sprList0_Sheet1.Columns.Get(16).Tag = "증번호"
        Me.sprList0_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(16).Width = 90.0!
        TextCellType17.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(17).CellType = TextCellType17
        Me.sprList0_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(17).Label = "피보험자성명"
        Me.sprList0_Sheet1.Columns.Get(17).Tag = "피보험자성명"
        Me.sprList0_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(17).Width = 85.0!
        TextCellType18.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(18).CellType = TextCellType18
        Me.sprList0_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(18).Label = "피보험자주민번호"
        Me.sprList0_Sheet1.Columns.Get(18).Tag = "피보험자주민번호"
        Me.sprList0_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(18).Width = 110.0!
        TextCellType19.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(19).CellType = TextCellType19
        Me.sprList0_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(19).Label = "관계"
        Me.sprList0_Sheet1.Columns.Get(19).Tag = "관계"
        Me.sprList0_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(19).Width = 50.0!
        TextCellType20.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(20).CellType = TextCellType20
        Me.sprList0_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(20).Label = "취득일"
        Me.sprList0_Sheet1.Columns.Get(20).Tag = "취득일"
        Me.sprList0_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(20).Width = 75.0!
        TextCellType21.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(21).CellType = TextCellType21
        Me.sprList0_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(21).Label = "종료일"
        Me.sprList0_Sheet1.Columns.Get(21).Tag = "종료일"
        Me.sprList0_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(21).Width = 75.0!
        TextCellType22.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(22).CellType = TextCellType22
        Me.sprList0_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(22).Label = "사업장명칭"
        Me.sprList0_Sheet1.Columns.Get(22).Tag = "사업장명칭"
        Me.sprList0_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(22).Width = 100.0!
        TextCellType23.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(23).CellType = TextCellType23
        Me.sprList0_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(23).Label = "수정일시"
        Me.sprList0_Sheet1.Columns.Get(23).Tag = "수정일시"
        Me.sprList0_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(23).Width = 120.0!
        TextCellType24.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(24).CellType = TextCellType24
        Me.sprList0_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(24).Label = "사용자"
        Me.sprList0_Sheet1.Columns.Get(24).Tag = "사용자"
        Me.sprList0_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType25.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(25).CellType = TextCellType25
        Me.sprList0_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(25).Label = "1차검진일자"
        Me.sprList0_Sheet1.Columns.Get(25).Tag = "1차검진일자"
        Me.sprList0_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(25).Width = 80.0!
        TextCellType26.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(26).CellType = TextCellType26
        Me.sprList0_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(26).Label = "전송여부"
        Me.sprList0_Sheet1.Columns.Get(26).Tag = "전송여부"
        Me.sprList0_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType27.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(27).CellType = TextCellType27
        Me.sprList0_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(27).Label = "전송일시"
        Me.sprList0_Sheet1.Columns.Get(27).Tag = "전송일시"
        Me.sprList0_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(27).Width = 120.0!
        TextCellType28.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(28).CellType = TextCellType28
        Me.sprList0_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(28).Label = "삭제여부"
        Me.sprList0_Sheet1.Columns.Get(28).Tag = "삭제여부"
        Me.sprList0_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType29.ReadOnly = True
        Me.sprList0_Sheet1.Columns.Get(29).CellType = TextCellType29
        Me.sprList0_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(29).Label = "진료실"
        Me.sprList0_Sheet1.Columns.Get(29).Tag = "진료실"
        Me.sprList0_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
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
        'tabi검진대상자조회
        '
        Me.tabi검진대상자조회.AttachedControl = Me.TabControlPanel1
        Me.tabi검진대상자조회.Name = "tabi검진대상자조회"
        Me.tabi검진대상자조회.Text = "검진대상자조회"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.sprList1)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1063, 578)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.tabi검사결과조회
        '
        'sprList1
        '
        Me.sprList1.AccessibleDescription = ""
        Me.sprList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList1.FocusRenderer = FocusIndicatorRenderer1
        Me.sprList1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList1.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList1.HorizontalScrollBar.TabIndex = 29
        Me.sprList1.Location = New System.Drawing.Point(1, 1)
        Me.sprList1.Name = "sprList1"
        Me.sprList1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList1_Sheet1})
        Me.sprList1.Size = New System.Drawing.Size(1061, 576)
        Me.sprList1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprList1.TabIndex = 1
        Me.sprList1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList1.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprList1.VerticalScrollBar.TabIndex = 30
        '
        'sprList1_Sheet1
        '
        Me.sprList1_Sheet1.Reset()
        Me.sprList1_Sheet1.SheetName = "Sheet1"
        Me.sprList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList1_Sheet1.ColumnCount = 10
        Me.sprList1_Sheet1.RowCount = 1
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수일자"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "접수번호"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차트번호"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "검사코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "서브코드"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "결과"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "전송여부"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "전송일시"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "odrNum"
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        TextCellType31.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(0).CellType = TextCellType31
        Me.sprList1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(0).Label = "C"
        Me.sprList1_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprList1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(0).Width = 20.0!
        TextCellType32.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(1).CellType = TextCellType32
        Me.sprList1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(1).Label = "접수일자"
        Me.sprList1_Sheet1.Columns.Get(1).Tag = "접수일자"
        Me.sprList1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(1).Width = 75.0!
        TextCellType33.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(2).CellType = TextCellType33
        Me.sprList1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(2).Label = "접수번호"
        Me.sprList1_Sheet1.Columns.Get(2).Tag = "접수번호"
        Me.sprList1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(2).Width = 75.0!
        TextCellType34.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(3).CellType = TextCellType34
        Me.sprList1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(3).Label = "차트번호"
        Me.sprList1_Sheet1.Columns.Get(3).Tag = "차트번호"
        Me.sprList1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(3).Width = 75.0!
        TextCellType35.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(4).CellType = TextCellType35
        Me.sprList1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(4).Label = "검사코드"
        Me.sprList1_Sheet1.Columns.Get(4).Tag = "검사코드"
        Me.sprList1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(4).Width = 75.0!
        TextCellType36.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(5).CellType = TextCellType36
        Me.sprList1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(5).Label = "서브코드"
        Me.sprList1_Sheet1.Columns.Get(5).Tag = "서브코드"
        Me.sprList1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(5).Width = 75.0!
        TextCellType37.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(6).CellType = TextCellType37
        Me.sprList1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(6).Label = "결과"
        Me.sprList1_Sheet1.Columns.Get(6).Tag = "결과"
        Me.sprList1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(6).Width = 600.0!
        TextCellType38.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(7).CellType = TextCellType38
        Me.sprList1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(7).Label = "전송여부"
        Me.sprList1_Sheet1.Columns.Get(7).Tag = "전송여부"
        Me.sprList1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(7).Width = 70.0!
        TextCellType39.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(8).CellType = TextCellType39
        Me.sprList1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(8).Label = "전송일시"
        Me.sprList1_Sheet1.Columns.Get(8).Tag = "전송일시"
        Me.sprList1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(8).Width = 120.0!
        TextCellType40.ReadOnly = True
        Me.sprList1_Sheet1.Columns.Get(9).CellType = TextCellType40
        Me.sprList1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(9).Label = "odrNum"
        Me.sprList1_Sheet1.Columns.Get(9).Tag = "odrNum"
        Me.sprList1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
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
        'tabi검사결과조회
        '
        Me.tabi검사결과조회.AttachedControl = Me.TabControlPanel2
        Me.tabi검사결과조회.Name = "tabi검사결과조회"
        Me.tabi검사결과조회.Text = "검사결과조회"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'frmExamInterfaceType2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1063, 690)
        Me.Controls.Add(Me.tabExam)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExamInterfaceType2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "검진연동관리(EMR->검진)"
        Me.pnlTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb처리방법.ResumeLayout(False)
        Me.gb처리방법.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tabExam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExam.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnMapping As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSend As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExamSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gb처리방법 As System.Windows.Forms.GroupBox
    Friend WithEvents opt전체 As System.Windows.Forms.RadioButton
    Friend WithEvents opt완료 As System.Windows.Forms.RadioButton
    Friend WithEvents opt미완료 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents opt수동전송 As System.Windows.Forms.RadioButton
    Friend WithEvents opt자동전송 As System.Windows.Forms.RadioButton
    Friend WithEvents tabExam As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabi검진대상자조회 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabi검사결과조회 As DevComponents.DotNetBar.TabItem
    Friend WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents sprList0 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
