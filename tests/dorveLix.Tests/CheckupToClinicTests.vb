Imports System.Drawing
Imports System.Reflection
Imports pelnodexModCommon
Imports dorveLix

''' <summary>frmExamInterface: vendor rows in exam.pininf/pslinf taken into the clinic, deletions, results back.</summary>
Public Class CheckupToClinicTests

    ''' <summary>
    ''' Reception date of every vendor row the tests add. The order-line and chart tables read below
    ''' are the ones for this date's year and month, so Jy and Ch must change with it.
    ''' </summary>
    Const Ymd = "20240115"
    Const Jy = "jinryo01.jy202401"
    Const Ch = "clinic.ch202401"

    ''' <summary>Empties what the window reads and writes, adds the clinic's code rows and a known patient (chart 00000007), opens the window on 2024-01-15.</summary>
    Private Shared Function Open(Optional autoAccept As String = "0") As frmExamInterface
        ' Every table the window reads or writes is emptied so no test sees another's rows. The
        ' monthly tables are dropped outright, and each test reads them only after a receive has
        ' put rows in them.
        TestDb.Reset("exam.pininf", "exam.pslinf", "exam.prsinf", "clinic.wj", "clinic.bh", "clinic.jh", "clinic.jd", "clinic.kt", "clinic.mc", "clinic.mce",
                     "clinic.ys", "clinic.yj", "clinic.ak", "clinic.gd01", "clinic.gd02", "clinic.gd03", "clinic.gd04", "clinic.gd05", "clinic.gd09",
                     "clinic.breport", "clinic.savelog", "clinic.pacscancel", "clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.Exec("DROP TABLE IF EXISTS jinryo01.jr202401, jinryo01.jy202401, jinryo01.sy202401, jinryo01.jn202401, clinic.ch202401, clinic.la202401")
        TestDb.AddBusinessAndRoom()
        ' The third argument is the auto-accept setting. The automatic test passes "1" and expects
        ' Timer1 to be running once the window opens.
        TestDb.SaveSetup("01", "0", autoAccept)
        ' Code rows the receive looks up. ys_bucode and ys_danga reappear as jy_bcode and
        ' jy_kumak, and jh gives the bh rows their type 06. MC100 expands into AA154 and HA471.
        ' Chart 00000007 holds the encrypted number that the first vendor patient sends with a
        ' dash and is still matched to.
        TestDb.Exec("INSERT INTO clinic.kt (kt_code, kt_kita) VALUES ('1903', '03'), ('1905', '05');
            INSERT INTO clinic.jh (jh_saupkiho, jh_yuhyung) VALUES ('00000001', '06');
            INSERT INTO clinic.ys (ys_code, ys_bucode, ys_danga) VALUES ('C3710', '03', 1500), ('C3720', '03', 800), ('HA471', '05', 9000), ('AA154', '01', 1200);
            INSERT INTO clinic.yj (ys_code, jk_kormyung) VALUES ('C3710', '일반혈액검사'), ('HA471', '흉부촬영');
            INSERT INTO clinic.mc (mc_code, mc_hmcode, mc_myung) VALUES ('MC100', '03', '기본검진묶음');
            INSERT INTO clinic.mce (mce_code, mce_index, mce_dup, mce_yscode) VALUES ('MC100', 'A', 1, 'AA154'), ('MC100', 'A', 2, 'HA471');
            INSERT INTO clinic.wj (wj_chart, wj_suname, wj_jumin, wj_tel, wj_enctype) VALUES ('00000007', '홍길동', AES_ENCRYPT('8001011234567', 'test-key'), '02-000-0000', '1')")
        ' firstSetting runs before Show. The date is set last, so searches and receives look at
        ' the day the vendor rows carry.
        Dim f As New frmExamInterface
        f.firstSetting()
        f.Show()
        f.ExamDatePicker.Value = New Date(2024, 1, 15)
        Return f
    End Function

    ''' <summary>A vendor patient (exam number n) with orders (code, days, times, qty).</summary>
    Private Shared Sub Vendor(n As Integer, name As String, resNum As String, ParamArray codes() As String)
        ' Contact fields are fixed for every vendor patient. The receive test expects them copied
        ' into wj, both for the known patient and for a newly charted one.
        TestDb.Exec($"INSERT INTO exam.pininf (pinacpdte, pinexmnum, pinpatnam, pinresnum, pinphnnum, pinhpnnum, pinemladr, pindtladr, pinzipcod, pininscod)
                      VALUES ('{Ymd}', {n}, '{name}', '{resNum}', '031-111-2222', '010-3333-4444', 'a@b.kr', '경기도 1', '12345', '1')")
        ' Each code becomes an order numbered from 1 in the order given, with quantity, times and
        ' days all 1. The list test reads that 1 back in the 일투 column of order rows.
        For i = 0 To codes.Length - 1
            TestDb.Exec($"INSERT INTO exam.pslinf (pslacpdte, pslexmnum, pslodrnum, pslodrcod, pslodrqty, pslodrtms, pslodrday) VALUES ('{Ymd}', {n}, {i + 1}, '{codes(i)}', '1', '1', '1')")
        Next
    End Sub

    ''' <summary>
    ''' Reaches private instance methods by reflection. A misspelt name makes GetMethod return
    ''' Nothing, and the call then fails with a NullReferenceException, not a clear message.
    ''' </summary>
    Private Shared Function Invoke(f As frmExamInterface, name As String, ParamArray args() As Object) As Object
        Return GetType(frmExamInterface).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    ''' <summary>
    ''' Finds the column by its name, so a change in column order doesn't break the tests. Appending
    ''' "" turns an empty cell into an empty string.
    ''' </summary>
    Private Shared Function Cell(f As frmExamInterface, row As Integer, col As String) As String
        With f.sprKicho.Sheets(0)
            Return .Cells(row, .Columns(col).Index).Value & ""
        End With
    End Function

    ''' <summary>
    ''' Patient 1 has four orders and patient 2 none, giving 1 + 4 + 1 = 6 rows. A header row
    ''' carries the name and mobile number, and the order rows below it carry only the order data.
    ''' </summary>
    <Fact>
    Public Sub List_OneHeaderPerPatientThenOrdersColouredByDeletionState()
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567", "AA154", "C3710", "HA471", "C3720")
        Vendor(2, "김영희", "900202-2345678")
        ' ELT picks by order number. Order 1 gets D/R (done, blue), 2 gets E/R (refused, red), 3
        ' gets D/S (waiting, green), and 4 gets neither flag, so no text and no colour.
        TestDb.Exec($"UPDATE exam.pslinf SET psldelflg = ELT(pslodrnum, 'D', 'E', 'D', ''), psltranflg = ELT(pslodrnum, 'R', 'R', 'S', '') WHERE pslexmnum = 1")
        ' With 미전송 unticked, the sent order 3 is listed too.
        f.chkNotSend.Checked = False
        f.btnSearch.PerformClick()
        Dim sh = f.sprKicho.Sheets(0)
        Assert.Equal(6, sh.RowCount)
        Assert.Equal({"홍길동", "", "", "", "", "김영희"}, Enumerable.Range(0, 6).Select(Function(r) Cell(f, r, "성명")))
        Assert.Equal({"010-3333-4444", "1", "1", "1", "1", "010-3333-4444"}, Enumerable.Range(0, 6).Select(Function(r) Cell(f, r, "일투")))
        Assert.Equal({"삭제요청-처리완료", "삭제요청-거절", "삭제요청-대기", ""}, Enumerable.Range(1, 4).Select(Function(r) Cell(f, r, "DelFlag")))
        Assert.Equal({Color.Blue, Color.Red, Color.Green, Color.Empty}, Enumerable.Range(1, 4).Select(Function(r) sh.Cells(r, 3).ForeColor))

        ' 미전송 leaves out the orders already sent (S).
        f.chkNotSend.Checked = True
        ' Only the checkbox changed, with no search press. Changing it alone reloads the list,
        ' dropping order 3 for 5 rows.
        Assert.Equal(5, sh.RowCount)
        f.Close()
    End Sub

    ''' <summary>
    ''' Patient 1 matches chart 00000007 and is updated. Patient 2 matches nobody and gets a new
    ''' chart.
    ''' </summary>
    <Fact>
    Public Sub ReceivePatients_KnownOneUpdatedNewOneCharted()
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567")
        Vendor(2, "김영희", "0503154345678")
        f.btnSearch.PerformClick()
        f.btnClick.PerformClick()

        ' Phones and email are overwritten from pininf. The bh row takes type 06 and business
        ' 00000001 from clinic.jh, and each write leaves one savelog line.
        Dim known = TestDb.Rows("SELECT wj_tel, wj_hptel, wj_email FROM clinic.wj WHERE wj_chart = '00000007'").Rows(0)
        Assert.Equal({"031-111-2222", "010-3333-4444", "a@b.kr"}, known.ItemArray.Select(Function(v) v & ""))
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM clinic.bh WHERE bh_chart = '00000007' AND bh_yuhyung = '06' AND bh_saupkiho = '00000001'"))
        Assert.Equal("bh Insert,wj Update", TestDb.Scalar("SELECT GROUP_CONCAT(sl_table, ' ', sl_kind ORDER BY sl_table) FROM clinic.savelog"))

        ' The new chart is 00000008, one past the highest, 00000007. From 0503154345678 the
        ' receive derives birthday 20050315 and sex F.
        Dim nw = TestDb.Rows("SELECT wj_chart, wj_suname, CAST(AES_DECRYPT(wj_jumin, 'test-key') AS CHAR) j, wj_birthday, wj_sex, wj_hptel, wj_juso, wj_post FROM clinic.wj WHERE wj_suname = '김영희'").Rows(0)
        Assert.Equal({"00000008", "김영희", "0503154345678", "20050315", "F", "010-3333-4444", "경기도 1", "12345"}, nw.ItemArray.Select(Function(v) v & ""))
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM clinic.bh WHERE bh_chart = '00000008' AND bh_yuhyung = '06'"))
        ' Each vendor patient gets its chart number written back, with transfer flag S and
        ' deletion flag R. The grid's 차트번호 column shows the same.
        Assert.Equal("00000007 S R,00000008 S R", TestDb.Scalar("SELECT GROUP_CONCAT(pinocmnum, ' ', pintranflg, ' ', pindelflg ORDER BY pinexmnum) FROM exam.pininf"))
        Assert.Equal({"00000007", "00000008"}, {Cell(f, 0, "차트번호"), Cell(f, 1, "차트번호")})
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiveOrders_VisitOrderLinesHistoryRelationsBundleGroupsAndWaiting()
        Dim f = Open()
        modCommon.clientSetupSave("검진 Setup", "진료대기", "1")
        modExamInterface.examSetupRead(modExamInterface.esR)
        Vendor(1, "홍길동", "800101-1234567", "C3710", "MC100")
        f.btnClick.PerformClick()

        ' One visit row for the day, with the birthday 19800101 derived from the resident number.
        Assert.Equal("00000007 06 01 19800101", TestDb.Scalar($"SELECT CONCAT_WS(' ', jr_chart, jr_yuhyung, jr_jinchal, jr_birthday) FROM jinryo01.jr202401 WHERE jr_ymd = '{Ymd}'"))
        Dim lines = TestDb.Rows($"SELECT jy_auto, jy_yscode, jy_gu, jy_dup, jy_mcauto, jy_bcode, jy_send, jy_kumak FROM {Jy} ORDER BY jy_dup")
        Assert.Equal({"C3710 9 1 0 03 Y 1500", "MC100 M 2 2 03 Y 0", "AA154 9 3 2 01 Y 1200", "HA471 9 4 2 05 Y 9000"},
                     lines.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Skip(1))))
        Assert.Equal("4", TestDb.Scalar("SELECT COUNT(*) FROM jinryo01.sy202401 s JOIN " & Jy & " j ON j.jy_auto = s.sy_jyauto"))
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM jinryo01.jn202401 WHERE jn_chart = '00000007'"))
        ' Each chart row takes its category from ys_bucode, or from mc_hmcode for the bundle. It
        ' then joins the gd table of that category, so C3710 and MC100 share the one gd03 row
        ' asserted below.
        Assert.Equal("AA154 01 J gd01,C3710 03 J gd03,HA471 05 J gd05,MC100 03 M gd03",
                     TestDb.Scalar($"SELECT GROUP_CONCAT(ch_yscode, ' ', ch_gubun, ' ', ch_mcodegubun, ' ', IF(ch_gdauto > 0, CONCAT('gd', ch_gubun), '-') ORDER BY ch_yscode) FROM {Ch}"))
        Assert.Equal("1 1 1", TestDb.Scalar("SELECT CONCAT_WS(' ', (SELECT COUNT(*) FROM clinic.gd01), (SELECT COUNT(*) FROM clinic.gd03), (SELECT COUNT(*) FROM clinic.gd05))"))
        ' Each vendor order points back to the line it made. The bundle order points to its header
        ' line, not to its members.
        Assert.Equal("S " & lines.Rows(0)(0) & ",S " & lines.Rows(1)(0), TestDb.Scalar("SELECT GROUP_CONCAT(psltranflg, ' ', psltranauto ORDER BY pslodrnum) FROM exam.pslinf"))
        Assert.Equal("1", TestDb.Scalar($"SELECT COUNT(*) FROM clinic.jd WHERE jd_chart = '00000007' AND jd_ymd = '{Ymd}'"))

        ' A second press takes nothing twice, with 미전송 ticked or not.
        f.btnClick.PerformClick()
        f.chkNotSend.Checked = False
        f.btnClick.PerformClick()
        Assert.Equal("4", TestDb.Scalar($"SELECT COUNT(*) FROM {Jy}"))
        modExamInterface.esR.JD = ""
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiveOrders_VisitInVendorsRoom_StoppedOneGivesLowestValidWhenTicked_DeletionsCancelThem()
        Dim f = Open()
        ' Room 02 is open and room 03 stopped at 20231231, before Ymd. Patient 2 asks for room 03
        ' and, as asserted, is seen in room 01 like the others.
        TestDb.Exec("INSERT INTO clinic.inf_jinchal (jinchal_code, jinchal_fymd, jinchal_lymd) VALUES ('02', '20000101', ''), ('03', '20000101', '20231231')")
        modCommon.clientSetupSave("검진 Setup", "진료실", "021")
        modExamInterface.examSetupRead(modExamInterface.esR)
        Vendor(1, "홍길동", "800101-1234567", "C3710")
        Vendor(2, "김영희", "9002022345678", "C3710")
        Vendor(3, "박철수", "8505051555555", "C3710")
        TestDb.Exec("UPDATE exam.pininf SET pinjincod = ELT(pinexmnum, '01', '03', '01')")
        f.btnClick.PerformClick()
        Assert.Equal("00000007 01,00000008 01,00000009 01", TestDb.Scalar("SELECT GROUP_CONCAT(jr_chart, ' ', jr_jinchal ORDER BY jr_chart) FROM jinryo01.jr202401"))

        ' Two deletions of the day: one run cancels both.
        TestDb.Exec("UPDATE exam.pininf SET pindelflg = 'D' WHERE pinexmnum IN (1, 3)")
        f.btnClick.PerformClick()
        Assert.Equal("00000007 1,00000008 0,00000009 1", TestDb.Scalar("SELECT GROUP_CONCAT(jr_chart, ' ', jr_dc ORDER BY jr_chart) FROM jinryo01.jr202401"))
        Assert.Equal("R,S,R", TestDb.Scalar("SELECT GROUP_CONCAT(pintranflg ORDER BY pinexmnum) FROM exam.pininf"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Deletion_BundleCancelledLabWithResultRefused()
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567", "C3710", "MC100")
        Vendor(2, "김영희", "9002022345678", "AA154")
        f.btnClick.PerformClick()
        ' Patient 2 is deleted together with its orders. A lab value is then recorded against
        ' C3710 before every order of patient 1 is marked for deletion.
        TestDb.Exec("UPDATE exam.pininf SET pindelflg = 'D' WHERE pinexmnum = 2; DELETE FROM exam.pslinf WHERE pslexmnum = 2")
        Dim labJy = TestDb.Scalar($"SELECT jy_auto FROM {Jy} WHERE jy_yscode = 'C3710'")
        TestDb.Exec($"INSERT INTO clinic.la202401 (la_key, la_jyauto, la_yscode, la_subcode, la_values, la_dc, la_etc4) VALUES ('01,2,00000007,06,01,{Ymd},03,01', {labJy}, 'C3710', 'WBC', '5.1', '0', '1');
                      UPDATE exam.pslinf SET psldelflg = 'D'")
        f.btnClick.PerformClick()

        ' The deleted patient's visit is cancelled.
        Assert.Equal("00000007 0,00000008 1", TestDb.Scalar("SELECT GROUP_CONCAT(jr_chart, ' ', jr_dc ORDER BY jr_chart) FROM jinryo01.jr202401"))
        Assert.Equal("R", TestDb.Scalar("SELECT pintranflg FROM exam.pininf WHERE pinexmnum = 2"))
        ' The C3710 line, which has a result, stays live. The bundle header and both member lines
        ' are cancelled, as are their three sy rows and the matching chart rows.
        Assert.Equal("C3710 0,MC100 1,AA154 1,HA471 1", TestDb.Scalar($"SELECT GROUP_CONCAT(jy_yscode, ' ', jy_dc ORDER BY jy_dup) FROM {Jy} WHERE jy_chart = '00000007'"))
        Assert.Equal("3", TestDb.Scalar($"SELECT COUNT(*) FROM jinryo01.sy202401 WHERE sy_dc = '1' AND sy_chart = '00000007'"))
        Assert.Equal("AA154 1,C3710 0,HA471 1,MC100 1", TestDb.Scalar($"SELECT GROUP_CONCAT(ch_yscode, ' ', ch_dc ORDER BY ch_yscode) FROM {Ch} WHERE ch_chart = '00000007'"))
        ' The refusal is written back as E and the completed deletion as D, both with transfer
        ' flag R.
        Assert.Equal("C3710 E R,MC100 D R", TestDb.Scalar("SELECT GROUP_CONCAT(pslodrcod, ' ', psldelflg, ' ', psltranflg ORDER BY pslodrnum) FROM exam.pslinf"))

        ' The refused order is not taken again.
        f.btnClick.PerformClick()
        Assert.Equal("C3710 E R " & labJy, TestDb.Scalar("SELECT CONCAT_WS(' ', pslodrcod, psldelflg, psltranflg, psltranauto) FROM exam.pslinf WHERE pslodrnum = 1"))
        Assert.Equal("1", TestDb.Scalar($"SELECT COUNT(*) FROM {Jy} WHERE jy_yscode = 'C3710'"))
        f.chkNotSend.Checked = False
        Assert.Equal({"삭제요청-거절", "삭제요청-처리완료"}, {Cell(f, 1, "DelFlag"), Cell(f, 2, "DelFlag")})
        f.Close()
    End Sub

    ''' <summary>Receives a lab order and a reading order, then puts in the lab values and the reading as the support rooms would.</summary>
    Private Shared Function ResultsDay() As frmExamInterface
        ' The lab result has WBC with a value and RBC empty. The imaging result is a gd09 group
        ' with a reading in breport. Tab 1 makes the same buttons act on support results.
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567", "C3710", "HA471")
        f.btnClick.PerformClick()
        TestDb.Exec($"INSERT INTO clinic.la202401 (la_key, la_yscode, la_subcode, la_values, la_dup, la_dc) VALUES
                        ('01,2,00000007,06,01,{Ymd},03,01', 'C3710', 'WBC', '5.1', 1, '0'), ('01,2,00000007,06,01,{Ymd},03,01', 'C3710', 'RBC', '', 2, '0');
                      INSERT INTO clinic.gd09 (gd_saup, gd_weibgu, gd_chart, gd_yuhyung, gd_ymd, gd_gubun, gd_sebugubun, gd_dc) VALUES ('01', '2', '00000007', '06', '{Ymd}', '09', '05', '0');
                      INSERT INTO clinic.breport (bre_saup, bre_weibgu, bre_chart, bre_yuhyung, bre_ymd, bre_gubun, bre_yscode, bre_result, bre_dc) VALUES ('01', '2', '00000007', '06', '{Ymd}', '09', 'HA471', '정상 소견', '0')")
        f.TabControl1.SelectedTabIndex = 1
        Return f
    End Function

    <Fact>
    Public Sub SupportResultsList_SentOrdersWithPatientAndWhetherResultsWentBack()
        Dim f = ResultsDay()
        ' Only HA471 has a row in prsinf. The list shows it as sent, Y with its time, and leaves
        ' C3710's send columns blank.
        TestDb.Exec($"INSERT INTO exam.prsinf (prsacpdte, prsexmnum, prsocmnum, prslabcod, prslabsubcod, prstrandtm) VALUES ('{Ymd}', 1, '00000007', 'HA471', '', '20240116093000')")
        f.btnSearch.PerformClick()
        Dim sh = f.SupportResultSpread.Sheets(0)
        Dim rows = Enumerable.Range(0, sh.RowCount).Select(Function(r) String.Join(" ", {"약수가코드", "차트번호", "성명", "주민번호", "전송", "전송일시"}.Select(Function(c) sh.Cells(r, sh.Columns(c).Index).Value & "")))
        Assert.Equal({"C3710 00000007 홍길동 8001011234567  ", "HA471 00000007 홍길동 8001011234567 Y 20240116093000"}, rows)
        f.Close()
    End Sub

    <Fact>
    Public Sub SendResults_LabValuesAndReadingToPrsinfRepeatUpdates()
        Dim f = ResultsDay()
        ' The empty RBC value is not sent, leaving two rows. The reading goes out with an empty
        ' subcode and the reading text as its value.
        f.btnClick.PerformClick()
        Assert.Equal("C3710 WBC 5.1,HA471  정상 소견", TestDb.Scalar("SELECT GROUP_CONCAT(prslabcod, ' ', prslabsubcod, ' ', prsmzhmnt ORDER BY prslabcod) FROM exam.prsinf WHERE prsocmnum = '00000007' AND prsexmnum = 1"))
        Assert.Equal("지원실 결과 전송이 완료되었습니다!.", TestDb.Messages.Last())

        ' Sending again after a change updates the existing prsinf row: the value becomes 6.2 and
        ' the count stays 2.
        TestDb.Exec("UPDATE clinic.la202401 SET la_values = '6.2' WHERE la_subcode = 'WBC'")
        f.btnClick.PerformClick()
        Assert.Equal("6.2", TestDb.Scalar("SELECT prsmzhmnt FROM exam.prsinf WHERE prslabsubcod = 'WBC'"))
        Assert.Equal("2", TestDb.Scalar("SELECT COUNT(*) FROM exam.prsinf"))
        f.btnSearch.PerformClick()
        Assert.Equal("Y", f.SupportResultSpread.Sheets(0).Cells(0, f.SupportResultSpread.Sheets(0).Columns("전송").Index).Value & "")
        f.Close()
    End Sub

    <Fact>
    Public Sub Automatic_HandRunRefusedWhileTimerRuns()
        Dim f = Open("1")
        Assert.True(f.Timer1.Enabled)
        Vendor(1, "홍길동", "800101-1234567")
        ' Sets the private isRunning flag as if a timed run were underway. A hand press is then
        ' refused with a message, and no patient gets a chart.
        GetType(frmExamInterface).GetField("isRunning", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, True)
        f.btnClick.PerformClick()
        Assert.Equal({"현재 타이머가 실행중입니다!" & vbCrLf & "잠시만 기다려주세요"}, TestDb.Messages)
        Assert.Equal("", TestDb.Scalar("SELECT pinocmnum FROM exam.pininf"))
        f.Timer1.Stop()
        ' esR is shared by all tests, so stopping the timer and resetting autoAccept keeps the
        ' next window from starting automatically.
        modExamInterface.esR.autoAccept = "0"
        f.Close()
    End Sub

    <Fact>
    Public Sub NewChart_NumberIsMaxPlusOneLeavingOutEtc4Rows_BirthdayByCenturyDigit()
        Dim f = Open()
        ' Chart 00000050 has wj_etc4 '1' and is left out of the highest number. The new chart is
        ' therefore 00000007 + 1 = 00000008.
        TestDb.Exec("INSERT INTO clinic.wj (wj_chart, wj_etc4) VALUES ('00000050', '1')")
        Dim rec As New modExamStructure.pinInfRecord With {.exmNum = 9, .patNam = "새환자", .resNum = "9912311000000"}
        Invoke(f, "NewChartSave", Ymd, rec, "06")
        Assert.Equal("00000008 19991231 M", TestDb.Scalar("SELECT CONCAT_WS(' ', wj_chart, wj_birthday, wj_sex) FROM clinic.wj WHERE wj_suname = '새환자'"))

        TestDb.Exec("DELETE FROM clinic.wj")
        ' With no charts at all, numbering starts at 00000001.
        Invoke(f, "NewChartSave", Ymd, rec, "06")
        Assert.Equal("00000001", TestDb.Scalar("SELECT wj_chart FROM clinic.wj"))

        ' The seventh digit decides the century: 3 and 7 give 2000s, 2 and 6 give 1900s, 9 and 0
        ' give 1800s.
        For Each c In {"0503153|20050315", "0503157|20050315", "8501012|19850101", "8501016|19850101", "8501019|18850101", "8501010|18850101"}
            Assert.Equal(c.Split("|"c)(1), Invoke(f, "birthDaySeek1", c.Split("|"c)(0) & "000000"))
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Groups_OneGdPerCategoryAndSebuLaterOrdersJoinIt_05StampedAt03Not()
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567", "C3710", "HA471")
        f.btnClick.PerformClick()
        ' The lab group is left unstamped (jupchk 0, no date). The imaging group is stamped with
        ' the day and the birthday.
        Assert.Equal("03 01 0 ", TestDb.Scalar("SELECT CONCAT_WS(' ', gd_gubun, gd_sebugubun, gd_jupchk, gd_jupymd) FROM clinic.gd03"))
        Assert.Equal($"05 05 1 {Ymd} 19800101", TestDb.Scalar("SELECT CONCAT_WS(' ', gd_gubun, gd_sebugubun, gd_jupchk, gd_jupymd, gd_birthday) FROM clinic.gd05"))

        ' A lab order sent later the same day joins the open lab group.
        TestDb.Exec($"INSERT INTO exam.pslinf (pslacpdte, pslexmnum, pslodrnum, pslodrcod, pslodrqty, pslodrtms, pslodrday) VALUES ('{Ymd}', 1, 3, 'C3720', '1', '1', '1')")
        f.btnClick.PerformClick()
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM clinic.gd03"))
        Assert.Equal("2", TestDb.Scalar($"SELECT COUNT(*) FROM {Ch} WHERE ch_gubun = '03' AND ch_gdauto = (SELECT gd_auto FROM clinic.gd03)"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Groups_SutakSplit_OutsourcedImagingOrderGetsOneEntryOfItsOwn()
        Dim f = Open()
        ' These shared settings are changed for this test only and restored in Finally, even when
        ' an assertion fails.
        Dim sanjae = modCommon.WSREC.SanjaeYn, setup183 = modCommon.WSREC.Setup183
        modCommon.WSREC.SanjaeYn = True : modCommon.WSREC.Setup183 = "Y"
        Try
            Vendor(1, "홍길동", "800101-1234567", "HA471")
            f.btnClick.PerformClick()
            ' The imaging order is then marked outsourced; each later order saves the visit's groups again.
            TestDb.Exec($"UPDATE {Ch} SET ch_sutakchk = '1' WHERE ch_gubun = '05'")
            For n = 2 To 3
                TestDb.Exec($"INSERT INTO exam.pslinf (pslacpdte, pslexmnum, pslodrnum, pslodrcod, pslodrqty, pslodrtms, pslodrday) VALUES ('{Ymd}', 1, {n}, 'C3720', '1', '1', '1')")
                f.btnClick.PerformClick()
            Next
        Finally
            modCommon.WSREC.SanjaeYn = sanjae : modCommon.WSREC.Setup183 = setup183
        End Try
        ' Two later receives still leave just two gd05 rows. The first has jupchk 0 and the second
        ' jupchk 1.
        Assert.Equal("0,1", TestDb.Scalar("SELECT GROUP_CONCAT(gd_jupchk ORDER BY gd_auto) FROM clinic.gd05"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AccessAndLinkNumbers_NextOfTheDayAndNextOfAll()
        Dim f = Open()
        ' Access keys are Ymd plus a five-digit count, starting at 00001. Link numbers are ten
        ' digits long and start at 0000000001.
        Assert.Equal({Ymd & "00001", "0000000001"}, {f.MaxAccessKey(Ymd), f.MaxLinkNumber(Ymd)})
        ' The access key continues from the day's highest, 00007 to 00008. The link number
        ' continues from the highest of any day, 99 to 100, not the day's 41.
        TestDb.Exec("INSERT INTO clinic.ak (ak_ymd, ak_accessnumber, ak_linknumber) VALUES ('20240115', '2024011500007', '0000000041'), ('20240114', '2024011400020', '0000000099')")
        Assert.Equal({"2024011500008", "0000000100"}, {f.MaxAccessKey(Ymd), f.MaxLinkNumber(Ymd)})
        f.Close()
    End Sub

    <Fact>
    Public Sub Deletion_ImagingOrderAlreadyReceivedRefused_WithPacsCancelledInstead()
        Dim f = Open()
        Vendor(1, "홍길동", "800101-1234567", "HA471")
        f.btnClick.PerformClick()
        ' ch_chk '1' makes the imaging order count as received, so its deletion is refused (E) and
        ' the line stays live.
        TestDb.Exec($"UPDATE {Ch} SET ch_chk = '1'; UPDATE exam.pslinf SET psldelflg = 'D'")
        f.btnClick.PerformClick()
        Assert.Equal("E R", TestDb.Scalar("SELECT CONCAT_WS(' ', psldelflg, psltranflg) FROM exam.pslinf"))
        Assert.Equal("0", TestDb.Scalar($"SELECT jy_dc FROM {Jy}"))

        TestDb.Exec("UPDATE exam.pslinf SET psldelflg = 'D', psltranflg = 'S'")
        ' With Jaboyn on and the order flagged D/S again, one cancellation is recorded in
        ' pacscancel and the order is deleted as usual.
        modCommon.WSREC.Jaboyn = True
        Try
            f.btnClick.PerformClick()
        Finally
            modCommon.WSREC.Jaboyn = False
        End Try
        Assert.Equal("1 D R", TestDb.Scalar($"SELECT CONCAT_WS(' ', (SELECT COUNT(*) FROM clinic.pacscancel WHERE pc_chart = '00000007'), psldelflg, psltranflg) FROM exam.pslinf"))
        Assert.Equal("1", TestDb.Scalar($"SELECT jy_dc FROM {Jy}"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Setup_AutoAcceptStartsTimerAtOnce_TypeOneSwitchesWindow_ExitCloses()
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        TestDb.SaveSetup("01", "0")
        Dim f As frmExamInterface = Nothing, g As frmExamInterfaceType2 = Nothing
        Dim saved As Integer, keptWithTimer As Boolean
        ' WithWindows hands each shown window to this callback. The setup window's answer depends
        ' on how often it has been seen: the first time it ticks auto and picks type 0, later
        ' times untick auto and pick type 1.
        Dim seen = TestDb.WithWindows(AddressOf modExamInterface.Main,
                                      Sub(w)
                                          If TypeOf w Is frmExamSetup Then
                                              Dim st = CType(w, frmExamSetup)
                                              saved += 1
                                              st.chkAuto.Checked = (saved = 1)
                                              csCombo.SelectedValue(st.cmbExamType, 0) = If(saved = 1, "0", "1")
                                              st.cmdExamSetup.PerformClick()
                                          ElseIf TypeOf w Is frmExamInterface Then
                                              f = w
                                              f.cmdExamSetup.PerformClick()
                                              keptWithTimer = f.Visible AndAlso f.Timer1.Enabled
                                              f.cmdExamSetup.PerformClick()
                                          Else
                                              g = w
                                              g.btnExit.PerformClick()
                                          End If
                                      End Sub)
        ' The windows shown come in this order, and no message appears.
        Assert.Equal({"frmExamInterface", "frmExamSetup", "frmExamInterfaceType2"}, seen.Concat(TestDb.Messages))
        Assert.True(keptWithTimer)
        Assert.True(f.IsDisposed AndAlso g.IsDisposed)
    End Sub

End Class
