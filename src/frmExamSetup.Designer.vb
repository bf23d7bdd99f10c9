<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExamSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExamSetup))
        Me.pnlCenter = New DevComponents.DotNetBar.PanelEx()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optSayu2 = New System.Windows.Forms.RadioButton()
        Me.optSayu1 = New System.Windows.Forms.RadioButton()
        Me.txtSayu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optChamgo2 = New System.Windows.Forms.RadioButton()
        Me.optChamgo1 = New System.Windows.Forms.RadioButton()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkJinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.chkInjuk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpBase = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkJd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAuto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.cmbExamType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cmbExamSite = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtComputer = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.cmdExamSetup = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlCenter.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.grpBase.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCenter
        '
        Me.pnlCenter.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCenter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCenter.Controls.Add(Me.GroupPanel3)
        Me.pnlCenter.Controls.Add(Me.GroupPanel2)
        Me.pnlCenter.Controls.Add(Me.GroupPanel1)
        Me.pnlCenter.Controls.Add(Me.grpBase)
        Me.pnlCenter.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCenter.Location = New System.Drawing.Point(0, 36)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.Size = New System.Drawing.Size(549, 495)
        Me.pnlCenter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCenter.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCenter.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCenter.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCenter.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCenter.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCenter.Style.GradientAngle = 90
        Me.pnlCenter.TabIndex = 38
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.optSayu2)
        Me.GroupPanel3.Controls.Add(Me.optSayu1)
        Me.GroupPanel3.Controls.Add(Me.txtSayu)
        Me.GroupPanel3.Controls.Add(Me.LabelX9)
        Me.GroupPanel3.Controls.Add(Me.LabelX10)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.Location = New System.Drawing.Point(12, 379)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(525, 109)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.TabIndex = 3
        Me.GroupPanel3.Text = "진료접수사유"
        '
        'optSayu2
        '
        Me.optSayu2.AutoSize = True
        Me.optSayu2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optSayu2.Location = New System.Drawing.Point(115, 20)
        Me.optSayu2.Name = "optSayu2"
        Me.optSayu2.Size = New System.Drawing.Size(49, 16)
        Me.optSayu2.TabIndex = 21
        Me.optSayu2.Text = "설정"
        Me.optSayu2.UseVisualStyleBackColor = True
        '
        'optSayu1
        '
        Me.optSayu1.AutoSize = True
        Me.optSayu1.Checked = True
        Me.optSayu1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optSayu1.Location = New System.Drawing.Point(115, -1)
        Me.optSayu1.Name = "optSayu1"
        Me.optSayu1.Size = New System.Drawing.Size(49, 16)
        Me.optSayu1.TabIndex = 20
        Me.optSayu1.TabStop = True
        Me.optSayu1.Text = "기본"
        Me.optSayu1.UseVisualStyleBackColor = True
        '
        'txtSayu
        '
        Me.txtSayu.Border.Class = "TextBoxBorder"
        Me.txtSayu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSayu.Location = New System.Drawing.Point(113, 41)
        Me.txtSayu.Multiline = True
        Me.txtSayu.Name = "txtSayu"
        Me.txtSayu.PreventEnterBeep = True
        Me.txtSayu.Size = New System.Drawing.Size(367, 40)
        Me.txtSayu.TabIndex = 17
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(172, 20)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(154, 18)
        Me.LabelX9.TabIndex = 16
        Me.LabelX9.Text = "한글 10자, 영문 20자 내외"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(170, -1)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(87, 18)
        Me.LabelX10.TabIndex = 15
        Me.LabelX10.Text = "ex) 검진(일자)"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.optChamgo2)
        Me.GroupPanel2.Controls.Add(Me.optChamgo1)
        Me.GroupPanel2.Controls.Add(Me.txtChamgo)
        Me.GroupPanel2.Controls.Add(Me.LabelX8)
        Me.GroupPanel2.Controls.Add(Me.LabelX7)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.Location = New System.Drawing.Point(12, 264)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(525, 109)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 2
        Me.GroupPanel2.Text = "접수실 특이사항"
        '
        'optChamgo2
        '
        Me.optChamgo2.AutoSize = True
        Me.optChamgo2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optChamgo2.Location = New System.Drawing.Point(115, 20)
        Me.optChamgo2.Name = "optChamgo2"
        Me.optChamgo2.Size = New System.Drawing.Size(49, 16)
        Me.optChamgo2.TabIndex = 19
        Me.optChamgo2.Text = "설정"
        Me.optChamgo2.UseVisualStyleBackColor = True
        '
        'optChamgo1
        '
        Me.optChamgo1.AutoSize = True
        Me.optChamgo1.Checked = True
        Me.optChamgo1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optChamgo1.Location = New System.Drawing.Point(115, -1)
        Me.optChamgo1.Name = "optChamgo1"
        Me.optChamgo1.Size = New System.Drawing.Size(49, 16)
        Me.optChamgo1.TabIndex = 18
        Me.optChamgo1.TabStop = True
        Me.optChamgo1.Text = "기본"
        Me.optChamgo1.UseVisualStyleBackColor = True
        '
        'txtChamgo
        '
        Me.txtChamgo.Border.Class = "TextBoxBorder"
        Me.txtChamgo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Location = New System.Drawing.Point(113, 41)
        Me.txtChamgo.Multiline = True
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.PreventEnterBeep = True
        Me.txtChamgo.Size = New System.Drawing.Size(367, 40)
        Me.txtChamgo.TabIndex = 17
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(172, 20)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(154, 18)
        Me.LabelX8.TabIndex = 16
        Me.LabelX8.Text = "한글 10자, 영문 20자 내외"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(170, -1)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(87, 18)
        Me.LabelX7.TabIndex = 15
        Me.LabelX7.Text = "ex) 검진(일자)"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.chkJinchal)
        Me.GroupPanel1.Controls.Add(Me.cmbJinchal)
        Me.GroupPanel1.Controls.Add(Me.LabelX6)
        Me.GroupPanel1.Controls.Add(Me.LabelX5)
        Me.GroupPanel1.Controls.Add(Me.chkInjuk)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.Location = New System.Drawing.Point(12, 162)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(525, 96)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 1
        Me.GroupPanel1.Text = "인적정보"
        '
        'chkJinchal
        '
        Me.chkJinchal.AutoSize = True
        '
        '
        '
        Me.chkJinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJinchal.Checked = True
        Me.chkJinchal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJinchal.CheckValue = "Y"
        Me.chkJinchal.Location = New System.Drawing.Point(110, 51)
        Me.chkJinchal.Name = "chkJinchal"
        Me.chkJinchal.Size = New System.Drawing.Size(298, 18)
        Me.chkJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJinchal.TabIndex = 17
        Me.chkJinchal.Text = "중지된 진료실일 경우 가장 빠른 진료실코드 선택"
        '
        'cmbJinchal
        '
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 16
        Me.cmbJinchal.Location = New System.Drawing.Point(110, 25)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(216, 22)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 16
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(60, 28)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(44, 18)
        Me.LabelX6.TabIndex = 15
        Me.LabelX6.Text = "진료실"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(246, 1)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(199, 18)
        Me.LabelX5.TabIndex = 14
        Me.LabelX5.Text = "(전화번호,휴대폰번호,Email, 주소)"
        '
        'chkInjuk
        '
        Me.chkInjuk.AutoSize = True
        '
        '
        '
        Me.chkInjuk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkInjuk.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkInjuk.Location = New System.Drawing.Point(113, 1)
        Me.chkInjuk.Name = "chkInjuk"
        Me.chkInjuk.Size = New System.Drawing.Size(131, 18)
        Me.chkInjuk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkInjuk.TabIndex = 9
        Me.chkInjuk.Text = "인적정보 업데이트"
        '
        'grpBase
        '
        Me.grpBase.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpBase.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpBase.Controls.Add(Me.chkJd)
        Me.grpBase.Controls.Add(Me.chkAuto)
        Me.grpBase.Controls.Add(Me.LabelX4)
        Me.grpBase.Controls.Add(Me.cmbExamType)
        Me.grpBase.Controls.Add(Me.LabelX3)
        Me.grpBase.Controls.Add(Me.cmbExamSite)
        Me.grpBase.Controls.Add(Me.txtComputer)
        Me.grpBase.Controls.Add(Me.LabelX2)
        Me.grpBase.Controls.Add(Me.LabelX1)
        Me.grpBase.Controls.Add(Me.cmbSaup)
        Me.grpBase.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpBase.Location = New System.Drawing.Point(12, 12)
        Me.grpBase.Name = "grpBase"
        Me.grpBase.Size = New System.Drawing.Size(525, 144)
        '
        '
        '
        Me.grpBase.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpBase.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpBase.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpBase.TabIndex = 0
        '
        'chkJd
        '
        Me.chkJd.AutoSize = True
        '
        '
        '
        Me.chkJd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJd.Location = New System.Drawing.Point(113, 120)
        Me.chkJd.Name = "chkJd"
        Me.chkJd.Size = New System.Drawing.Size(105, 18)
        Me.chkJd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJd.TabIndex = 9
        Me.chkJd.Text = "진료대기 사용"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        '
        '
        '
        Me.chkAuto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAuto.Location = New System.Drawing.Point(113, 100)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(109, 18)
        Me.chkAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkAuto.TabIndex = 8
        Me.chkAuto.Text = "자동 접수 여부"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(52, 80)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(56, 18)
        Me.LabelX4.TabIndex = 7
        Me.LabelX4.Text = "연동방식"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbExamType
        '
        Me.cmbExamType.DisplayMember = "Text"
        Me.cmbExamType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbExamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExamType.FormattingEnabled = True
        Me.cmbExamType.ItemHeight = 16
        Me.cmbExamType.Location = New System.Drawing.Point(113, 77)
        Me.cmbExamType.Name = "cmbExamType"
        Me.cmbExamType.Size = New System.Drawing.Size(157, 22)
        Me.cmbExamType.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbExamType.TabIndex = 6
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(51, 56)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(56, 18)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "연동업체"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbExamSite
        '
        Me.cmbExamSite.DisplayMember = "Text"
        Me.cmbExamSite.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbExamSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExamSite.FormattingEnabled = True
        Me.cmbExamSite.ItemHeight = 16
        Me.cmbExamSite.Location = New System.Drawing.Point(113, 53)
        Me.cmbExamSite.Name = "cmbExamSite"
        Me.cmbExamSite.Size = New System.Drawing.Size(157, 22)
        Me.cmbExamSite.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbExamSite.TabIndex = 4
        '
        'txtComputer
        '
        Me.txtComputer.Border.Class = "TextBoxBorder"
        Me.txtComputer.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtComputer.Location = New System.Drawing.Point(113, 29)
        Me.txtComputer.Name = "txtComputer"
        Me.txtComputer.PreventEnterBeep = True
        Me.txtComputer.Size = New System.Drawing.Size(157, 21)
        Me.txtComputer.TabIndex = 3
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(40, 32)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(68, 18)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "연동컴퓨터"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(63, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(44, 18)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "사업자"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 16
        Me.cmbSaup.Location = New System.Drawing.Point(113, 5)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(111, 22)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSaup.TabIndex = 0
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.cmdExamSetup)
        Me.pnlTop.Controls.Add(Me.cmdExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(549, 36)
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 37
        Me.pnlTop.Text = "   검진 연동 설정"
        '
        'cmdExamSetup
        '
        Me.cmdExamSetup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExamSetup.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExamSetup.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExamSetup.Location = New System.Drawing.Point(406, 4)
        Me.cmdExamSetup.Name = "cmdExamSetup"
        Me.cmdExamSetup.Size = New System.Drawing.Size(67, 26)
        Me.cmdExamSetup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExamSetup.Symbol = ChrW(&HF0C7)
        Me.cmdExamSetup.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdExamSetup.SymbolSize = 15.0!
        Me.cmdExamSetup.TabIndex = 9
        Me.cmdExamSetup.Tag = "1"
        Me.cmdExamSetup.Text = "확인"
        Me.cmdExamSetup.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(477, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(67, 26)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Tag = "1"
        Me.cmdExit.Text = "종료"
        Me.cmdExit.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'frmExamSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 531)
        Me.Controls.Add(Me.pnlCenter)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExamSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "검진 연동 설정"
        Me.pnlCenter.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.grpBase.ResumeLayout(False)
        Me.grpBase.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCenter As DevComponents.DotNetBar.PanelEx
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkInjuk As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpBase As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkJd As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAuto As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbExamType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbExamSite As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtComputer As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdExamSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents optSayu2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSayu1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSayu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents optChamgo2 As System.Windows.Forms.RadioButton
    Friend WithEvents optChamgo1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkJinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbJinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
