' Moves health-exam patients and orders into the clinic records. NewChartSave takes the next chart
' number, writes the patient row into wj and a default insurance row into bh, then marks the exam
' row as sent through SendFlagUpdate. ErJyMCSet finds an item code with McCheck or YsCheck, which
' fill a wysRecord, and ErJYSet turns that record into exjyR using header fields from exR, which
' ERSet resets. The routines share form-level state: SaupKiho, set by FindYuhung, must be filled
' before a bh row is built, and exR must hold the chart before JinryoDaegiSave writes a waiting
' row.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexEMRJiwon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModComRecord.modComRecord
Imports pelnodexVarSetup.varSetupComCod
Imports pelnodexVarSetup
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports GrapeCity.Spreadsheet
Imports MySql.Data.MySqlClient


Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    ' SQL 문자열 값 이스케이프
    Private Shared Function SqlText(ByVal value As String) As String
        ' If(value, "") turns Nothing into an empty string before escaping. No quotes are added
        ' here, so callers wrap the result in single quotes themselves.
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

#Region "검진 차트 등록하기 "
    ''' <summary>
    ''' Runs in a fixed order: chart number, then the wj row, whose new key Auto links the bh row,
    ''' and then the exam-side flag update that records the chart on pinInf and in the grid.
    ''' </summary>
    Private Sub NewChartSave(ByVal Ymd As String, ByVal pinR As modExamStructure.pinInfRecord,
                             ByVal Yuhyung As String)
        Dim iRs As DataTable
        Dim sql As String
        ' Kept only when the query returns no rows. IFNULL makes MAX yield '0' on an empty table,
        ' so that case also produces 00000001.
        Dim Chart As String = "00000001"

        Dim Jinchal As String = pinR.jinCod
        ' A blank exam department code falls back to esR.Jinchal.
        If Trim(Jinchal) = "" Then Jinchal = esR.Jinchal

        Dim Kwamok As String = ""
        ' jinchalMyungSeek fills Kwamok by reference.
        jinchalMyungSeek(Jinchal, Ymd, Kwamok)         ' 진료과명 transfer

        ' Nothing here assigns Injong, so wj_xray always receives an empty string.
        Dim Injong As String = ""

        ' Builds an eight-digit birth date from the resident number. The sex also comes from that
        ' number.
        Dim BirthDay As String = birthDaySeek1(pinR.resNum)            ' 생년월일
        Dim Sex As String = sexSeek(pinR.resNum)                       ' 성별 

        ' 차트 번호 구하기
        '-----------------------------------------------
        sql = "SELECT IFNULL(MAX(wj_chart), '0') as maxchart FROM wj " &
               "WHERE wj_etc4 <> '1' "
        ' Rows with wj_etc4 = '1' are left out of the maximum. New rows below write ' ' there, so
        ' they are counted next time.
        iRs = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count > 0 Then
            ' The max comes back as text, and Val ignores leading zeros.
            Chart = iRs.Rows(0)("maxchart")
            ' Example: maxchart '00001234' becomes 1234 + 1, formatted as '00001235'. A
            ' non-numeric max makes Val return 0, which gives '00000001'.
            Chart = Format(Val(Chart) + 1, "00000000")
        End If
        iRs.Dispose()
        ' 차트 번호 구하기
        '-----------------------------------------------

        If esR.chamgoCheck = "1" Then esR.Chamgo = "검진" + Ymd

        ' 차트 만들기
        '-----------------------------------------------
        sql = " REPLACE INTO wj "
        ' The column list and the value list must keep the same order. The contact columns appear
        ' in both lists only when esR.injukInfo is "1", so the two If branches must always change
        ' together.
        sql &= " (wj_auto, wj_chart, wj_suname, wj_csuname, wj_jumin, " +
               If(Trim(esR.injukInfo) = "1",
                  " wj_tel, wj_post, wj_juso, wj_bunji, " +
                  " wj_hptel, wj_email, ", "")
        sql &= "  wj_gongje , wj_fymd, wj_lymd, wj_chamgo, wj_kwamok, wj_jinchal, " +
               " wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_username, wj_hanbang, wj_etc1, wj_etc2, wj_etc3, " +
               " wj_um, wj_black, wj_memo, wj_wekuk, wj_birthday, wj_etc4, wj_etc5, wj_etc6, wj_etc7, wj_etc8, wj_enctype, wj_sex ) " +
               " VALUES ( "
        ' wj_auto gets NULL so the database assigns it. The name fills both name columns.
        ' Encryptsql's result goes in without quotes, so it has to be a complete SQL value
        ' expression.
        sql += " NULL, '" & Chart & "' , '" & SqlText(pinR.patNam) & "', '" & SqlText(pinR.patNam) & "', " & Encryptsql(pinR.resNum) & " , " +
               If(Trim(esR.injukInfo) = "1",
                  " '" & SqlText(pinR.phnNum) & "', '" & SqlText(pinR.zipCod) & "',  " &
                  " '" & SqlText(pinR.dtlAdr) & "', ' ', " & vbCrLf &
                  "  '" & SqlText(pinR.hpnNum) & "', '" & SqlText(pinR.emlAdr) & "', ", "")
        ' The first value '' goes to wj_gongje, and Ymd fills both wj_fymd and wj_lymd. The ' '
        ' placeholders line up one for one with the columns from wj_ibdc through wj_etc8. BirthDay
        ' sits after eight placeholders, matching wj_birthday.
        sql += " '', '" & SqlText(Ymd) & "', '" & SqlText(Ymd) & "', '" & SqlText(esR.Chamgo) & "', '" & SqlText(Kwamok) & "', " & vbCrLf &
                  " '" & SqlText(Jinchal) & "' , '" & Injong & "' , ' ' , ' ' , ' ' ,   '" & SqlText(User) & "', " & vbCrLf &
                  " ' ', ' ' , ' ', ' ', ' ', ' ', ' ', ' ', '" & SqlText(BirthDay) & "', ' ', ' ', ' ', " +
              " ' ', ' ', '" & SqlText(WSREC.Setup237) & "', '" & SqlText(Sex) & "' ) "
        ' Auto is passed to My_EXECUTE and then written as bh_wjauto. This is what ties the bh row
        ' to the wj row just created.
        Dim Auto As Double
        My_EXECUTE(myCon, sql, WSREC.DBDir, Auto)
        ' 차트 만들기
        '-----------------------------------------------

        ' 보험 기본 설정
        '---------------------------------------------------------------------------------
        FindYuhung(Yuhyung)
        ' bh_jungno receives this fixed value only for type "04". Every other type gets an empty
        ' string.
        Dim bhCode As String = If(Yuhyung = "04", "1234", "")
        ' SaupKiho was refreshed by FindYuhung just above, and an unknown type leaves it empty.
        ' bh_kwange is always '1'.
        sql = " REPLACE INTO bh  ( bh_auto, bh_wjauto, bh_chart, bh_chymd, bh_yuhyung, bh_saupkiho, bh_kwange, bh_piboname, " &
              "  bh_pibojumin, bh_jungno, bh_jongbl, bh_upchemyung, bh_sungkiho, bh_sagoymd, bh_okymd, bh_username, bh_enctype ) " &
              " VALUES (  NULL, '" & Auto & "', '" & Chart & "' , '" & SqlText(Ymd) & "' ,'" & SqlText(Yuhyung) & "' , '" & SqlText(SaupKiho) & "' , '1' "
        ' The name and encrypted resident number fill the insured-person columns. bh_enctype gets
        ' the same Setup237 value as wj_enctype.
        sql &= " , '" & SqlText(pinR.patNam) & "', " & Encryptsql(pinR.resNum) & ", '" & bhCode & "', '', '', '', '', '' , '', '" & SqlText(WSREC.Setup237) & "' ) "
        My_EXECUTE(myCon, sql, WSREC.DBDir)
        ' 보험 기본 설정
        '---------------------------------------------------------------------------------

        ' 검진 UPDATE 
        '----------------------------------------------------------------------------------------
        SendFlagUpdate(1, Ymd, pinR.exmNum, pinR.patNam, pinR.resNum, Chart)
        ' 검진 UPDATE 
        '----------------------------------------------------------------------------------------
    End Sub

