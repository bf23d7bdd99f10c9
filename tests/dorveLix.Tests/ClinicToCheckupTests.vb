Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports dorveLix

''' <summary>frmExamInterfaceType2: clinic visits of this month go to exam (pininf, pslinf), results back as prsinf.</summary>
Public Class ClinicToCheckupTests

    ''' <summary>
    ''' Today's date as text. The visits, orders and expected grid cells all use it, so every seeded
    ''' row falls inside the searched month.
    ''' </summary>
    Private Shared ReadOnly Ymd As String = Date.Now.ToString("yyyyMMdd")
    ''' <summary>
    ''' Suffix of the monthly visit, order, support and lab-value tables, which the window reads by
    ''' the month of each date in the period.
    ''' </summary>
    Private Shared ReadOnly Ym As String = Date.Now.ToString("yyyyMM")

    ''' <summary>
    ''' Two patients; visit 101 (lab order 201 with values, imaging order 202 with a reading, bundle 203, cancelled
    ''' order 204 sent before), visit 102 already sent (jr_etc16 "1"), cancelled visit 103 sent before. The window shown.
    ''' </summary>
    Private Shared Function Arrange() As frmExamInterfaceType2
        ' The monthly tables are cloned from their templates before use, and IF NOT EXISTS lets
        ' later runs in the same month reuse them. Reset is given all four, so leftovers from an
        ' earlier run are cleared.
        TestDb.Exec($"CREATE TABLE IF NOT EXISTS jinryo01.jr{Ym} LIKE jinryo01.tpl_jr; CREATE TABLE IF NOT EXISTS jinryo01.jy{Ym} LIKE jinryo01.tpl_jy;
            CREATE TABLE IF NOT EXISTS clinic.ch{Ym} LIKE clinic.tpl_ch; CREATE TABLE IF NOT EXISTS clinic.la{Ym} LIKE clinic.tpl_la")
        ' Every table the arrangement fills is passed to Reset, along with the three exam tables
        ' the window writes, before anything is seeded.
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal", "clinic.wj", "clinic.bh", "clinic.jh", "clinic.breport", $"jinryo01.jr{Ym}", $"jinryo01.jy{Ym}",
                     $"clinic.ch{Ym}", $"clinic.la{Ym}", "exam.pininf", "exam.pslinf", "exam.prsinf")
        TestDb.AddBusinessAndRoom()
        TestDb.SaveSetup("01", "1")
        ' Patient 1 is insured through workplace 00000002, which clinic.jh names, with relation
        ' "2" and an encrypted insured-person number. Patient 2 has a blank post code, phone and
        ' e-mail and no workplace. Resident numbers are stored encrypted, and the target grid is
        ' expected to show them decrypted.
        TestDb.Exec("INSERT INTO clinic.wj (wj_chart, wj_suname, wj_jumin, wj_post, wj_juso, wj_tel, wj_hptel, wj_email, wj_enctype) VALUES
            ('00000001', '홍길동', AES_ENCRYPT('8001011234567', 'test-key'), '04500', '서울시 중구 1', '02-123-4567', '010-1234-5678', 'hong@a.kr', '1'),
            ('00000002', '김영희', AES_ENCRYPT('9002022345678', 'test-key'), '', '서울시 종로구 2', '', '', '', '1');
            INSERT INTO clinic.bh (bh_chart, bh_chymd, bh_yuhyung, bh_saupkiho, bh_kwange, bh_piboname, bh_pibojumin, bh_jungno, bh_enctype) VALUES
            ('00000001', '20240101', '04', '00000002', '2', '홍아버지', AES_ENCRYPT('5001011234567', 'test-key'), '12345', '1'),
            ('00000002', '20240101', '05', '', '', '김영희', AES_ENCRYPT('9002022345678', 'test-key'), '', '1');
            INSERT INTO clinic.jh (jh_saupkiho, jh_yuhyung, jh_saupmyung) VALUES ('00000002', '04', '회사')")
        ' Visit 101 is pending (jr_etc16 empty), 102 is already sent and 103 is cancelled by jr_dc
        ' "1". Of 101's orders, 201 is lab (bcode 03), 202 is imaging (05), 203 is a bundle (jy_gu
        ' "M") and 204 is cancelled. The seeded pininf and pslinf rows stand for earlier sends of
        ' 103 and of order 204, which a send flags "D". Support row 301 is checked and 302 is not,
        ' so HB under 302 never appears among the results. The breport row is the reading for 202.
        TestDb.Exec($"INSERT INTO jinryo01.jr{Ym} (jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_time, jr_username, jr_etc7, jr_etc16, jr_dc) VALUES
            (101, '01', '2', '00000001', '04', '01', '{Ymd}', '1', '0930', 'nurse', '3', '', ''),
            (102, '01', '2', '00000002', '05', '01', '{Ymd}', 'E', '1000', 'nurse', '', '1', ''),
            (103, '01', '2', '00000001', '04', '01', '{Ymd}', '1', '1100', 'nurse', '1', '', '1');
            INSERT INTO jinryo01.jy{Ym} (jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_gu, jy_bcode, jy_ilto, jy_haesu, jy_chongto, jy_dc) VALUES
            (201, 101, '01', '2', '00000001', '{Ymd}', 1, 'C3710', '일반혈액검사', '', '03', 1, 1, 1, ''),
            (202, 101, '01', '2', '00000001', '{Ymd}', 2, 'HA471', '흉부촬영', '', '05', 1, 1, 1, ''),
            (203, 101, '01', '2', '00000001', '{Ymd}', 3, 'MC100', '기본검진묶음', 'M', '03', 1, 1, 1, ''),
            (204, 101, '01', '2', '00000001', '{Ymd}', 4, 'AA154', '진찰료', '', '01', 1, 1, 1, '1');
            INSERT INTO exam.pininf (pinacpdte, pinexmnum, pinocmnum) VALUES ('{Ymd}', 103, '00000001');
            INSERT INTO exam.pslinf (pslacpdte, pslexmnum, pslodrnum, pslocmnum) VALUES ('{Ymd}', 103, 205, '00000001'), ('{Ymd}', 101, 204, '00000001');
            INSERT INTO clinic.ch{Ym} (ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_chart, ch_ymd, ch_gubun, ch_chk, ch_yscode, ch_dup) VALUES
            (301, 401, 101, 201, '00000001', '{Ymd}', '03', '1', 'C3710', 1), (302, 402, 101, 201, '00000001', '{Ymd}', '03', '0', 'C3710', 2);
            INSERT INTO clinic.la{Ym} (la_key, la_gdauto, la_chauto, la_subcode, la_values, la_dup, la_chk) VALUES
            ('01,2,00000001,04,01,{Ymd},03,01', 401, 301, 'WBC', '6.5', 1, '1'), ('01,2,00000001,04,01,{Ymd},03,01', 401, 301, 'RBC', '4.8', 2, '1'),
            ('01,2,00000001,04,01,{Ymd},03,01', 402, 302, 'HB', '13', 1, '1');
            INSERT INTO clinic.breport (bre_jrauto, bre_jyauto, bre_chart, bre_ymd, bre_yscode, bre_result, bre_dup) VALUES (101, 202, '00000001', '{Ymd}', 'HA471', '정상', 1)")
        Dim f As New frmExamInterfaceType2
        Assert.True(f.firstsetting())
        f.Show()
        ' Moving the start date to the 1st of the month makes the period cover the visits dated
        ' today.
        f.dtpSymd.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
        Return f
    End Function

    ''' <summary>
    ''' Each column is found by name in sheet.Columns and its cell is converted to text, so a ticked
    ''' box reads "True" and an empty cell reads "".
    ''' </summary>
    Private Shared Function Cells(sheet As SheetView, r As Integer, ParamArray cols() As String) As String()
        Return cols.Select(Function(c) Convert.ToString(sheet.Cells(r, sheet.Columns(c).Index).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Returns one column for every row, top to bottom, in the same text form as Cells.
    ''' </summary>
    Private Shared Function Col(sheet As SheetView, column As String) As String()
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) Convert.ToString(sheet.Cells(r, sheet.Columns(column).Index).Value)).ToArray()
    End Function

    ''' <summary>
    ''' The tab is set before the option and the click because one Search button serves both tabs.
    ''' The sheet returned is the results grid or the targets grid to match.
    ''' </summary>
    Private Shared Function Search(f As frmExamInterfaceType2, opt As RadioButton, Optional results As Boolean = False) As SheetView
        f.tabExam.SelectedTab = If(results, f.tabi검사결과조회, f.tabi검진대상자조회)
        opt.Checked = True
        f.btnSearch.PerformClick()
        Return If(results, f.sprList1, f.sprList0).Sheets(0)
    End Function

    <Fact>
    Public Sub SearchTargets_ListsVisitsOfTheMonthWithPatientAndInsurance_ByCompletion()
        Dim f = Arrange()
        ' Incomplete lists only visit 101, because 102 is already sent and cancelled 103 is not
        ' listed.
        Dim s = Search(f, f.opt미완료)
        Assert.Equal(1, s.RowCount)
        ' The row is ticked and resident numbers come back decrypted. 검진유형 and 보험코드 are both "4"
        ' here (jr_etc7 "3", type "04"), and the workplace name comes from clinic.jh.
        Assert.Equal({"True", Ymd, "101", "00000001", "홍길동", "8001011234567", "04500", "서울시 중구 1", "02-123-4567", "010-1234-5678", "hong@a.kr", "0930", "4", "4",
                      "00000002", "12345", "홍아버지", "5001011234567", "2", "20240101", "회사", "nurse", "01"},
                     Cells(s, 0, "C", "접수일자", "접수번호", "차트번호", "수진자명", "주민번호", "우편번호", "상세주소", "전화번호", "휴대전화", "e-Mail", "접수시간", "검진유형", "보험코드",
                           "사업장기호", "증번호", "피보험자성명", "피보험자주민번호", "관계", "취득일", "사업장명칭", "사용자", "진료실"))
        Assert.Equal({"102"}, Col(Search(f, f.opt완료), "접수번호"))
        ' All lists both open visits in visit order, still without cancelled 103.
        Assert.Equal({"101", "102"}, Col(Search(f, f.opt전체), "접수번호"))
        Assert.Empty(TestDb.Messages)
        ' Searching writes nothing; the only pininf row is the one seeded for visit 103.
        Assert.Equal(0, TestDb.Rows("SELECT * FROM exam.pininf WHERE pinexmnum <> 103").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchTargets_StartAfterEnd_ShowsMessageAndListsNothing()
        Dim f = Arrange()
        ' With tomorrow as the start date, the search stops with the message and leaves the grid
        ' empty.
        f.dtpSymd.Value = Date.Now.AddDays(1)
        Assert.Equal(0, Search(f, f.opt전체).RowCount)
        Assert.Equal({"시작일자가 종료일자보다 큽니다.!!"}, TestDb.Messages)
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchTargets_ListsEveryMonthOfThePeriod()
        Dim f = Arrange()
        Dim prev = Date.Now.AddMonths(-1)
        Dim pym = prev.ToString("yyyyMM")
        ' Last month's tables are not in Arrange's Reset list, so they are emptied here with
        ' DELETE. jr_etc16 is left at its default, and the All option lists these visits
        ' regardless.
        TestDb.Exec($"CREATE TABLE IF NOT EXISTS jinryo01.jr{pym} LIKE jinryo01.tpl_jr; CREATE TABLE IF NOT EXISTS jinryo01.jy{pym} LIKE jinryo01.tpl_jy;
            DELETE FROM jinryo01.jr{pym}; DELETE FROM jinryo01.jy{pym};
            INSERT INTO jinryo01.jr{pym} (jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_etc7) VALUES
            (91, '01', '2', '00000001', '04', '01', '{pym}15', '1', '1'), (92, '01', '2', '00000002', '05', '01', '{pym}16', 'E', '')")
        ' Starting on the 1st of last month makes the period span two months, and the expected
        ' order puts last month's visits before this month's.
        f.dtpSymd.Value = New Date(prev.Year, prev.Month, 1)
        Assert.Equal({"91", "92", "101", "102"}, Col(Search(f, f.opt전체), "접수번호"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SendTargets_WritesPatientsAndOrders_MarksVisit_PassesCancellationsOn()
        Dim f = Arrange()
        ' Send follows an incomplete search that lists only visit 101, and afterwards the target
        ' grid is expected empty.
        Search(f, f.opt미완료)
        f.btnSend.PerformClick()
        Assert.Equal(0, f.sprList0.Sheets(0).RowCount)
        Dim p = TestDb.Rows("SELECT pinexmnum, pinocmnum, pinpatnam, pinresnum, pinmdctyp, pininscod, pinreltyp, pinpasres, pinentnam, pinjincod, pindelflg FROM exam.pininf ORDER BY pinexmnum")
        ' Visit 101 gets a full patient row: medical type and insurance code "4", relation "2",
        ' the decrypted insured-person number, the workplace name and room "01". The seeded row of
        ' cancelled visit 103 keeps its blank fields and only gains the delete flag "D".
        Assert.Equal({"101|00000001|홍길동|8001011234567|4|4|2|5001011234567|회사|01|", "103|00000001|||||||||D"},
                     p.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        Dim o = TestDb.Rows("SELECT pslexmnum, pslodrnum, pslodrcod, pslodrqty, pslgumcod, pslspcrem, pslocsodrnum, psldelflg FROM exam.pslinf ORDER BY pslodrnum")
        ' Lab order 201 is written with an empty pslocsodrnum, while imaging 202 and bundle 203
        ' get "S". The bundle also carries "M" and its name. Cancelled order 204 and order 205 of
        ' cancelled visit 103 are only flagged "D".
        Assert.Equal({"101|201|C3710|1||||", "101|202|HA471|1|||S|", "101|203|MC100|1|M|기본검진묶음|S|", "101|204||||||D", "103|205||||||D"},
                     o.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        ' Visit 101 and cancelled visit 103 are now marked sent in jr_etc16, and 102 keeps its
        ' "1".
        Assert.Equal("101:1,102:1,103:1", TestDb.Scalar($"SELECT GROUP_CONCAT(jr_auto, ':', jr_etc16 ORDER BY jr_auto) FROM jinryo01.jr{Ym}"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SendTargets_SkipsWhatTheVendorHasTaken()
        Dim f = Arrange()
        ' A pintranflg of "S" on the patient row and a psltranflg of "R" on order 201 mark rows
        ' the exam side has taken, and the send leaves both as they are.
        TestDb.Exec($"INSERT INTO exam.pininf (pinacpdte, pinexmnum, pinocmnum, pinpatnam, pintranflg) VALUES ('{Ymd}', 101, '00000001', '전송됨', 'S');
            INSERT INTO exam.pslinf (pslacpdte, pslexmnum, pslodrnum, pslocmnum, pslodrcod, psltranflg) VALUES ('{Ymd}', 101, 201, '00000001', 'OLD', 'R')")
        Search(f, f.opt미완료)
        f.btnSend.PerformClick()
        Assert.Equal("전송됨", TestDb.Scalar($"SELECT pinpatnam FROM exam.pininf WHERE pinexmnum = 101"))
        ' Order 201 keeps code "OLD" while 202 and 203 are still written. The filter stops below
        ' 204 because 204 and above only carry delete flags.
        Assert.Equal("OLD,HA471,MC100", TestDb.Scalar($"SELECT GROUP_CONCAT(pslodrcod ORDER BY pslodrnum) FROM exam.pslinf WHERE pslexmnum = 101 AND pslodrnum < 204"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TargetRows_MapVisitKindInsuranceAndRelation()
        Dim f = Arrange()
        ' Seven visits cover combinations of type, chojae and jr_etc7. The bh rows give relation
        ' "3" for type 04, blank for 05 and "7" for 06, with no row for type 07.
        TestDb.Exec($"DELETE FROM jinryo01.jr{Ym}; DELETE FROM clinic.bh;
            INSERT INTO clinic.bh (bh_chart, bh_chymd, bh_yuhyung, bh_kwange) VALUES ('00000001', '20240101', '04', '3'), ('00000001', '20240101', '05', ''), ('00000001', '20240101', '06', '7');
            INSERT INTO jinryo01.jr{Ym} (jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_ymd, jr_chojae, jr_etc7) VALUES
            (1, '01', '2', '00000001', '04', '{Ymd}', '1', '1'), (2, '01', '2', '00000001', '05', '{Ymd}', 'F', '2'), (3, '01', '2', '00000001', '06', '{Ymd}', 'G', '4'),
            (4, '01', '2', '00000001', '06', '{Ymd}', 'E', ''), (5, '01', '2', '00000001', '04', '{Ymd}', 'E', '3'), (6, '01', '2', '00000001', '04', '{Ymd}', '2', '5'),
            (7, '01', '2', '00000001', '07', '{Ymd}', 'E', '')")
        Dim s = Search(f, f.opt전체)
        ' jr_etc7 "1" or "2" gives 검진유형 5, "4" gives 6, "3" gives 4, and empty with chojae "E"
        ' gives 1. Types 04 and 05 give 보험코드 4 and 5, and 06 gives none. Relation "3" passes
        ' through, while blank and "7" become 5. Visits 6 and 7 are absent, and the rows are
        ' sorted because grid order is not asserted.
        Assert.Equal({"1:5:4:3", "2:5:5:5", "3:6::5", "4:1::5", "5:4:4:3"},
                     Enumerable.Range(0, s.RowCount).Select(Function(r) String.Join(":", Cells(s, r, "접수번호", "검진유형", "보험코드", "관계"))).OrderBy(Function(x) x))
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchResults_ListsValuesOfCheckedSupportRowsAndReadings()
        Dim f = Arrange()
        Search(f, f.opt미완료)
        f.btnSend.PerformClick()
        Dim s = Search(f, f.opt전체, True)
        ' Lab values come only from la rows under checked support row 301, so HB is absent. The
        ' breport reading has no sub-code, and odrNum holds the jy order number.
        Assert.Equal({"True|" & Ymd & "|101|00000001|C3710|WBC|6.5|201", "True|" & Ymd & "|101|00000001|C3710|RBC|4.8|201", "True|" & Ymd & "|101|00000001|HA471||정상|202"},
                     Enumerable.Range(0, s.RowCount).Select(Function(r) String.Join("|", Cells(s, r, "C", "접수일자", "접수번호", "차트번호", "검사코드", "서브코드", "결과", "odrNum"))))
        ' Incomplete lists only lab order 201, since imaging 202 already got "S" when the targets
        ' were sent.
        Assert.Equal({"C3710"}, Col(Search(f, f.opt미완료, True), "검사코드").Distinct())
        ' Listing results writes nothing to prsinf.
        Assert.Equal("0", TestDb.Scalar("SELECT COUNT(*) FROM exam.prsinf"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SendResults_WritesTickedRows_MarksOrders_CompletesPatient()
        Dim f = Arrange()
        Search(f, f.opt미완료)
        f.btnSend.PerformClick()
        Search(f, f.opt전체, True)
        f.btnSend.PerformClick()
        Assert.Equal(0, f.sprList1.Sheets(0).RowCount)
        ' There is one prsinf row per ticked result, with a blank sub-code for the imaging
        ' reading.
        Assert.Equal("C3710:RBC:4.8,C3710:WBC:6.5,HA471::정상", TestDb.Scalar("SELECT GROUP_CONCAT(prslabcod, ':', prslabsubcod, ':', prsmzhmnt ORDER BY prslabcod, prslabsubcod) FROM exam.prsinf WHERE prsexmnum = 101"))
        ' Order 201 gets pslocsodrnum "S" once its results go out, and patient 101 gets pinchkdte
        ' "S" because no order is left open.
        Assert.Equal("S", TestDb.Scalar("SELECT pslocsodrnum FROM exam.pslinf WHERE pslodrnum = 201"))
        Assert.Equal("S", TestDb.Scalar("SELECT pinchkdte FROM exam.pininf WHERE pinexmnum = 101"))

        ' Nothing listed: the message, nothing sent.
        TestDb.Exec("DELETE FROM exam.prsinf")
        ' The grid emptied after the previous send, so this click meets the no-data message.
        f.btnSend.PerformClick()
        Assert.Equal({"전송할 결과 데이터가 없습니다.!!"}, TestDb.Messages)
        Assert.Equal("0", TestDb.Scalar("SELECT COUNT(*) FROM exam.prsinf"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SendResults_CompletesPatientOnlyWhenNoOrderIsLeftOpen()
        Dim f = Arrange()
        ' Extra lab order 206 for visit 101 has no values anywhere, so it stays open after the
        ' targets are sent.
        TestDb.Exec($"INSERT INTO jinryo01.jy{Ym} (jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_ymd, jy_dup, jy_yscode, jy_bcode) VALUES (206, 101, '01', '2', '00000001', '{Ymd}', 5, 'C3711', '03')")
        Search(f, f.opt미완료)
        f.btnSend.PerformClick()
        Dim s = Search(f, f.opt미완료, True)
        ' Unticking the second row (RBC) leaves only WBC to send.
        s.Cells(1, 0).Value = False
        f.btnSend.PerformClick()
        Assert.Equal("C3710:WBC", TestDb.Scalar("SELECT GROUP_CONCAT(prslabcod, ':', prslabsubcod) FROM exam.prsinf"))
        ' pinchkdte stays empty because order 206 is still open.
        Assert.Equal("", TestDb.Scalar("SELECT pinchkdte FROM exam.pininf WHERE pinexmnum = 101"))

        ' The open order cancelled: the next send completes the patient.
        TestDb.Exec("UPDATE exam.pslinf SET psldelflg = 'D' WHERE pslodrnum = 206")
        Search(f, f.opt전체, True)
        ' With 206 flagged deleted, visit 101 has no open order left, so this send sets pinchkdte.
        f.btnSend.PerformClick()
        Assert.Equal("S", TestDb.Scalar("SELECT pinchkdte FROM exam.pininf WHERE pinexmnum = 101"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AutomaticMode_HidesControls_TimerSendsOnSetupComputerOnly_ManualShowsThemAgain()
        Dim f = Arrange()
        modCommon.ComNameSeek()
        ' Timer1_Tick is private, so it is invoked by reflection with the arguments a timer event
        ' would pass.
        Dim tick = Sub() GetType(frmExamInterfaceType2).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
        f.opt자동전송.Checked = True
        ' Automatic mode hides the method box and both buttons, locks the start date, starts the
        ' timer and forces the incomplete option.
        Assert.Equal({False, False, False, False, True, True}, {f.gb처리방법.Visible, f.btnSearch.Visible, f.btnSend.Visible, f.dtpSymd.Enabled, f.Timer1.Enabled, f.opt미완료.Checked})
        ' When the saved interface computer name differs from this machine's, a tick sends
        ' nothing.
        modCommon.clientSetupSave("검진 Setup", "인터페이스컴퓨터이름", "OTHER-PC")
        tick()
        Assert.Equal("0", TestDb.Scalar("SELECT COUNT(*) FROM exam.pininf WHERE pinexmnum = 101"))
        ' With this machine's name saved, a single tick sends both the targets and the results.
        ' Visit 101 ends complete and prsinf holds RBC and WBC.
        modCommon.clientSetupSave("검진 Setup", "인터페이스컴퓨터이름", Environment.MachineName)
        tick()
        Assert.Equal("S", TestDb.Scalar("SELECT pinchkdte FROM exam.pininf WHERE pinexmnum = 101"))
        Assert.Equal("RBC,WBC", TestDb.Scalar("SELECT GROUP_CONCAT(prslabsubcod ORDER BY prslabsubcod) FROM exam.prsinf"))
        Assert.Equal(0, f.sprList0.Sheets(0).RowCount)
        ' Manual mode restores the controls, stops the timer and saves the automatic setting as
        ' "0".
        f.opt수동전송.Checked = True
        Assert.Equal({True, True, True, True, False}, {f.gb처리방법.Visible, f.btnSearch.Visible, f.btnSend.Visible, f.dtpSymd.Enabled, f.Timer1.Enabled})
        Assert.Equal("0", modExamInterface.esR.autoAccept)
        f.Close()
    End Sub

    <Fact>
    Public Sub SetupChoosingTypeZero_SwitchesWindow_ExitCloses()
        ' Only business and room data is reset, because this test only follows the windows.
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        TestDb.SaveSetup("01", "1")
        ' Type "1" → setup "0" → type "0" window → setup "1" → a new type "1" window → 종료.
        Dim windows As New List(Of Form)
        ' Each window Main opens is handed to the callback in turn, and windows.Count tells the
        ' callback which step it is at.
        TestDb.WithWindows(AddressOf modExamInterface.Main,
                           Sub(w)
                               windows.Add(w)
                               If TypeOf w Is frmExamSetup Then
                                   ' The first setup window (second window overall) picks type
                                   ' "0", and the second one picks "1".
                                   csCombo.SelectedValue(CType(w, frmExamSetup).cmbExamType, 0) = If(windows.Count = 2, "0", "1")
                                   CType(w, frmExamSetup).cmdExamSetup.PerformClick()
                               ElseIf TypeOf w Is frmExamInterface Then
                                   CType(w, frmExamInterface).cmdExamSetup.PerformClick()
                               ElseIf windows.Count = 1 Then
                                   CType(w, frmExamInterfaceType2).btnExamSetup.PerformClick()
                               Else
                                   CType(w, frmExamInterfaceType2).btnExit.PerformClick()
                               End If
                           End Sub)
        ' Messages are appended after the names, so this equality also shows that no message was
        ' raised.
        Assert.Equal({"frmExamInterfaceType2", "frmExamSetup", "frmExamInterface", "frmExamSetup", "frmExamInterfaceType2"}, windows.Select(Function(w) w.Name).Concat(TestDb.Messages))
        Assert.Equal("1", modExamInterface.esR.intfType)
        ' Switching back opens a new window rather than reusing the first one. The first window,
        ' the type-"0" window and the last window all end disposed.
        Assert.NotSame(windows(0), windows(4))
        Assert.True(windows(0).IsDisposed AndAlso windows(2).IsDisposed AndAlso windows(4).IsDisposed)
    End Sub

End Class
