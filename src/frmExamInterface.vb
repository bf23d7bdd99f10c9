' Moves the day's health-exam receptions and orders from the "exam" database into the clinic's
' month-named treatment tables, and shows them in two spreadsheet tabs. TableVariableSet turns a
' yyyyMMdd date into the shared table-name fields that every reader and writer uses, so it runs
' before each pass. InjukReceive matches each received person to an existing chart or makes a new
' one and writes the chart number back. OrderReceive then handles only people who have that chart
' number, adding a visit and its order lines. A timer drives the same cycle automatically on the
' configured interface computer, and the manual button stops the timer while it runs.
Imports pelnodexCalculateStructure
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup
Imports FarPoint.Win
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports pelnodexEMRJiwon.frmEMR.clsEMR
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModComRecord.modComRecord
Imports System.Security.Cryptography
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Set True while a timer tick does its work on the interface computer; with auto accept on,
    ''' btnClick_Click refuses to start while it is True.
    ''' </summary>
    Dim isRunning As Boolean
    ''' <summary>
    ''' Set only in the Load handler, so a CheckedChanged raised while the form is being built does
    ''' not load a list.
    ''' </summary>
    Dim FormLoadChk As Boolean

    Dim SaupKiho As String
    ''' <summary>
    ''' Month table names of the form two-letter prefix plus yyyyMM, written by TableVariableSet and
    ''' read by all queries, so they must match the date being processed.
    ''' </summary>
    Dim JRTABLE As String
    Dim JNTABLE As String
    Dim JYTABLE As String
    Dim SYTABLE As String
    Dim LATABLE As String
    Dim lastChart As String

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MetroTileItem1 As DevComponents.DotNetBar.Metro.MetroTileItem
    Friend WithEvents MetroTileItem3 As DevComponents.DotNetBar.Metro.MetroTileItem
    Friend WithEvents MetroTileItem2 As DevComponents.DotNetBar.Metro.MetroTileItem
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdExamSetup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnClick As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkNotSend As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ExamDatePicker As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents sprKicho As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprKicho_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tabi인적검진정보 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabi지원실결과 As DevComponents.DotNetBar.TabItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SupportResultSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJiwon_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Starts the automatic timer only when the auto-accept setting is "1"; the result is always
    ''' True.
    ''' </summary>
    Public Function firstSetting()
        If Trim(esR.autoAccept) = "1" Then
            Timer1.Start()
        End If
        Return True
    End Function

    ''' <summary>
    ''' The picker is set to today before TableCheck, because TableCheck reads its date from the
    ''' picker when given none.
    ''' </summary>
    Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ExamDatePicker.Value = Date.Now
        TabControl1.SelectedTabIndex = 0
        sprKicho.Sheets(0).RowCount = 0
        SupportResultSpread.Sheets(0).RowCount = 0
        TableCheck()
        ' Any site code other than 2 to 5, including an empty one, takes the Case Else user value.
        Select Case esR.intfSite
            Case "2"
                User = "U2BIO"
            Case "3"
                User = "아름누리"
            Case "4"
                User = "새롬소프트"
            Case "5"
                User = "웰커머스"
            Case Else
                User = "다인소프트"
        End Select
    End Sub

    Private Sub TableVariableSet(Ymd As String)

        ' The first six characters of yyyyMMdd give the month, e.g. "20240315" gives "202403", so
        ' JRTABLE becomes "jr202403" and LATABLE "la202403".
        Dim y = Microsoft.VisualBasic.Left(Ymd, 6)
        JRTABLE = "jr" + y
        JYTABLE = "jy" + y
        SYTABLE = "sy" + y
        JNTABLE = "jn" + y
        CHTABLE = "ch" + y
        LATABLE = "la" + y

    End Sub


    Private Sub TableCheck(Optional Ymd As String = "")
        ' An empty Ymd means the date in the picker; the timer passes today's date instead.
        Ymd = If(Ymd = "", ExamDatePicker.Value.ToString("yyyyMMdd"), Ymd)

        '점검테이블
        TableVariableSet(Ymd)

        ' The four jinryo tables are in the treatment database (WSREC.JinryoDir & Saup), pininf,
        ' pslinf, prsinf and codinf in "exam", and ch and la in DBDir. Every reader below depends
        ' on this split.
        Dim path As String = WSREC.JinryoDir + esR.Saup
        ' Each entry names the database and the table TableCreate is given; the four visit tables
        ' and the ch and la tables change with the month, while the four exam tables are fixed.
        Dim tblList As New List(Of pelnodexVarSetup.clsVarSetup.CreateTableRecord)
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(path, JRTABLE, "jinryo"))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(path, JYTABLE, "jinryo"))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(path, SYTABLE, "jinryo"))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(path, JNTABLE, "jinryo"))

        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("exam", "pininf", ""))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("exam", "pslinf", ""))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("exam", "prsinf", ""))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("exam", "codinf", ""))

        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, CHTABLE, "support"))
        tblList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, LATABLE, "support"))

        TableCreate(myCon, tblList)
    End Sub
    Private Sub cmdExamSetup_Click(sender As Object, e As EventArgs) Handles cmdExamSetup.Click
        ' The setup window can change esR, so the interface type and timer settings are read again
        ' after it closes.
        examSetupShow()
        ' With interface type "1" this form hides and closes, and Main opens the other window. The
        ' timer setting below is still applied until the form is disposed.
        If Trim(esR.intfType) = "1" Then
            notEnd = True
            Me.Hide()
            Me.Close()
        End If

        If Trim(esR.autoAccept) = "1" Then
            Timer1.Start()
        Else
            Timer1.Stop()
        End If

    End Sub


    Private Sub frmExamInterface_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormLoadChk = True
    End Sub

    Private Sub ListLoad()
        TableCheck()
        ' Only the two named tabs load anything; the same TableCheck runs first so the month
        ' tables match the picker date.
        Select Case TabControl1.SelectedTab.Name
            Case "tabi인적검진정보"
                InjukOrderList()
            Case "tabi지원실결과"
                JiwonResultList()
        End Select
    End Sub

    Private Sub chkNotSend_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotSend.CheckedChanged
        If FormLoadChk Then
            ListLoad()
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ListLoad()
    End Sub

    Private Sub InjukOrderList()
        Dim Ymd = ExamDatePicker.Value.ToString("yyyyMMdd")
        Dim prevExamKey As String = ""
        Dim prevPersonKey As String = ""
        sprKicho.Sheets(0).RowCount = 0

        ' The LEFT JOIN yields one row per order, or a single row with null order columns for a
        ' person without orders.
        Dim sql As String = String.Format( _
        "
            SELECT * FROM pinInf 
            LEFT JOIN pslInf
            ON pinAcpDte = pslAcpDte AND pinexmnum = pslExmNum
            WHERE pinAcpDte = '{0}' ", Ymd)

        ' The not-sent filter drops a row if either the person or the order is flagged S; a person
        ' without orders passes, since ifnull turns the null flag into an empty string.
        If chkNotSend.Checked Then
            sql &= "
            AND UCASE(ifnull(pinTranFlg,'')) <> 'S'
            AND UCASE(ifnull(pslTranFlg,'')) <> 'S' "

        End If

        Dim dt = My_SELECT(myCon, sql, "exam")
        If dt.Rows.Count > 0 Then
            With sprKicho.Sheets(0)
                ' i always points at the last sheet row added, starting at -1 so the first
                ' increment gives row 0.
                Dim i As Integer = -1
                For Each dr As DataRow In dt.Rows
                    Dim pinInf As New pinInfRecord
                    pinInf.acpDte = Trim(dr("pinacpdte") & "")
                    pinInf.exmNum = Trim(dr("pinexmnum") & "")
                    pinInf.patNam = Trim(dr("pinpatnam") & "")
                    pinInf.resNum = Trim(dr("pinresnum") & "")
                    pinInf.ocmNum = Trim(dr("pinocmnum") & "")
                    pinInf.tranFlg = Trim(dr("pintranflg") & "")
                    pinInf.tranDtm = Trim(dr("pintrandtm") & "")
                    pinInf.phnNum = Trim(dr("pinphnnum") & "")
                    pinInf.hpnNum = Trim(dr("pinhpnnum") & "")
                    pinInf.acpTim = Trim(dr("pinacptim") & "")
                    pinInf.mdcTyp = Trim(dr("pinmdctyp") & "")
                    pinInf.dtlAdr = Trim(dr("pindtladr") & "")

                    ' A new date and exam-number pair starts a header row; the joined rows that
                    ' follow for the same exam add only order rows. For example, exam 7 with
                    ' orders A and B gives three rows: header, A, B.
                    Dim examKey As String = String.Format("{0}|{1}", pinInf.acpDte, pinInf.exmNum)
                    If prevExamKey = "" OrElse examKey <> prevExamKey Then
                        i += 1
                        .RowCount += 1

                        Dim personKey = pinInf.acpDte & pinInf.exmNum & pinInf.patNam & pinInf.resNum
                        Dim isNewPerson = prevPersonKey = "" Or personKey <> prevPersonKey

                        ' Every row, header or order, carries the person record in its first
                        ' cell's Tag.
                        .Cells(i, 0).Tag = pinInf
                        If isNewPerson Then
                            .Cells(i, .Columns("접수일자").Index).Value = getDate(pinInf.acpDte, Date.MinValue).ToString("yyyy-MM-dd")
                            .Cells(i, .Columns("일련번호").Index).Value = pinInf.exmNum
                            .Cells(i, .Columns("차트번호").Index).Value = pinInf.ocmNum
                            .Cells(i, .Columns("성명").Index).Value = pinInf.patNam
                            .Cells(i, .Columns("주민번호").Index).Value = pinInf.resNum

                            .Cells(i, .Columns("전송").Index).Value = pinInf.tranFlg
                            ' An empty transfer time is shown blank instead of being passed to
                            ' getDate.
                            .Cells(i, .Columns("전송일시").Index).Value = If(pinInf.tranDtm = "", "", getDate(pinInf.tranDtm, Date.MinValue).ToString("yyyy-MM-dd HH:mm:ss"))

                        End If
                        .Cells(i, .Columns("검사코드").Index).Value = pinInf.phnNum
                        .Cells(i, .Columns("일투").Index).Value = pinInf.hpnNum
                        .Cells(i, .Columns("D").Index).Value = getDate(pinInf.acpTim, Date.MinValue).ToString("HH:mm")
                        ' On header rows the DelFlag and Auto columns show the person's mdcTyp and
                        ' dtlAdr values.
                        .Cells(i, .Columns("DelFlag").Index).Value = pinInf.mdcTyp
                        .Cells(i, .Columns("Auto").Index).Value = pinInf.dtlAdr

                        prevPersonKey = personKey
                    End If
                    ' Updated on every joined row, so only the first row of each exam creates a
                    ' header.
                    prevExamKey = examKey
                    Dim pslInf As New pslInfRecord
                    pslInf.odrCod = Trim(dr("pslodrcod") & "")
                    ' An empty order code means the join found no order row, so no order line is
                    ' added.
                    If pslInf.odrCod <> "" Then
                        pslInf.tranFlg = Trim(dr("psltranflg") & "")
                        pslInf.odrDay = Trim(dr("pslodrday") & "")
                        pslInf.odrTms = Trim(dr("pslodrtms") & "")
                        pslInf.delFlg = Trim(dr("psldelflg") & "")
                        pslInf.tranAuto = (dr("psltranauto"))
                        i += 1
                        .RowCount += 1

                        .Cells(i, 0).Tag = pinInf
                        .Cells(i, .Columns("주민번호").Index).Value = pinInf.resNum
                        .Cells(i, .Columns("전송").Index).Value = pslInf.tranFlg
                        .Cells(i, .Columns("검사코드").Index).Value = pslInf.odrCod
                        .Cells(i, .Columns("일투").Index).Value = pslInf.odrDay
                        .Cells(i, .Columns("D").Index).Value = pslInf.odrTms


                        ' Color Nothing is Color.Empty; pairs other than the three below leave the
                        ' tag blank and the colour empty.
                        Dim col As Color = Nothing
                        Dim dltTag As String = ""
                        ' D with R shows blue as processed, E with R red as refused, and D with S
                        ' green as waiting.
                        If pslInf.delFlg = "D" And pslInf.tranFlg = "R" Then
                            col = Color.Blue
                            dltTag = "삭제요청-처리완료"
                        ElseIf pslInf.delFlg = "E" And pslInf.tranFlg = "R" Then
                            col = Color.Red
                            dltTag = "삭제요청-거절"
                        ElseIf pslInf.delFlg = "D" And pslInf.tranFlg = "S" Then
                            col = Color.Green
                            dltTag = "삭제요청-대기"

                        End If
                        .Cells(i, .Columns("DelFlag").Index).Value = dltTag
                        .Cells(i, .Columns("Auto").Index).Value = pslInf.tranAuto

                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = col

                    End If

                Next
            End With

        End If
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Counts ticks only on the interface computer and goes back to zero after the 60th.
    ''' </summary>
    Dim _tickCounter As Integer

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim Ymd As String = Date.Now.ToString("yyyyMMdd")
        ' On any other computer a tick does nothing and is not counted.
        If UCase(clientSetupRead("검진 Setup", "인터페이스컴퓨터이름")) = UCase(COMNAME) Then
            isRunning = True

            ' The automatic run always works on today's date, not the picker date.
            TableVariableSet(Ymd)

            ' Runs on every counted tick; the receive and send steps below run only on every 60th.
            DelListcheck(Ymd)

            _tickCounter += 1

            ' Tables are checked first, then persons are received so that pinocmnum is set before
            ' OrderReceive filters on it.
            If _tickCounter = 60 Then
                TableCheck(Ymd)
                InjukReceive(Ymd)
                OrderReceive(Ymd)
                ' JiwonResultSend never reads ReSend, so False here and True in btnClick_Click
                ' send the same way. isRunning being True here only skips the completion message.
                JiwonResultSend(Ymd, False)
                _tickCounter = 0
            End If
            isRunning = False
        End If

    End Sub
    Private Sub btnClick_Click(sender As Object, e As EventArgs) Handles btnClick.Click

        ' The manual run uses the picker date, so past dates can be processed by hand.
        Dim Ymd = ExamDatePicker.Value.ToString("yyyyMMdd")
        If Trim(esR.autoAccept) = "1" And isRunning Then
            Msg("현재 타이머가 실행중입니다!" & vbCrLf & "잠시만 기다려주세요", MessageBoxButtons.OK, 1, "")
            Return
        End If

        ' The timer is stopped so a tick cannot start a second run during this one, and restarted
        ' at the end.
        If Trim(esR.autoAccept) = "1" Then
            Timer1.Stop()
        End If

        TableCheck()

        Select Case TabControl1.SelectedTab.Name
            Case "tabi인적검진정보"
                ' Persons before orders, for the same reason as in the timer: orders are read only
                ' for persons with a chart number.
                InjukReceive(Ymd)
                OrderReceive(Ymd)
                DelListcheck(Ymd)
            Case "tabi지원실결과"
                JiwonResultSend(Ymd, True)
        End Select

        If Trim(esR.autoAccept) = "1" Then
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Reads each person of the date not marked deleted, once per date and exam number, and finds
    ''' their chart by resident number and exact name.
    ''' </summary>
    Private Sub InjukReceive(Ymd As String)
        'Kitanet 접수내역 DB읽기
        Dim sql = String.Format("SELECT * FROM pininf 
                WHERE pinacpdte = '{0}' 
                AND ifnull(pinDelFlg, '') = '' ", Ymd)
        If chkNotSend.Checked Then
            sql &= " AND UCASE(ifnull(pinTranFlg,'')) <> 'S' "
        End If
        ' GROUP BY keeps one row per date and exam number even if the person was received more
        ' than once.
        sql &= " GROUP BY PinAcpDte, PinExmNum
                 ORDER BY pinExmNum ASC "

        Dim dt = My_SELECT(myCon, sql, "exam")
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Dim pinInf As New pinInfRecord
                pinInf.exmNum = Trim(dr("pinexmnum") & "")
                pinInf.patNam = Trim(dr("pinpatnam") & "")
                pinInf.resNum = Trim(dr("pinresnum") & "").Replace("-", "") '주민번호에 하이픈이 포함되어서 들어옴 230510
                pinInf.insCod = Trim(dr("pininscod") & "")
                pinInf.phnNum = Trim(dr("pinphnnum") & "")
                pinInf.hpnNum = Trim(dr("pinhpnnum") & "")
                pinInf.emlAdr = Trim(dr("pinemladr") & "")
                pinInf.jinCod = Trim(dr("pinjincod") & "")
                pinInf.zipCod = Trim(dr("pinzipcod") & "")
                pinInf.dtlAdr = Trim(dr("pindtladr") & "") 'auto
                ' Insurance code "4" maps to type "04"; every other code, empty included, maps to
                ' "06".
                Dim Yuhyung As String = If(pinInf.insCod = "4", "04", "06")

                'BH 워승이에 있는지 체크
                sql = String.Format("SELECT wj_auto, wj_chart, wj_suname, {0} FROM wj 
                        WHERE wj_jumin = ", Decryptsql("wj_jumin", "wjjumin")) & Encryptsql(pinInf.resNum) & " 
                        AND wj_suname = '" & MySqlHelper.EscapeString(pinInf.patNam) & "' 
                        ORDER BY wj_lymd  DESC "
                Dim dt2 = My_SELECT(myCon, sql, WSREC.DBDir)
                ' The first row is the chart with the latest wj_lymd, so with several matching
                ' charts the most recently used one is taken.
                If dt2.Rows.Count > 0 Then
                    Dim wjAuto As Integer = dt2.Rows(0)("wj_auto")
                    Dim wjChart As String = Trim(dt2.Rows(0)("wj_chart") & "")
                    Dim wjSuNam As String = Trim(dt2.Rows(0)("wj_suname") & "")
                    Dim wjJumin As String = Trim(dt2.Rows(0)("wjjumin") & "")
                    '-----------국가암검진정보-----------
                    KitaInfoUpdate(wjAuto, wjChart, pinInf)

                    BhUpdate(wjAuto, wjChart, wjSuNam, wjJumin, Yuhyung, Ymd)

                    ' The stored resident number may hold a hyphen, so it is compared with hyphens
                    ' removed, as resNum was; "900101-1234567" matches "9001011234567".
                    sql = String.Format("
                        UPDATE pininf SET pinocmnum = '{0}'
                        WHERE pinacpdte = '{1}' 
                        AND pinexmnum = '{2}' 
                        AND pinpatnam = '{3}' 
                        AND REPLACE(pinresnum, '-', '') = '{4}' ", MySqlHelper.EscapeString(wjChart), Ymd, MySqlHelper.EscapeString(pinInf.exmNum), MySqlHelper.EscapeString(pinInf.patNam), MySqlHelper.EscapeString(pinInf.resNum))
                    My_EXECUTE(myCon, sql, "exam")
                    ' Mode 1 flags the person row; OrderReceive uses mode 2 for each order.
                    SendFlagUpdate(1, Ymd, pinInf.exmNum, pinInf.patNam, pinInf.resNum, wjChart, "", "")
                Else
                    '--------------Kitanet에서 받은 환자정보를 워승이에 신규환자로 저장--------------
                    NewChartSave(Ymd, pinInf, Yuhyung)
                End If
                dt2.Dispose()
            Next
        End If
        dt.Dispose()
    End Sub

    ' 검진 오더 접수
    ''' <summary>
    ''' Enters the orders of Ymd for the patients that InjukReceive matched to a chart: one visit per
    ''' patient, then an order line, history, support-room relation and bundle contents per order.
    ''' </summary>
    Private Sub OrderReceive(ByVal Ymd As String)
        TableVariableSet(Ymd)
        ' A non-empty pinocmnum is what InjukReceive writes after matching, so unmatched persons
        ' are not read here.
        Dim dt = ParamSelect("SELECT * FROM pininf WHERE pinacpdte = @p0 AND pinocmnum <> '' AND pindelflg <> 'D' ORDER BY pinexmnum", "exam", Ymd)
        For Each dr As DataRow In dt.Rows
            Dim pinInf As New pinInfRecord
            ' Val drops leading zeros, e.g. "0012" becomes "12", and that form is used for the
            ' order lookup and for SendFlagUpdate.
            pinInf.exmNum = Val(dr("pinexmnum") & "")
            pinInf.ocmNum = Trim(dr("pinocmnum") & "")
            pinInf.patNam = Trim(dr("pinpatnam") & "")
            pinInf.resNum = Replace(Trim(dr("pinresnum") & ""), "-", "")
            pinInf.insCod = Trim(dr("pininscod") & "")
            pinInf.jinCod = Trim(dr("pinjincod") & "")

            ' Only orders not taken yet: SendFlagUpdate marks a taken one R, and a deletion request leaves D or E.
            Dim sql As String = "SELECT * FROM pslinf WHERE pslacpdte = @p0 AND pslexmnum = @p1 AND ifnull(psldelflg, '') = '' "
            If chkNotSend.Checked Then sql &= " AND UCASE(psltranflg) <> 'S' "
            Dim dtPsl = ParamSelect(sql & " ORDER BY pslodrnum", "exam", Ymd, pinInf.exmNum)
            ' A person with no pending orders gets no visit row.
            If dtPsl.Rows.Count = 0 Then Continue For

            ' exR is reset and refilled per person, because JrSave, JnSave and the waiting-list
            ' save read it.
            ERSet()
            exR.Chart = pinInf.ocmNum
            exR.Suname = pinInf.patNam
            exR.Jumin = pinInf.resNum
            exR.Sex = sexSeek(exR.Jumin)
            exR.BirthDay = birthDaySeek1(exR.Jumin)
            exR.Yuhyung = If(pinInf.insCod = "4", "04", "06")
            ' An empty room code from the reception falls back to the setup's default room.
            exR.Jinchal = If(pinInf.jinCod = "", esR.Jinchal, pinInf.jinCod)
            ' With the setup box ticked, a room stopped on the date gives way to the lowest room valid then.
            If esR.jinchalCheck = "1" Then
                ' Sorting on jinchal_code <> @p1 puts the current code first when it is valid on
                ' Ymd; otherwise the lowest valid code wins. If room 03 ended and 01 and 05 are
                ' valid, 01 is used. An empty jinchal_lymd counts as open-ended.
                Dim dtJin = ParamSelect("SELECT jinchal_code FROM inf_jinchal WHERE jinchal_fymd <= @p0 AND (jinchal_lymd = '' OR jinchal_lymd >= @p0) ORDER BY jinchal_code <> @p1, jinchal_code LIMIT 1", WSREC.DBDir, Ymd, exR.Jinchal)
                If dtJin.Rows.Count > 0 Then exR.Jinchal = dtJin.Rows(0)("jinchal_code") & ""
            End If
            jinchalMyungSeek(exR.Jinchal, Ymd, exR.Kwamok)
            FindYuhung(exR.Yuhyung)
            Dim wjAuto As Double = 0
            FindWjAuto(exR.Chart, wjAuto)
            ' No chart row means no visit, and the orders stay untaken for a later run.
            If wjAuto = 0 Then Continue For

            JrSave(Ymd)
            ' The visit just saved is read back by its key fields to get the auto id that every
            ' order line below refers to.
            Dim JrAuto As Double = jrAutoSeek(JRTABLE, exR.Saup, exR.Weibgu, exR.Chart, exR.Yuhyung, exR.Jinchal, Ymd)
            JnSave(Ymd)
            If esR.JD = "1" Then JinryoDaegiSave(Ymd)

            For Each drPsl As DataRow In dtPsl.Rows
                Dim pslR As New modExamStructure.pslInfRecord
                pslR.odrCod = Trim(drPsl("pslodrcod") & "")
                pslR.odrQty = Trim(drPsl("pslodrqty") & "")
                pslR.odrTms = Trim(drPsl("pslodrtms") & "")
                pslR.odrDay = Trim(drPsl("pslodrday") & "")
                pslR.spcRem = Trim(drPsl("pslspcrem") & "")
                pslR.delFlg = Trim(drPsl("psldelflg") & "")

                ' A bundle code is taken from mc, any other code from ys.
                Dim wYs As New wysRecord
                ' An order code found neither as a bundle nor in ys is skipped and not flagged, so
                ' it is tried again on the next run.
                Dim isMc As Boolean = McCheck(pslR.odrCod, Ymd, wYs)
                If Not isMc AndAlso Not YsCheck(pslR.odrCod, Ymd, wYs) Then Continue For
                exjyR = New modExamStructure.examJyRecord
                ErJYSet(pslR, Ymd, wYs, isMc)

                ' A bundle row and its contents share the bundle row's dup as jy_mcauto.
                Dim Dup As Integer = MaxDupSeek(JrAuto)
                ' For example, a bundle row given dup 3 is saved with mcAuto 3, while a plain
                ' order line gets 0.
                Dim mcAuto As Integer = If(exjyR.Gu = "M", Dup, 0)
                Dim jyAuto As Double = JySave(Ymd, JrAuto, Dup, mcAuto)
                SySave(Ymd, JrAuto, jyAuto, Dup)
                ' The support-room relation is saved only when ErJYSet marked the line Send "Y".
                If exjyR.Send = "Y" Then RelationSave(JrAuto, jyAuto, Ymd, Dup)
                If exjyR.Gu = "M" Then McSave(Ymd, pslR.odrCod, Dup, JrAuto, mcAuto)

                ' Marks this order taken, with the jy auto id of its line.
                SendFlagUpdate(2, Ymd, pinInf.exmNum, pinInf.patNam, pinInf.resNum, exR.Chart, pslR.odrCod, jyAuto)
            Next
            dtPsl.Dispose()
            ' Runs once per person, after all of that person's orders are saved.
            gdSave(Ymd, JrAuto)
        Next
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Runs a SELECT whose values are the parameters @p0, @p1 … in the given database.
    ''' </summary>
    Private Function ParamSelect(ByVal sql As String, ByVal database As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        ' The shared connection is opened if needed and stays switched to this database after the
        ' call returns.
        If myCon.State <> ConnectionState.Open Then myCon.Open()
        myCon.ChangeDatabase(database)
        Using cmd As New MySqlCommand(sql, myCon)
            ' Parameters are named by position, values(0) as @p0 and so on; one name may appear
            ' several times in the SQL, as @p0 does in the room query.
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function
End Class