#End Region

    ''' <summary>
    ''' Leaves Auto unchanged when no wj row has this chart, so callers must set it beforehand. If
    ''' several rows share the chart, the first one returned is used.
    ''' </summary>
    Private Sub FindWjAuto(ByVal Chart As String, ByRef Auto As Double)
        Dim sql As String = " SELECT wj_auto FROM wj WHERE wj_chart = '" & SqlText(Chart) & "' "
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count > 0 Then
            Auto = CDbl(iRs.Rows(0)("wj_auto"))
        End If
        iRs.Dispose()
    End Sub

    ''' <summary>
    ''' Gubun 1 marks a patient row in pinInf, and Gubun 2 marks an order row in pslInf. Any other
    ''' value does nothing.
    ''' </summary>
    Private Sub SendFlagUpdate(ByVal Gubun As Integer, ByVal Ymd As String, ByVal ExmNum As String, ByVal Suname As String, ByVal Jumin As String,
                               Optional ByVal Chart As String = "", Optional ByVal OdrCod As String = "", Optional ByVal JyAuto As String = "")
        Dim sql As String
        If Gubun = 1 Then
            ' Every non-deleted pinInf row for this date and exam number is updated, whatever its
            ' name. It gets flag 'R', send flag 'S', a yyyyMMddHHmmss timestamp and the chart
            ' number.
            sql = " UPDATE pinInf SET " &
                  "   pinDelFlg ='R' " &
                  " , pinTranFlg = 'S' " &
                  " , pinTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') " &
                  " , pinOcmNum = '" & SqlText(Chart) & "' " &
                  " WHERE pinAcpDte = '" & SqlText(Ymd) & "' " &
                  " AND pinExmNum = '" & SqlText(ExmNum) & "' " &
                  " AND ifnull(pinDelFlg, '') <> 'D' "
            ' Runs against the "exam" database, not WSREC.DBDir.
            My_EXECUTE(myCon, sql, "exam")

            ' 목록의 차트번호 갱신
            With sprKicho.Sheets(0)
                For i As Integer = 0 To .RowCount - 1
                    ' Rows whose first cell has no pinInfRecord tag are skipped.
                    If TypeOf .Cells(i, 0).Tag Is modExamStructure.pinInfRecord Then
                        Dim pinR As modExamStructure.pinInfRecord = CType(.Cells(i, 0).Tag, modExamStructure.pinInfRecord)
                        ' A grid row matches only on date, exam number, name and resident number
                        ' together. CDbl throws if ExmNum is not numeric. lastChart keeps the last
                        ' matched chart.
                        If pinR.acpDte = Ymd AndAlso pinR.exmNum = CDbl(ExmNum) AndAlso pinR.patNam = Suname AndAlso Replace(pinR.resNum, "-", "") = Jumin Then
                            ' The chart column is found by its string key, so renaming that column
                            ' breaks this update.
                            .Cells(i, .Columns("차트번호").Index).Value = Chart
                            lastChart = Chart
                        End If
                    End If
                Next
            End With
        ElseIf Gubun = 2 Then
            ' JyAuto goes into the SQL without quotes, so it must be a numeric literal. Only the
            ' row for this order code is marked.
            sql = String.Format("UPDATE pslInf SET " &
                                "   pslDelFlg ='R' " &
                                " , pslTranFlg = 'S' " &
                                " , pslTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') " &
                                " , pslOcmNum = '{0}' " &
                                " , pslTranAuto = {1} " &
                                " WHERE pslAcpDte = '{2}' " &
                                " And pslExmNum = '{3}' " &
                                " And pslOdrcod = '{4}' " &
                                " And ifnull(pslDelFlg, '') <> 'D' ",
                                SqlText(Chart), JyAuto, SqlText(Ymd), SqlText(ExmNum), SqlText(OdrCod))
            My_EXECUTE(myCon, sql, "exam")
        End If
    End Sub

    ''' <summary>
    ''' Adds a bh row only when none exists for this chart, wj key and insurance type, so repeated
    ''' calls do not duplicate it. The insert is logged by its new key.
    ''' </summary>
    Private Sub BhUpdate(ByVal wjAuto As Integer, ByVal Chart As String, ByVal Suname As String, ByVal Jumin As String,
                         ByVal Yuhyung As String, ByVal Ymd As String)
        Dim sql As String = String.Format("SELECT 1 FROM bh " &
                                          " WHERE Bh_chart = '{0}' " &
                                          " AND bh_wjauto = {1} " &
                                          " AND bh_yuhyung = '{2}' ", SqlText(Chart), wjAuto, SqlText(Yuhyung))
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count = 0 Then
            ' Must run before the insert is built, because SaupKiho feeds bh_saupkiho.
            FindYuhung(Yuhyung)
            Dim bhCode As String = If(Yuhyung = "04", "1234", "")
            Dim bhAuto As Long = 0
            sql = " REPLACE INTO bh "
            sql &= " ( bh_auto, bh_wjauto, bh_chart, bh_chymd, bh_yuhyung, bh_saupkiho, bh_kwange, bh_piboname, "
            sql &= "  bh_pibojumin, bh_jungno, bh_jongbl, bh_upchemyung, bh_sungkiho, bh_sagoymd, bh_okymd, bh_username, bh_enctype )  "
            sql &= " VALUES (  NULL, '" & wjAuto & "', '" & SqlText(Chart) & "' , '" & SqlText(Ymd) & "' ,'" & SqlText(Yuhyung) & "' , '" & SqlText(SaupKiho) & "' , '1' "
            sql &= " , '" & SqlText(Suname) & "' , " & Encryptsql(Jumin) & ", '" & bhCode & "', '', '', '', '', '', '', '" & SqlText(WSREC.Setup237) & "' )"
            ' bhAuto receives the key that the log filter uses, as in "AND bh_auto = 57".
            My_EXECUTE(myCon, sql, WSREC.DBDir, bhAuto)
            BhData.SaveLog(SaveLogKind.Insert, User, "검진연동", String.Format("AND bh_auto = {0}", bhAuto))
        End If
        iRs.Dispose()
    End Sub

    ' 보험유형의 사업장기호 찾기
    Private Sub FindYuhung(ByVal Yuh As String)
        ' Cleared first, so a type with no jh row leaves an empty code rather than the previous
        ' one.
        SaupKiho = ""
        ' LIMIT 1 keeps only the first matching jh row.
        Dim sql As String = String.Format("SELECT jh_saupkiho FROM jh WHERE jh_yuhyung ='{0}' LIMIT 1 ", SqlText(Yuh))
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count > 0 Then
            SaupKiho = Trim(iRs.Rows(0)("jh_saupkiho") & "")
        End If
        iRs.Dispose()
    End Sub

    ''' <summary>
    ''' Does nothing unless esR.injukInfo is "1". wj_jinchal is always overwritten, even with a
    ''' blank code. Phone, mobile and e-mail are written only when non-empty, so blank incoming
    ''' values never erase stored ones.
    ''' </summary>
    Private Sub KitaInfoUpdate(ByVal wjAuto As Double, ByVal chart As String, ByVal pinR As modExamStructure.pinInfRecord)
        If esR.injukInfo = "1" Then
            Dim sql As String = String.Format(" UPDATE wj SET " &
                                              "   wj_jinchal = '{0}' ", SqlText(pinR.jinCod))
            If pinR.phnNum <> "" Then
                sql &= String.Format(" , wj_tel = '{0}' ", SqlText(pinR.phnNum))
            End If
            If pinR.hpnNum <> "" Then
                sql &= String.Format(" , wj_hptel = '{0}' ", SqlText(pinR.hpnNum))
            End If
            If pinR.emlAdr <> "" Then
                sql &= String.Format(" , wj_email = '{0}' ", SqlText(pinR.emlAdr))
            End If
            sql &= String.Format(" WHERE wj_auto = {0} ", wjAuto)
            My_EXECUTE(myCon, sql, WSREC.DBDir)
            ' The log row is located by chart number, while the update itself was matched on
            ' wj_auto.
            WjData.SaveLog(SaveLogKind.Update, User, "검진연동", String.Format("AND wj_chart = '{0}'", SqlText(chart)))
        End If
    End Sub

    ' 주민번호로 생년월일 구하기
    Private Function birthDaySeek1(ByVal JuminNum As String) As String
        Dim BirthDay As String
        ' Expects the number without a dash, so the seventh character is the digit after the
        ' six-digit date. "9001011…" gives "19900101". With "900101-1…" the seventh character is
        ' the dash, and Case Else gives "18900101".
        Select Case Mid(JuminNum, 7, 1)
            Case "3", "4", "7", "8"
                BirthDay = "20" & Strings.Left(JuminNum, 6)
            Case "1", "2", "5", "6"
                BirthDay = "19" & Strings.Left(JuminNum, 6)
            Case Else
                BirthDay = "18" & Strings.Left(JuminNum, 6)
        End Select
        Return BirthDay
    End Function

    ''' <summary>
    ''' Copies the visit header from exR, the item data from wYs and the quantities from pslR into
    ''' exjyR. Every string-to-number conversion here throws on non-numeric input.
    ''' </summary>
    Private Sub ErJYSet(ByVal pslR As modExamStructure.pslInfRecord, ByVal Ymd As String, ByVal wYs As wysRecord, ByVal isMc As Boolean)
        Dim sql As String
        With exjyR
            .Saup = exR.Saup
            .Chart = exR.Chart
            .Weibgu = exR.Weibgu
            .Yuhyung = exR.Yuhyung
            .Jinchal = exR.Jinchal
            .Kwamok = exR.Kwamok
            .ysCode = wYs.Code
            .Myung = wYs.korMyung
            .Gu = "9"
            ' Gu starts at "9" and becomes "M" for spcRem "M", a bundle code, or a quantity of
            ' exactly "100". The later checks can still override it.
            If pslR.spcRem = "M" Or isMc Or pslR.odrQty = "100" Then .Gu = "M"
            .Wecode = wYs.Yewe
            .HCode = wYs.hCode
            .MCode = wYs.mCode
            .Danga = wYs.Danga
            .Jumsu = wYs.Danga
            ' odrTms "9" marks a special order: Gu "2", Ilto taken from odrQty, and Haesu and
            ' Chongto set to 1. For example, odrQty "3" gives Ilto 3 and Chongto 1.
            If pslR.odrTms = "9" Then
                .Gu = "2"
                .Ilto = CDbl(pslR.odrQty)
                .Haesu = 1
                .Chongto = 1
            Else
                .Ilto = CDbl(pslR.odrDay)
                .Haesu = CDbl(pslR.odrTms)
                .Chongto = CDbl(pslR.odrQty)
            End If
            ' A total of 99 clears Gu and counts as 1.
            If .Chongto = 99 Then
                .Gu = ""
                .Chongto = 1
            End If
            ' Example: Danga 1000, Ilto 2 and Chongto 3 give 6000. Haesu does not enter the
            ' amount.
            .Kumak = .Danga * .Ilto * .Chongto
            .hToyak = 1
            ' Defaults to 1 and uses wYs.Ilto only when that value is numeric.
            If IsNumeric(wYs.Ilto) Then .hToyak = CDbl(CDec(wYs.Ilto))
            .bCode = wYs.buCode
            .jCode = wYs.Wys2
            ' When bCode is set but jCode is empty, looks up a kt code starting with "19" whose
            ' kt_kita begins with bCode. jCode takes the code from its third character on, so
            ' "1905" gives "05".
            If Trim(.bCode) <> "" And .jCode = "" Then
                sql = String.Format(" SELECT kt_code FROM kt " &
                                    " WHERE left(kt_code,2) = '19' " &
                                    " AND left(kt_kita,2) = '{0}' ", SqlText(.bCode))
                Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
                If iRs.Rows.Count > 0 Then
                    exjyR.jCode = Mid(Trim(iRs.Rows(0)("kt_code") & ""), 3)
                End If
                iRs.Dispose()
            End If
            If Trim(.bCode) = "" Then .jCode = ""
            ' Strings are compared as text. Blank, "00", or anything not below "06" and not "09"
            ' gives "N". So "03" and "09" give "Y", while "07" gives "N".
            If Trim(.bCode) = "" Or Trim(.bCode) = "00" Or Not (Trim(.bCode) < "06" Or Trim(.bCode) = "09") Then
                .Send = "N"
            Else
                .Send = "Y"
            End If
            .dpCode = wYs.Sutakgu
            .SutakKiho = wYs.Yoyangno
            ' CDbl throws if Yakgu is not numeric. dpGubun is set only here; otherwise it stays
            ' Nothing (written as empty), because both callers pass a New exjyR.
            If .HCode = "09" And CDbl(wYs.Yakgu) = 1 And .dpCode <> "" And .SutakKiho <> "" Then .dpGubun = "01"
            .delFlg = "0"
            ' Only a pslInf delete flag "D" marks the line as deleted ("1").
            If pslR.delFlg = "D" Then .delFlg = "1"
        End With
    End Sub

    ''' <summary>
    ''' Returns MAX(jy_dup) + 1 over lines of this jy_jrauto whose jy_dc is not '1'. With no such
    ''' lines it returns 0 + 1 = 1. The database name is JinryoDir followed by esR.Saup.
    ''' </summary>
    Private Function MaxDupSeek(ByVal JrAuto As Double) As Integer
        Dim sql As String
        Dim Dup As Integer = 1
        sql = " SELECT IFNULL(MAX(jy_dup),0) as mdup FROM " & JYTABLE
        sql &= " WHERE jy_jrauto = " & JrAuto
        sql &= " AND jy_dc <> '1' "
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.JinryoDir & esR.Saup)
        If iRs.Rows.Count > 0 Then
            Dup = CInt(iRs.Rows(0)("mdup") + 1)
        End If
        iRs.Dispose()
        Return Dup
    End Function

    ''' <summary>
    ''' Returns False only when no active mc row exists: one that is unstopped or stops after Ymd,
    ''' and whose hmcode is not '97'. When the kt lookup fails, it shows a message and returns True
    ''' without filling wYs.
    ''' </summary>
    Private Function McCheck(ByVal mcCode As String, ByVal Ymd As String, ByRef wYs As wysRecord) As Boolean
        Dim sql As String
        Dim buCode As String = ""
        sql = " SELECT mc_hmcode, mc_myung FROM mc " &
              " WHERE mc_code = '" & SqlText(mcCode) & "' " &
              " AND ( mc_jungji = '' " &
              " OR mc_jungji > '" & SqlText(Ymd) & "' ) " &
              " AND mc_hmcode <> '97' "
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count = 0 Then
            iRs.Dispose()
            Return False
        End If

        Dim Myung As String = Trim(iRs.Rows(0)("mc_myung") & "")
        Dim hmCode As String = Strings.Left(Trim(iRs.Rows(0)("mc_hmcode") & ""), 2)
        iRs.Dispose()

        ' hmCode "99" skips the kt lookup, so buCode stays empty and ErJYSet later sets Send to
        ' "N".
        If Trim(hmCode) <> "99" Then
            sql = String.Format(" SELECT kt_kita FROM kt " &
                                " WHERE kt_code = '19{0}' ", SqlText(hmCode))
            iRs = My_SELECT(myCon, sql, WSREC.DBDir)
            If iRs.Rows.Count = 0 Then
                Msg("지원실 코드가 등록되지 않았습니다.!!", MessageBoxButtons.OK, 1, "")
                iRs.Dispose()
                Return True
            End If
            buCode = Strings.Left(iRs.Rows(0)("kt_kita") & "", 2)
            iRs.Dispose()
        End If

        ' A bundle gets price 0 and Ilto 1, so its ErJYSet amount is 0. Wys2 = hmCode becomes
        ' jCode, which skips ErJYSet's kt lookup.
        wYs.Yakgu = 0
        wYs.Code = mcCode
        wYs.korMyung = Myung
        wYs.Yewe = ""
        wYs.hCode = ""
        wYs.mCode = ""
        wYs.Danga = 0
        wYs.Ilto = 1
        wYs.buCode = buCode
        wYs.Wys2 = hmCode
        wYs.Sutakgu = ""
        wYs.Yoyangno = ""
        Return True
    End Function

    ''' <summary>
    ''' Fills wYs from the item code master (ys, its name from yj). False when the code is unknown or
    ''' stopped on Ymd.
    ''' </summary>
    Private Function YsCheck(ByVal Code As String, ByVal Ymd As String, ByRef wYs As wysRecord) As Boolean
        ' Uses bound parameters @p0 and @p1. The LEFT JOIN keeps the item when yj has no name, and
        ' IFNULL then gives ''. Only the first match is used.
        Dim iRs As DataTable = ParamSelect(" SELECT s.*, IFNULL(j.jk_kormyung, '') AS kormyung FROM ys s LEFT JOIN yj j ON j.ys_code = s.ys_code " &
                                           " WHERE s.ys_code = @p0 AND ( s.ys_jungji = '' OR s.ys_jungji > @p1 ) LIMIT 1 ", WSREC.DBDir, Code, Ymd)
        If iRs.Rows.Count = 0 Then
            iRs.Dispose()
            Return False
        End If
        Dim dr As DataRow = iRs.Rows(0)
        wYs.Code = Code
        wYs.korMyung = Trim(dr("kormyung") & "")
        wYs.Yewe = ""
        wYs.hCode = Trim(dr("ys_hcode") & "")
        wYs.mCode = Trim(dr("ys_mcode") & "")
        wYs.buCode = Trim(dr("ys_bucode") & "")
        wYs.Wys2 = ""
        ' Val turns a non-numeric price into 0. ys_yakgu is kept as text, and ErJYSet later
        ' converts it with CDbl.
        wYs.Danga = Val(dr("ys_danga") & "")
        wYs.Ilto = Trim(dr("ys_ilto") & "")
        wYs.Yakgu = Trim(dr("ys_yakgu") & "")
        wYs.Sutakgu = ""
        wYs.Yoyangno = ""
        iRs.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Fills exjyR for one component of a bundle as ErJYSet does for an order of one of each. False
    ''' when the code is unknown or stopped.
    ''' </summary>
    Private Function ErJyMCSet(ByVal Code As String, ByVal Ymd As String) As Boolean
        Dim wYs As New wysRecord
        ' The bundle table is tried first. YsCheck runs only when McCheck finds nothing.
        Dim isMc As Boolean = McCheck(Code, Ymd, wYs)
        If Not isMc AndAlso Not YsCheck(Code, Ymd, wYs) Then Return False
        ' A one-day, one-time, quantity-one order makes ErJYSet set Ilto, Haesu and Chongto to 1,
        ' so Kumak equals Danga. isMc is passed as False, so Gu stays "9" even for a bundle.
        Dim pslR As New modExamStructure.pslInfRecord
        pslR.odrDay = "1"
        pslR.odrTms = "1"
        pslR.odrQty = "1"
        pslR.spcRem = ""
        pslR.delFlg = ""
        ErJYSet(pslR, Ymd, wYs, False)
        Return True
    End Function

    ''' <summary>
    ''' Replaces exR with a new record holding fixed defaults. Chart, Jinchal, Suname, Sex and
    ''' Kwamok are left for the caller to set afterwards.
    ''' </summary>
    Private Sub ERSet()
        exR = New modExamStructure.examRecord
        exR.Saup = esR.Saup
        exR.Weibgu = "2"
        exR.Yuhyung = "06"
        exR.Chojae = "E"
        ' The current time as HHmm, so 14:05 becomes "1405".
        exR.Time = Format(Now, "HHmm")
        exR.Toyak = "0"
        exR.Gigan = 1
        exR.Age = "0"
        exR.Chongto = "0"
    End Sub

    ' 진료 대기 등록
    Private Sub JinryoDaegiSave(ByVal Ymd As String)
        ' Skips the insert when a held waiting row (jd_boryu '1') already exists for the same
        ' chart, department, type and date with jd_check not '2'.
        Dim sql As String = String.Format(" SELECT 1 FROM jd " &
                                          " WHERE jd_chart  = '{0}' " &
                                          " AND jd_jinchal = '{1}' " &
                                          " AND jd_yuhyung = '{2}' " &
                                          " AND jd_check <> '2' " &
                                          " AND jd_ymd = '{3}' " &
                                          " AND jd_boryu = '1' ",
                                          SqlText(exR.Chart), SqlText(exR.Jinchal), SqlText(exR.Yuhyung), SqlText(Ymd))
        Dim iRs As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If iRs.Rows.Count = 0 Then
            ' With sayuCheck "1", the reason is replaced by "검진" plus the date before it is
            ' written.
            If esR.sayuCheck = "1" Then esR.Sayu = "검진" + Ymd

            sql = " REPLACE INTO jd "
            sql &= " ( jd_ymd, jd_time, jd_chart, jd_jinchal, jd_saup, jd_check, jd_suname, jd_jumin, jd_sex, jd_nai, jd_boryu, jd_yuhyung, jd_chymd, jd_sayu, jd_username, "
            sql &= " jd_er, jd_chojae, jd_gongsang, jd_yewe, jd_etc1, jd_etc2, jd_etc3 ) "
            sql &= " VALUES ( "
            sql &= " '" & SqlText(Ymd) & "', '" & SqlText(exR.Time) & "', '" & SqlText(exR.Chart) & "', '" & SqlText(exR.Jinchal) & "', '" & SqlText(exR.Saup) & "', '0', "
            sql &= " '" & SqlText(exR.Suname) & "', '', '" & SqlText(exR.Sex) & "', '" & SqlText(exR.Age) & "', '1', '" & SqlText(exR.Yuhyung) & "', "
            ' jd_jumin is always empty, and jd_boryu '1' makes a later call for the same keys skip
            ' the insert. esR.Kwamok goes into jd_etc1, after jd_chojae 'E' and three blank
            ' columns.
            sql &= " '" & SqlText(Ymd) & "', '" & SqlText(esR.Sayu) & "', '" & SqlText(User) & "' , ' ', 'E', ' ', ' ', '" & SqlText(esR.Kwamok) & "', '', '' )"
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        End If
        iRs.Dispose()
        ' Runs whether or not a row was inserted.
        PStatusData.CancelCompletion(User, exR.Chart)
    End Sub

    ' 지원실 결과 전송
    Private Sub JiwonResultSend(ByVal Ymd As String, Optional ByVal ReSend As Boolean = False)
        ' DISTINCT plus preKey send each chart and exam number pair once. With chkNotSend checked,
        ' only rows already marked 'S' are sent.
        Dim sql As String = String.Format(" SELECT DISTINCT PslOcmNum, PslExmNum FROM pslInf " &
                                          " WHERE pslAcpDte = '{0}' " &
                                          " AND ifnull(pslDelFlg, '') <> 'D' ", SqlText(Ymd))
        If chkNotSend.Checked Then
            sql &= " AND UCASE(ifnull(pslTranFlg,'')) = 'S' "
        End If
        ' Reads from the "exam" database.
        Dim iRs As DataTable = My_SELECT(myCon, sql, "exam")
        Dim preKey As String
        If iRs.Rows.Count > 0 Then
            preKey = ""
            For Each dr As DataRow In iRs.Rows
                Dim ocmNum As String = Trim(dr("pslocmnum") & "")
                Dim Weibgu As String = "2"
                Dim exmNum As String = Trim(dr("pslexmnum") & "")
                ' preKey compares each pair only with the previous row, for example chart
                ' "00000012" with exam "3" gives "000000123".
                If preKey <> ocmNum & exmNum Then
                    ' Sends the lab results and then the reading results for each pair, always
                    ' with Weibgu "2".
                    LabInterface("0", esR.Saup, ocmNum, Ymd, exmNum, Weibgu, Nothing)
                    PandokResult("0", esR.Saup, ocmNum, Ymd, exmNum, Weibgu, Nothing)
                    preKey = ocmNum & exmNum
                End If
            Next
        End If
        iRs.Dispose()
        ' The completion message is shown only when isRunning is False.
        If Not isRunning Then
            Msg("지원실 결과 전송이 완료되었습니다!.", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

End Class
