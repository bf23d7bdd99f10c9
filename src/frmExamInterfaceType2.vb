Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports System.data.oledb
Imports MySql.Data.MySqlClient
Partial Public Class frmExamInterfaceType2

    ''' <summary>
    ''' Becomes True in the Load handler. Until then the option-button handler does nothing, so
    ''' checking an option before the form loads neither writes esR.autoAccept nor starts or stops
    ''' the timer.
    ''' </summary>
    Dim FormLoadChk As Boolean
    ''' <summary>
    ''' Re-entry guard for Timer1_Tick. examListLoad calls DoEvents, which pumps messages while a
    ''' run is in progress. Without this flag, a tick arriving in that window could start a second
    ''' pass over the same rows.
    ''' </summary>
    Dim isRunning As Boolean

    Private ReadOnly Property JinDB As String
        Get
            ' Name of the database that holds the monthly jr and jy tables. It is built from the
            ' configured directory value followed by the business code esR.Saup, so each business
            ' code reads its own set of month tables.
            Return WSREC.JinryoDir & esR.Saup
        End Get
    End Property

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string before MySqlHelper escapes the
    ''' text. It is applied to the quoted text values of the REPLACE statements and the pslinf
    ''' update after a result insert. Numeric keys such as exmNum and odrNum are concatenated
    ''' without it.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    Public Sub New()
        InitializeComponent()
        SpreadSetCursor(Me)
        ' Both grids start empty. examListLoad derives its first row index from RowCount - 1, so
        ' it starts at -1 and the first record lands in row 0.
        sprList0.Sheets(0).RowCount = 0
        sprList1.Sheets(0).RowCount = 0
    End Sub

    Private Sub frmExamInterfaceType2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' From here on, option changes are written back to esR.autoAccept.
        FormLoadChk = True

    End Sub
    ''' <summary>
    ''' Reflects esR.autoAccept in the two option buttons and applies the matching mode. It then
    ''' sets the default range to the last seven days ending now. It always returns True.
    ''' </summary>
    Public Function firstsetting() As Boolean
        If Trim(esR.autoAccept) = "1" Then
            opt자동전송.Checked = True
        Else
            opt수동전송.Checked = True
        End If
        autoSendingSetting()

        dtpSymd.Value = DateTime.Now.AddDays(-7)
        dtpEymd.Value = DateTime.Now
        Return True
    End Function
    ''' <summary>
    ''' Switches between automatic and manual transfer. In automatic mode the timer runs, the search
    ''' and send controls are hidden, and the date range is locked to the last seven days. In manual
    ''' mode the timer stops and those controls return.
    ''' </summary>
    Private Sub autoSendingSetting()
        If Trim(esR.autoAccept) = "1" Then
            Timer1.Start()
            gb처리방법.Visible = False
            btnSearch.Visible = False
            btnSend.Visible = False

            dtpSymd.Enabled = False
            dtpEymd.Enabled = False
            ' Forces the "unprocessed only" filter, so examLoadFromJinryo passes nProcess "0" on
            ' every tick and each run picks up only rows not yet transferred.
            opt미완료.Checked = True
            dtpSymd.Value = DateTime.Now.AddDays(-7)
            dtpEymd.Value = DateTime.Now
        Else
            Timer1.Stop()
            gb처리방법.Visible = True
            btnSearch.Visible = True
            btnSend.Visible = True

            dtpSymd.Enabled = True
            dtpEymd.Enabled = True
        End If
    End Sub


    Private Sub btnExamSetup_Click(sender As Object, e As EventArgs) Handles btnExamSetup.Click
        examSetupShow()
        ' If the setup dialog changed esR.intfType away from "1", this form sets notEnd and closes
        ' itself. The statements after Close still execute.
        If Trim(esR.intfType) <> "1" Then
            notEnd = True
            Me.Hide()
            Me.Close()
        End If
        ' The setup dialog may have changed esR.autoAccept, so the options and the mode are
        ' applied again. After Load, checking an option also fires the CheckedChanged handler,
        ' which writes the same value back.
        If Trim(esR.autoAccept) = "1" Then
            opt자동전송.Checked = True
        Else
            opt수동전송.Checked = True
        End If
        autoSendingSetting()

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        ' Which grid is cleared and reloaded depends on the selected tab's name. A tab with any
        ' other name does nothing.
        Select Case tabExam.SelectedTab.Name
            Case "tabi검진대상자조회"
                sprList0.Sheets(0).RowCount = 0
                ' Manual search of the patient list. notAutoAccept True fills sprList0 only. Apart
                ' from the cancellation marks that examDeleteListLoad writes, nothing is stored.
                examLoadFromJinryo(True)
            Case "tabi검사결과조회"
                sprList1.Sheets(0).RowCount = 0
                ' resultOnly True skips the month loop over jr tables and only reads stored pininf
                ' rows and their results into sprList1.
                examLoadFromJinryo(True, True)
        End Select
    End Sub

    ''' <summary>
    ''' Shared loader for the manual search and the timer. With notAutoAccept True, rows go only to
    ''' the grids. With False, receipts, order lines and results are written straight into the exam
    ''' database. resultOnly limits the work to the result stage.
    ''' </summary>
    Private Sub examLoadFromJinryo(Optional notAutoAccept As Boolean = False, Optional resultOnly As Boolean = False)


        Dim fromDate As DateTime = dtpSymd.Value
        Dim toDate As DateTime = dtpEymd.Value
        ' "2" matches no Case in the query builders, so when neither status option is checked,
        ' processed and unprocessed rows are both read. opt미완료 yields "0" and opt완료 yields "1".
        Dim nProcess As String = "2"

        ' Only business codes 1 to 4 are processed. A non-numeric code gives Val 0, and the method
        ' returns without any message.
        If Val(esR.Saup) < 1 Or Val(esR.Saup) > 4 Then Exit Sub

        ' Both dates are fixed-width yyyyMMdd strings, so comparing them as text orders them
        ' correctly. The warning is shown only for a manual search; the timer exits silently.
        If fromDate.ToString("yyyyMMdd") > toDate.ToString("yyyyMMdd") Then
            If notAutoAccept = True Then
                Msg("시작일자가 종료일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            End If
            Exit Sub
        End If


        If opt미완료.Checked = True Then
            nProcess = "0"
        ElseIf opt완료.Checked = True Then
            nProcess = "1"
        End If

        Dim Fymd As String = fromDate.ToString("yyyyMMdd")
        Dim Lymd As String = toDate.ToString("yyyyMMdd")

        If resultOnly = False Then
            ' Starts at the first day of the start month so every month touched by the range is
            ' visited. For example, from the 25th of month 1 to the 3rd of month 3, the month
            ' starts 1, 2 and 3 are each ≤ the end date, so examListLoad runs three times. The
            ' next start, month 4, ends the loop.
            Dim monthStart As DateTime = New DateTime(fromDate.Year, fromDate.Month, 1)
            Do
                examListLoad(monthStart.ToString("yyyyMM"), Fymd, Lymd, nProcess, notAutoAccept)
                monthStart = monthStart.AddMonths(1)
            Loop While monthStart.ToString("yyyyMMdd") <= toDate.ToString("yyyyMMdd")
        End If

        ' The timer (notAutoAccept False) runs the result stage after the list stage. A manual
        ' search runs it only from the results tab, so the list tab never touches sprList1.
        If notAutoAccept = False Or resultOnly = True Then
            examResultLoad(Fymd, Lymd, nProcess, notAutoAccept)
        End If

    End Sub

    ''' <summary>
    ''' Reads one month's eligible receipts from jr{Ym}, completes each with patient and insurance
    ''' data from injukSeek, and then either appends it to sprList0 or writes it to pininf/pslinf.
    ''' It returns False when a month table is missing or no receipt matches. Otherwise it returns
    ''' True, even if every row was skipped.
    ''' </summary>
    Private Function examListLoad(Ym As String, Fymd As String, Lymd As String, nProcess As String, Optional notAutoAccept As Boolean = False) As Boolean

        Dim jrTbl As String = "jr" & Ym
        ' Both month tables must exist, because pslInfLoad later reads the order lines from jy{Ym}
        ' for the same month.
        If TableExists(JinDB, jrTbl) = False Then Return False

        Dim jyTbl As String = "jy" & Ym
        If TableExists(JinDB, jyTbl) = False Then Return False

        ' Cancelled receipts are marked as deleted in the exam database before the active ones are
        ' read. This also happens during a manual search, not only in automatic mode.
        examDeleteListLoad(Fymd, Lymd, jrTbl)

        Dim tSql As String = " SELECT * FROM " & jrTbl & " "
        tSql &= " WHERE jr_saup = '" & esR.Saup & "' "
        tSql &= " AND jr_weibgu = '2' "
        tSql &= " AND jr_ymd >= '" & Fymd & "' "
        tSql &= " AND jr_ymd <= '" & Lymd & "' "
        tSql &= " AND NOT ( jr_yuhyung IN ( '07', '08' ) ) "
        ' These checks on jr_yuhyung, jr_chojae and jr_etc7 decide which receipts qualify for
        ' transfer. The mdcTyp mapping further down relies on the same jr_chojae and jr_etc7
        ' values.
        tSql &= " AND (( jr_chojae IN ( '1', '2', '3', '4', '5', '6', '7', '8', 'F', 'G' ) AND jr_etc7 IN ( '1', '2', '3', '4' )) OR jr_chojae = 'E' ) "

        ' jr_etc16 = '1' is the processed mark that pinInfInsert and examDeleteListLoad set on the
        ' source row. "0" keeps rows without it, "1" keeps rows with it, and "2" adds no
        ' condition.
        Select Case Trim(nProcess)
            Case "0"
                tSql &= " AND jr_etc16 <> '1' "
            Case "1"
                tSql &= " AND jr_etc16 = '1' "
        End Select
        ' Cancelled receipts (jr_dc = '1') are left to examDeleteListLoad above.
        tSql &= " AND jr_dc <> '1' "
        tSql &= " ORDER BY jr_chart ASC, jr_yuhyung ASC "


        Dim myDt As DataTable = My_SELECT(myCon, tSql, JinDB)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If


        ' Continues after the rows already in the grid. Each month call trims RowCount to the last
        ' data row + 1, so the next month's rows follow directly after the previous month's.
        Dim rCnt As Integer = sprList0.Sheets(0).RowCount - 1
        With sprList0.Sheets(0)
            For Each dR As DataRow In myDt.Rows

                ' Lets the UI process messages while rows are handled. This is also why
                ' Timer1_Tick needs isRunning.
                DoEvents(30)

                Dim yuhyung As String = Trim(dR("jr_yuhyung") & "")
                Dim chojae As String = Trim(dR("jr_chojae") & "")
                Dim byungmok As String = Trim(dR("jr_etc7") & "")

                Dim pinInf As New pinInfRecord
                pinInf.acpDte = Trim(dR("jr_ymd") & "")
                pinInf.exmNum = dR("jr_auto")
                pinInf.ocmNum = Trim(dR("jr_chart") & "")
                pinInf.acpTim = Trim(dR("jr_time") & "")
                pinInf.uidCod = Trim(dR("jr_username") & "")
                pinInf.jinCod = Trim(dR("jr_jinchal") & "")


                ' Maps the chojae/etc7 pair to mdcTyp. For example, chojae "3" with etc7 "3" gives
                ' "4". chojae "E" with an etc7 outside 1 to 4 gives "1". chojae "7" or "8" passes
                ' the query but matches no case here, so mdcTyp keeps the record's initial value.
                Select Case UCase(chojae)
                    Case "1", "2", "3", "4", "5", "6", "F", "G"
                        Select Case Trim(byungmok)
                            Case "1", "2"
                                pinInf.mdcTyp = "5"
                            Case "3"
                                pinInf.mdcTyp = "4"
                            Case "4"
                                pinInf.mdcTyp = "6"
                        End Select
                    Case "E"
                        Select Case Trim(byungmok)
                            Case "1", "2"
                                pinInf.mdcTyp = "5"
                            Case "3"
                                pinInf.mdcTyp = "4"
                            Case "4"
                                pinInf.mdcTyp = "6"
                            Case Else
                                pinInf.mdcTyp = "1"
                        End Select
                End Select

                ' Only yuhyung "04" and "05" set insCod. Other types leave it at the record's
                ' initial value.
                Select Case Trim(yuhyung)
                    Case "04"
                        pinInf.insCod = "4"
                    Case "05"
                        pinInf.insCod = "5"
                End Select

                ' A receipt with no matching patient and insurance record is dropped completely:
                ' it is neither shown nor written.
                If injukSeek(pinInf.ocmNum, yuhyung, pinInf.acpDte, pinInf) = False Then Continue For

                If notAutoAccept = True Then
                    rCnt += 1
                    ' Grows the sheet in blocks of 100 ahead of the write position. With RowCount
                    ' 0 and rCnt 0, the test 0 >= -1 holds, so RowCount becomes 100. The surplus
                    ' rows are trimmed after the loop.
                    If rCnt >= .RowCount - 1 Then
                        .RowCount += 100
                    End If
                    ' The full record rides in the first cell's Tag. examListSend reads it back
                    ' from there instead of rebuilding it from the visible cells.
                    .Cells(rCnt, 0).Tag = pinInf

                    .Cells(rCnt, .Columns("C").Index).Value = True
                    .Cells(rCnt, .Columns("접수일자").Index).Value = pinInf.acpDte
                    .Cells(rCnt, .Columns("접수번호").Index).Value = pinInf.exmNum
                    .Cells(rCnt, .Columns("차트번호").Index).Value = pinInf.ocmNum
                    .Cells(rCnt, .Columns("수진자명").Index).Value = pinInf.patNam
                    .Cells(rCnt, .Columns("주민번호").Index).Value = pinInf.resNum
                    .Cells(rCnt, .Columns("우편번호").Index).Value = pinInf.zipCod
                    .Cells(rCnt, .Columns("상세주소").Index).Value = pinInf.dtlAdr
                    .Cells(rCnt, .Columns("전화번호").Index).Value = pinInf.phnNum
                    .Cells(rCnt, .Columns("접수시간").Index).Value = pinInf.acpTim
                    .Cells(rCnt, .Columns("검진유형").Index).Value = pinInf.mdcTyp
                    .Cells(rCnt, .Columns("참고사항").Index).Value = pinInf.refCmd
                    .Cells(rCnt, .Columns("e-Mail").Index).Value = pinInf.emlAdr
                    .Cells(rCnt, .Columns("휴대전화").Index).Value = pinInf.hpnNum
                    .Cells(rCnt, .Columns("보험코드").Index).Value = pinInf.insCod
                    .Cells(rCnt, .Columns("사업장기호").Index).Value = pinInf.assCod
                    .Cells(rCnt, .Columns("증번호").Index).Value = pinInf.insNum
                    .Cells(rCnt, .Columns("피보험자성명").Index).Value = pinInf.pasNam
                    .Cells(rCnt, .Columns("피보험자주민번호").Index).Value = pinInf.pasRes
                    .Cells(rCnt, .Columns("관계").Index).Value = pinInf.relTyp
                    .Cells(rCnt, .Columns("취득일").Index).Value = pinInf.adpDte
                    .Cells(rCnt, .Columns("종료일").Index).Value = pinInf.expDte
                    .Cells(rCnt, .Columns("사업장명칭").Index).Value = pinInf.entNam
                    .Cells(rCnt, .Columns("수정일시").Index).Value = pinInf.updDtm
                    .Cells(rCnt, .Columns("사용자").Index).Value = pinInf.uidCod
                    .Cells(rCnt, .Columns("1차검진일자").Index).Value = pinInf.chkDte
                    .Cells(rCnt, .Columns("전송여부").Index).Value = pinInf.tranFlg
                    .Cells(rCnt, .Columns("전송일시").Index).Value = pinInf.tranDtm
                    .Cells(rCnt, .Columns("삭제여부").Index).Value = pinInf.delFlg
                    .Cells(rCnt, .Columns("진료실").Index).Value = pinInf.jinCod

                Else
                    ' Automatic mode stores the receipt first and then its order lines, both keyed
                    ' by acpDte, exmNum and ocmNum.
                    pinInfInsert(pinInf, jrTbl)
                    pslInfLoad(pinInf, jyTbl)
                End If


            Next
            If notAutoAccept = True Then
                ' Drops the unused rows left over from the 100-row growth.
                .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Finds cancelled receipts (jr_dc = '1') in the range that are not yet processed. For each, it
    ''' marks the pslinf lines and the pininf row 'D' and sets jr_etc16 = '1' on the source row, so
    ''' a cancellation is handled once. It returns False when there are none.
    ''' </summary>
    Private Function examDeleteListLoad(Fymd As String, Lymd As String, jrTbl As String) As Boolean

        Dim tSql As String = $"
            SELECT * FROM {jrTbl}
            WHERE jr_saup = '" & esR.Saup & "' 
            AND jr_weibgu = '2' 
            AND jr_ymd >= '" & Fymd & "' 
            AND jr_ymd <= '" & Lymd & "' 
            AND NOT ( jr_yuhyung IN ( '07', '08' ) ) 
            AND (( jr_chojae IN ( '1', '2', '3', '4', '5', '6', 'F', 'G' ) AND jr_etc7 IN ( '1', '2', '3', '4' )) OR jr_chojae = 'E' ) 
            AND jr_etc16 <> '1' 
            AND jr_dc = '1' 
            ORDER BY jr_chart ASC, jr_yuhyung ASC "
        Dim myDt As DataTable = My_SELECT(myCon, tSql, JinDB)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If


        For Each dR As DataRow In myDt.Rows
            Dim pinInf As New pinInfRecord
            pinInf.acpDte = Trim(dR("jr_ymd") & "")
            pinInf.exmNum = dR("jr_auto")
            pinInf.ocmNum = Trim(dR("jr_chart") & "")

            ' 'D' rows are excluded later by the delete-flag filters in examResultLoad,
            ' examPslLoad and examResultEnding.
            pinInf.delFlg = "D"
            tSql = " UPDATE pslinf SET "
            tSql &= " psldelflg = '" & pinInf.delFlg & "' "
            tSql &= " WHERE pslacpdte = '" & pinInf.acpDte & "' "
            tSql &= " AND pslexmnum = " & pinInf.exmNum & " "
            tSql &= " AND pslocmnum = '" & pinInf.ocmNum & "'; "

            tSql &= " UPDATE pininf SET "
            tSql &= " pindelflg = '" & pinInf.delFlg & "' "
            tSql &= " WHERE pinacpdte = '" & pinInf.acpDte & "' "
            tSql &= " AND pinexmnum = " & pinInf.exmNum & " "
            tSql &= " AND pinocmnum = '" & pinInf.ocmNum & "'; "

            ' The three statements go to the exam database in one batch. This last one is
            ' therefore qualified with the jinryo database name to reach the month table there.
            tSql &= $" UPDATE {JinDB}.{jrTbl} SET "
            tSql &= " jr_etc16 = '1' "
            tSql &= " WHERE jr_auto = " & pinInf.exmNum & "; "
            My_EXECUTE(myCon, tSql, "exam")

        Next


        myDt.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Looks up patient and insurance data for one chart and insurance type, using the newest bh
    ''' row whose bh_chymd is on or before the receipt date. Decrypted resident numbers come back
    ''' through the extra aliased columns. It returns False when nothing matches, and the caller
    ''' then skips the receipt.
    ''' </summary>
    Private Function injukSeek(Chart As String, Yuhyung As String, Ymd As String, ByRef pinR As pinInfRecord) As Boolean

        Dim tSql As String = $"
            SELECT *, {Decryptsql("wj_jumin", "wjjumin")}, {Decryptsql("bh_pibojumin", "bhpibojumin")} 
                   ,(SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = bh_saupkiho) saupkihoname
            FROM wj, bh "
        tSql &= " WHERE wj_chart = bh_chart "
        tSql &= " AND wj_chart = '" & Chart & "' "
        tSql &= " AND bh_yuhyung = '" & Yuhyung & "' "
        tSql &= " AND bh_chymd <= '" & Ymd & "' "
        ' Descending order makes Rows(0) the newest record that is not later than the receipt
        ' date.
        tSql &= " ORDER BY bh_chymd DESC "
        Dim myDt As DataTable = My_SELECT(myCon, tSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If

        Dim dR As DataRow = myDt.Rows(0)
        pinR.patNam = Trim(dR("wj_suname") & "")
        ' The decrypted column is passed through DecryptValue together with the row's encryption
        ' type.
        pinR.resNum = DecryptValue(Trim(dR("wjjumin") & ""), Trim(dR("wj_enctype") & ""))
        pinR.zipCod = Trim(dR("wj_post") & "")
        pinR.dtlAdr = Trim(dR("wj_juso") & "")
        pinR.phnNum = Trim(dR("wj_tel") & "")
        pinR.emlAdr = Trim(dR("wj_email") & "")
        pinR.hpnNum = Trim(dR("wj_hptel") & "")

        pinR.assCod = Trim(dR("bh_saupkiho") & "")
        pinR.insNum = Trim(dR("bh_jungno") & "")
        pinR.pasNam = Trim(dR("bh_piboname") & "")
        pinR.pasRes = DecryptValue(Trim(dR("bhpibojumin") & ""), Trim(dR("bh_enctype") & ""))

        ' Val removes leading zeros, so "02" becomes "2". Any result other than 1, 2 or 3 is
        ' stored as "5". For example, an empty value gives Val 0, which becomes "5".
        pinR.relTyp = Val(Trim(dR("bh_kwange") & ""))
        Select Case Trim(pinR.relTyp)
            Case "1", "2", "3"
            Case Else
                pinR.relTyp = "5"
        End Select

        ' The acquisition date is the bh_chymd of the selected row, and no end date is sent.
        pinR.adpDte = Trim(dR("bh_chymd") & "")
        pinR.expDte = ""
        pinR.entNam = Trim(dR("saupkihoname") & "")

        myDt.Dispose()

        Return True
    End Function

    ''' <summary>
    ''' Second stage: walks stored pininf receipts in the range and loads each receipt's results
    ''' through examPslLoad. In automatic mode it then updates pinchkdte to 'S' or to an empty
    ''' string. It returns False if breport or the receipts are missing.
    ''' </summary>
    Private Function examResultLoad(Fymd As String, Lymd As String, nProcess As String, Optional notAutoAccept As Boolean = False) As Boolean

        Dim tblYm As String = ""

        ' breport must exist because pandokResultLoad queries it for every order line.
        If TableExists(WSREC.DBDir, "breport") = False Then Return False

        Dim tSql As String = " SELECT * FROM pininf "
        tSql &= " WHERE ( pinacpdte BETWEEN '" & Fymd & "' AND '" & Lymd & "' ) "
        ' pinchkdte = 'S' is the completion mark written below and by examResultSend. "0" reads
        ' incomplete receipts, "1" reads completed ones.
        Select Case Trim(nProcess)
            Case "0"
                tSql &= " AND pinchkdte <> 'S' "
            Case "1"
                tSql &= " AND pinchkdte = 'S' "
        End Select
        tSql &= " AND NOT( ifnull(pindelflg, '') IN ( 'D', 'R' )) "
        ' Sorting by receipt date groups rows by month, so the ch/la table names change only when
        ' the month changes.
        tSql &= " ORDER BY pinacpdte ASC, pinocmnum ASC, pinexmnum ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, "exam")
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If

        Dim chTbl As String = ""
        Dim laTbl As String = ""
        For Each dR As DataRow In myDt.Rows
            Dim pinR As pinInfRecord = pinReadFromDR(dR)

            ' Resolves the month's ch and la tables when the month part of the receipt date
            ' changes. A missing table skips the row without updating tblYm, so the next row of
            ' that month checks again.
            If Trim(tblYm) <> Microsoft.VisualBasic.Left(pinR.acpDte, 6) Then
                chTbl = "ch" & Microsoft.VisualBasic.Left(pinR.acpDte, 6)
                If TableExists(WSREC.DBDir, chTbl) = False Then Continue For

                laTbl = "la" & Microsoft.VisualBasic.Left(pinR.acpDte, 6)
                If TableExists(WSREC.DBDir, laTbl) = False Then Continue For


                tblYm = Microsoft.VisualBasic.Left(pinR.acpDte, 6)
            End If


            examPslLoad(pinR, chTbl, laTbl, nProcess, notAutoAccept)

            ' Automatic mode recomputes completion right after writing the results. A receipt with
            ' lines still waiting for results is set back to an empty string.
            If notAutoAccept = False Then
                Dim eCode As String = ""
                If examResultEnding(pinR.acpDte, pinR.exmNum, pinR.ocmNum) = True Then eCode = "S"

                tSql = " UPDATE pininf SET "
                tSql &= " pinchkdte = '" & eCode & "' "
                tSql &= " WHERE pinacpdte = '" & pinR.acpDte & "' "
                tSql &= " AND pinexmnum = " & pinR.exmNum & " "
                tSql &= " AND pinocmnum = '" & pinR.ocmNum & "' "
                My_EXECUTE(myCon, tSql, "exam")
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' True when the receipt has no live pslinf line still waiting for a result (pslocsodrnum other
    ''' than 'S'). A receipt with no live lines at all also counts as complete.
    ''' </summary>
    Private Function examResultEnding(acpDte As String, exmNum As Double, ocmNum As String) As Boolean

        Dim tSql As String = " SELECT 1 FROM pslinf "
        tSql &= " WHERE pslacpdte = '" & acpDte & "' "
        tSql &= " AND pslexmnum = " & exmNum & " "
        tSql &= " AND pslocmnum = '" & ocmNum & "' "
        tSql &= " AND pslocsodrnum <> 'S' "
        tSql &= " AND NOT ( ifnull(psldelflg, '') IN ( 'D', 'E', 'R' )) "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, "exam")
        examResultEnding = (myDt.Rows.Count = 0)
        myDt.Dispose()

    End Function

    ''' <summary>
    ''' Reads the order lines of one receipt, filtered by the same status code, and for each line
    ''' loads both instrument results (labResultLoad) and report text (pandokResultLoad). The lines
    ''' are matched on receipt date and receipt number only.
    ''' </summary>
    Private Sub examPslLoad(pinR As pinInfRecord, chTbl As String, laTbl As String, nProcess As String, Optional notAutoAccept As Boolean = False)

        Dim tSql As String = " SELECT * FROM pslinf "
        tSql &= " WHERE pslacpdte = '" & pinR.acpDte & "' "
        tSql &= " AND pslexmnum = " & pinR.exmNum & " "
        Select Case Trim(nProcess)
            Case "0"
                tSql &= " AND pslocsodrnum <> 'S' "
            Case "1"
                tSql &= " AND pslocsodrnum = 'S' "
        End Select
        tSql &= " AND NOT ( ifnull(psldelflg, '') IN ( 'D', 'E', 'R' )) "
        tSql &= " ORDER BY pslodrnum ASC "


        Dim myDt As DataTable = My_SELECT(myCon, tSql, "exam")
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return
        End If


        Dim pslR As pslInfRecord
        For Each dR As DataRow In myDt.Rows
            pslR = pslReadFromDR(dR)

            labResultLoad(pinR, pslR, chTbl, laTbl, notAutoAccept)
            pandokResultLoad(pinR, pslR, notAutoAccept)
        Next

        myDt.Dispose()

    End Sub

    ''' <summary>
    ''' Finds the ch rows for one order line: gubun '03', chk '1', not cancelled. It hands each
    ''' row's ch_auto and ch_gdauto to labIntfResultLoad, which supplies the actual values.
    ''' </summary>
    Private Sub labResultLoad(pinR As pinInfRecord, pslR As pslInfRecord, chTbl As String, laTbl As String, Optional notAutoAccept As Boolean = False)

        Dim tSql As String = " SELECT * FROM " & chTbl & " "
        tSql &= " WHERE ch_jrauto = " & pinR.exmNum & " "
        tSql &= " AND ch_jyauto = " & pslR.odrNum & " "
        tSql &= " AND ch_chart = '" & pinR.ocmNum & "' "
        tSql &= " AND ch_ymd = '" & pinR.acpDte & "' "
        tSql &= " AND ch_gubun = '03' "
        tSql &= " AND ch_chk = '1' "
        tSql &= " AND ch_dc <> '1' "
        tSql &= " ORDER BY ch_dup1 ASC, ch_dup ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return
        End If

        For Each dR As DataRow In myDt.Rows
            ' These two numbers link the ch row to its la rows.
            Dim chAuto As Double = dR("ch_auto")
            Dim gdAuto As Double = dR("ch_gdauto")

            ' The subcode and value read from ch are initial values only. labIntfResultLoad
            ' replaces them with each la row's values, and a ch row without matching la rows
            ' produces no output.
            Dim oprsR As New prsInfRecord
            oprsR.acpDte = pinR.acpDte
            oprsR.exmNum = pinR.exmNum
            oprsR.ocmNum = pinR.ocmNum
            oprsR.labCod = Trim(dR("ch_yscode") & "")
            oprsR.labSubCod = Trim(dR("ch_subcode") & "")
            oprsR.mzhMnt = Trim(dR("ch_values") & "")
            oprsR.acpCod = ""
            oprsR.acpNum = ""
            oprsR.spmCod = ""
            oprsR.chkDte = ""
            oprsR.tranFlg = ""
            oprsR.tranDtm = ""
            labIntfResultLoad(pinR, pslR, oprsR, laTbl, gdAuto, chAuto, notAutoAccept)
        Next

        myDt.Dispose()
    End Sub

    ''' <summary>
    ''' Emits one result per matching la row: to sprList1 in manual mode, or to prsinf in automatic
    ''' mode. The same record is reused, with only the subcode and value replaced on each row.
    ''' </summary>
    Private Sub labIntfResultLoad(pinR As pinInfRecord, pslR As pslInfRecord, oprsR As prsInfRecord, laTbl As String, gdAuto As Double, chAuto As Double, Optional notAutoAccept As Boolean = False)


        Dim tSql As String = " SELECT la_values, la_subcode FROM " & laTbl & " "
        tSql &= " WHERE la_gdauto = " & gdAuto & " "
        tSql &= " AND la_chauto = " & chAuto & " "
        ' MID is 1-based in MySQL. The 8 characters from position 6 of la_key must equal the chart
        ' number, and the 8 from position 21 must equal the yyyyMMdd receipt date.
        tSql &= " AND MID(la_key, 6, 8) = '" & pinR.ocmNum & "' "
        tSql &= " AND MID(la_key, 21, 8) = '" & pinR.acpDte & "' "
        tSql &= " AND la_chk = '1' "
        tSql &= " AND la_dc <> '1' "
        tSql &= " ORDER BY la_dup ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return
        End If

        For Each dR As DataRow In myDt.Rows
            With oprsR
                .labSubCod = Trim(dR("la_subcode") & "")
                .mzhMnt = Trim(dR("la_values") & "")

                If notAutoAccept = True Then
                    spreadInsertResult(oprsR, pslR.odrNum)
                Else
                    prsInfInsert(oprsR, pslR.odrNum)
                End If
            End With
        Next

        myDt.Dispose()

    End Sub


    ''' <summary>
    ''' Stores one result row and then marks its order line as sent ('S'). That mark is what
    ''' examResultEnding and the "0"/"1" status filters look at.
    ''' </summary>
    Private Sub prsInfInsert(prsR As prsInfRecord, odrNum As Double)
        Dim tSql As String
        ' REPLACE rewrites an existing row that has the same key, so loading the same result again
        ' overwrites it instead of failing.
        tSql = " REPLACE INTO prsinf "
        tSql &= " ( PrsAcpDte, PrsExmNum, PrsOcmNum, PrsLabCod, PrsLabSubCod, PrsMzhMnt, PrsAcpCod, PrsAcpNum, PrsSpmCod, PrsChkDte, PrsTranFlg, PrsTranDtm ) "
        tSql &= " VALUES ( "
        tSql &= " '" & SqlText(prsR.acpDte) & "', " & prsR.exmNum & ", '" & SqlText(prsR.ocmNum) & "', '" & SqlText(prsR.labCod) & "', '" & SqlText(prsR.labSubCod) & "', '" & SqlText(prsR.mzhMnt) & "', '" & SqlText(prsR.acpCod) & "', '" & SqlText(prsR.acpNum) & "', '" & SqlText(prsR.spmCod) & "', "
        tSql &= " '" & SqlText(prsR.chkDte) & "', '" & SqlText(prsR.tranFlg) & "', '" & SqlText(prsR.tranDtm) & "' ) "
        My_EXECUTE(myCon, tSql, "exam")

        'pslinf update: mark this order line's result as sent (pslocsodrnum = 'S')
        tSql = " UPDATE pslinf SET "
        tSql &= " pslocsodrnum = 'S' "
        tSql &= " WHERE pslacpdte = '" & SqlText(prsR.acpDte) & "' "
        tSql &= " AND pslexmnum = " & prsR.exmNum & " "
        tSql &= " AND pslodrnum = " & odrNum & " "
        tSql &= " AND pslocmnum = '" & SqlText(prsR.ocmNum) & "' "
        My_EXECUTE(myCon, tSql, "exam")
    End Sub

    ''' <summary>
    ''' Appends one result row to sprList1. It keeps the record in the Tag of column 0 and the order
    ''' number in the "odrNum" column, which examResultSend reads back.
    ''' </summary>
    Private Sub spreadInsertResult(prsR As prsInfRecord, odrNum As Double)
        With sprList1.Sheets(0)
            Dim iRow As Integer = .RowCount
            .RowCount += 1

            .Cells(iRow, .Columns("C").Index).Value = True
            .Cells(iRow, 0).Tag = prsR
            .Cells(iRow, .Columns("접수일자").Index).Value = prsR.acpDte
            .Cells(iRow, .Columns("접수번호").Index).Value = prsR.exmNum
            .Cells(iRow, .Columns("차트번호").Index).Value = prsR.ocmNum
            .Cells(iRow, .Columns("검사코드").Index).Value = prsR.labCod
            .Cells(iRow, .Columns("서브코드").Index).Value = prsR.labSubCod
            .Cells(iRow, .Columns("결과").Index).Value = prsR.mzhMnt
            .Cells(iRow, .Columns("전송여부").Index).Value = prsR.tranFlg
            .Cells(iRow, .Columns("전송일시").Index).Value = prsR.tranDtm
            .Cells(iRow, .Columns("odrNum").Index).Value = odrNum

            ' Report text can span several lines, so the row is sized to its preferred height plus
            ' 10%.
            .Rows(iRow).Height = .GetPreferredRowHeight(iRow, True, True) * 1.1
        End With

    End Sub

    ''' <summary>
    ''' Turns each non-empty, non-cancelled breport row of the order line into a result. bre_yscode
    ''' becomes the code and bre_result the value, and no subcode is set.
    ''' </summary>
    Private Sub pandokResultLoad(pinR As pinInfRecord, pslR As pslInfRecord, Optional notAutoAccept As Boolean = False)

        Dim tSql As String = " SELECT bre_yscode, bre_result FROM breport "
        tSql &= " WHERE bre_jrauto = " & pinR.exmNum & " "
        tSql &= " AND bre_jyauto = " & pslR.odrNum & " "
        tSql &= " AND bre_chart = '" & pinR.ocmNum & "' "
        tSql &= " AND bre_ymd = '" & pinR.acpDte & "' "
        tSql &= " AND bre_result <> '' "
        tSql &= " AND bre_dc <> '1' "
        tSql &= " ORDER BY bre_dup ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return
        End If


        For Each dR As DataRow In myDt.Rows
            Dim oprsR As New prsInfRecord
            oprsR.acpDte = pinR.acpDte
            oprsR.exmNum = pinR.exmNum
            oprsR.ocmNum = pinR.ocmNum
            oprsR.labCod = Trim(dR("bre_yscode") & "")
            oprsR.mzhMnt = Trim(dR("bre_result") & "")

            If notAutoAccept = True Then
                spreadInsertResult(oprsR, pslR.odrNum)
            Else
                prsInfInsert(oprsR, pslR.odrNum)
            End If
        Next

        myDt.Dispose()
    End Sub

    ''' <summary>
    ''' Maps a pininf row back to a record, trimming every text field. exmNum is copied without
    ''' trimming, so its column value must convert to the record's type.
    ''' </summary>
    Friend Function pinReadFromDR(dR As DataRow) As pinInfRecord
        Return New pinInfRecord With {
            .acpDte = Trim(dR("pinacpdte") & ""),
            .exmNum = dR("pinexmnum"),
            .ocmNum = Trim(dR("pinocmnum") & ""),
            .patNam = Trim(dR("pinpatnam") & ""),
            .resNum = Trim(dR("pinresnum") & ""),
            .zipCod = Trim(dR("pinzipcod") & ""),
            .dtlAdr = Trim(dR("pindtladr") & ""),
            .phnNum = Trim(dR("pinphnnum") & ""),
            .acpTim = Trim(dR("pinacptim") & ""),
            .mdcTyp = Trim(dR("pinmdctyp") & ""),
            .refCmd = Trim(dR("pinrefcmd") & ""),
            .emlAdr = Trim(dR("pinemladr") & ""),
            .hpnNum = Trim(dR("pinhpnnum") & ""),
            .insCod = Trim(dR("pininscod") & ""),
            .assCod = Trim(dR("pinasscod") & ""),
            .insNum = Trim(dR("pininsnum") & ""),
            .pasNam = Trim(dR("pinpasnam") & ""),
            .pasRes = Trim(dR("pinpasres") & ""),
            .relTyp = Trim(dR("pinreltyp") & ""),
            .adpDte = Trim(dR("pinadpdte") & ""),
            .expDte = Trim(dR("pinexpdte") & ""),
            .entNam = Trim(dR("pinentnam") & ""),
            .updDtm = Trim(dR("pinupddtm") & ""),
            .uidCod = Trim(dR("pinuidcod") & ""),
            .chkDte = Trim(dR("pinchkdte") & ""),
            .tranFlg = Trim(dR("pintranflg") & ""),
            .tranDtm = Trim(dR("pintrandtm") & ""),
            .delFlg = Trim(dR("pindelflg") & ""),
            .jinCod = Trim(dR("pinjincod") & "")
        }
    End Function


    ''' <summary>
    ''' Maps a pslinf row to a record. exmNum, odrNum and tranAuto are copied untrimmed, like
    ''' pininf's exmNum.
    ''' </summary>
    Friend Function pslReadFromDR(dR As DataRow) As pslInfRecord
        Return New pslInfRecord With {
            .acpDte = Trim(dR("pslacpdte") & ""),
            .exmNum = dR("pslexmnum"),
            .odrNum = dR("pslodrnum"),
            .odrCod = Trim(dR("pslodrcod") & ""),
            .odrQty = Trim(dR("pslodrqty") & ""),
            .odrTms = Trim(dR("pslodrtms") & ""),
            .odrDay = Trim(dR("pslodrday") & ""),
            .spcRem = Trim(dR("pslspcrem") & ""),
            .chkDte = Trim(dR("pslchkdte") & ""),
            .acpDtm = Trim(dR("pslacpdtm") & ""),
            .gumCod = Trim(dR("pslgumcod") & ""),
            .ocmNum = Trim(dR("pslocmnum") & ""),
            .delFlg = Trim(dR("psldelflg") & ""),
            .ocsOdrNum = Trim(dR("pslocsodrnum") & ""),
            .tranFlg = Trim(dR("psltranflg") & ""),
            .tranDtm = Trim(dR("psltrandtm") & ""),
            .tranAuto = dR("psltranauto")
        }
    End Function

    ''' <summary>
    ''' Writes the receipt to pininf and marks the source jr row as processed (jr_etc16 = '1'),
    ''' which keeps it out of later "unprocessed" searches.
    ''' </summary>
    Private Sub pinInfInsert(pinR As pinInfRecord, jrTbl As String)

        ' A receipt already transferred ('S' or 'R') is not overwritten. Returning here also
        ' leaves jr_etc16 unchanged on the source row.
        If pinSendedCheck(pinR) = True Then Exit Sub

        Dim tSql As String
        tSql = " REPLACE INTO pininf "
        tSql &= " ( PinAcpDte, PinExmNum, PinOcmNum, PinPatNam, PinResNum, PinZipCod, PinDtlAdr, PinPhnNum, PinAcpTim, PinMdcTyp, PinRefCmd, PinEmlAdr, PinHpnNum, PinInsCod, PinAssCod, PinInsNum, "
        tSql &= " PinPasNam, PinPasRes, PinRelTyp, PinAdpDte, PinExpDte, PinEntNam, PinUpdDtm, PinUidCod, PinChkDte, PinTranFlg, PinTranDtm, PinDelFlg, PinJinCod ) "
        tSql &= " VALUES ( "
        tSql &= " '" & SqlText(pinR.acpDte) & "', " & pinR.exmNum & ", '" & SqlText(pinR.ocmNum) & "', '" & SqlText(pinR.patNam) & "', '" & SqlText(pinR.resNum) & "', '" & SqlText(pinR.zipCod) & "', '" & SqlText(pinR.dtlAdr) & "', '" & SqlText(pinR.phnNum) & "', '" & SqlText(pinR.acpTim) & "', '" & SqlText(pinR.mdcTyp) & "', "
        tSql &= " '" & SqlText(pinR.refCmd) & "', '" & SqlText(pinR.emlAdr) & "', '" & SqlText(pinR.hpnNum) & "', '" & SqlText(pinR.insCod) & "', '" & SqlText(pinR.assCod) & "', '" & SqlText(pinR.insNum) & "', '" & SqlText(pinR.pasNam) & "', '" & SqlText(pinR.pasRes) & "', '" & SqlText(pinR.relTyp) & "', '" & SqlText(pinR.adpDte) & "', "
        ' PinUpdDtm takes the database server's current time as a 14-digit yyyyMMddHHmmss string.
        tSql &= " '" & SqlText(pinR.expDte) & "', '" & SqlText(pinR.entNam) & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & SqlText(pinR.uidCod) & "', '" & SqlText(pinR.chkDte) & "', '" & SqlText(pinR.tranFlg) & "', '" & SqlText(pinR.tranDtm) & "', '" & SqlText(pinR.delFlg) & "', '" & SqlText(pinR.jinCod) & "' ) "
        My_EXECUTE(myCon, tSql, "exam")

        ' This update runs against the jinryo database, while the insert above goes to the exam
        ' database.
        tSql = " UPDATE " & jrTbl & " SET "
        tSql &= " jr_etc16 = '1' "
        tSql &= " WHERE jr_auto = " & pinR.exmNum & " "
        My_EXECUTE(myCon, tSql, JinDB)

    End Sub


    ''' <summary>
    ''' True when pininf already has this receipt with transfer flag 'S' or 'R'.
    ''' </summary>
    Private Function pinSendedCheck(pinR As pinInfRecord) As Boolean

        Dim tSql As String = " SELECT 1 FROM pininf "
        tSql &= " WHERE pinacpdte = '" & pinR.acpDte & "' "
        tSql &= " AND pinexmnum = " & pinR.exmNum & " "
        tSql &= " AND pinocmnum = '" & pinR.ocmNum & "' "
        tSql &= " AND pintranflg IN ( 'S', 'R' ) "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, "exam")
        pinSendedCheck = (myDt.Rows.Count > 0)
        myDt.Dispose()

    End Function


    ''' <summary>
    ''' Copies the active order lines of one receipt from jy{Ym} into pslinf, after first marking
    ''' the cancelled lines 'D'. It returns False when the receipt has no active lines.
    ''' </summary>
    Private Function pslInfLoad(pinR As pinInfRecord, jyTbl As String) As Boolean

        pslDeleteLoad(pinR, jyTbl)

        Dim tSql As String = " SELECT * FROM " & jyTbl & " "
        tSql &= " WHERE jy_jrauto = " & pinR.exmNum & " "
        tSql &= " AND jy_saup = '" & esR.Saup & "' "
        tSql &= " AND jy_weibgu = '2' "
        tSql &= " AND jy_chart = '" & pinR.ocmNum & "' "
        tSql &= " AND jy_ymd = '" & pinR.acpDte & "' "
        tSql &= " AND jy_dc <> '1' "
        tSql &= " ORDER BY jy_dup ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, JinDB)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If

        Dim pslR As pslInfRecord

        For Each dR As DataRow In myDt.Rows
            pslR = New pslInfRecord
            pslR.acpDte = pinR.acpDte
            pslR.exmNum = pinR.exmNum
            pslR.odrNum = dR("jy_auto")
            pslR.ocmNum = pinR.ocmNum
            pslR.odrCod = Trim(dR("jy_yscode") & "")
            pslR.odrQty = dR("jy_ilto")
            pslR.odrTms = dR("jy_haesu")
            pslR.odrDay = dR("jy_chongto")
            pslR.spcRem = Trim(dR("jy_chamgo") & "")

            pslR.chkDte = ""
            pslR.acpDtm = ""
            pslR.gumCod = Trim(dR("jy_gu") & "")
            ' Only 'M' is kept in gumCod; every other jy_gu value is stored as empty.
            If Trim(pslR.gumCod) <> "M" Then
                pslR.gumCod = ""
            End If
            pslR.delFlg = ""
            pslR.ocsOdrNum = ""

            ' Lines that need no result are marked 'S' up front: those with gumCod 'M' or jy_bcode
            ' other than "03". For example, a bcode "03" line with an empty jy_gu keeps "" and
            ' counts as pending in examResultEnding until prsInfInsert marks it.
            If UCase(pslR.gumCod) = "M" Or Trim(dR("jy_bcode") & "") <> "03" Then
                pslR.ocsOdrNum = "S"
            End If

            pslR.tranFlg = ""
            pslR.tranDtm = ""
            pslR.tranAuto = 0
            ' For 'M' lines, the remark field carries jy_myung instead of jy_chamgo.
            If Trim(pslR.gumCod) = "M" Then pslR.spcRem = Trim(dR("jy_myung") & "")
            pslInfInsert(pslR)

        Next

        Return True
    End Function


    ''' <summary>
    ''' Marks the pslinf lines whose jy source is cancelled (jy_dc = '1') with 'D'. Lines never
    ''' copied to pslinf are unaffected, because this only updates existing rows. It returns False
    ''' when no line is cancelled.
    ''' </summary>
    Private Function pslDeleteLoad(pinR As pinInfRecord, jyTbl As String) As Boolean

        Dim tSql As String = " SELECT jy_auto, jy_yscode FROM " & jyTbl & " "
        tSql &= " WHERE jy_jrauto = " & pinR.exmNum & " "
        tSql &= " AND jy_saup = '" & esR.Saup & "' "
        tSql &= " AND jy_weibgu = '2' "
        tSql &= " AND jy_chart = '" & pinR.ocmNum & "' "
        tSql &= " AND jy_ymd = '" & pinR.acpDte & "' "
        tSql &= " AND jy_dc = '1' "
        tSql &= " ORDER BY jy_dup ASC "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, JinDB)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            Return False
        End If

        Dim pslR As pslInfRecord
        For Each dR As DataRow In myDt.Rows
            pslR = New pslInfRecord
            pslR.acpDte = pinR.acpDte
            pslR.exmNum = pinR.exmNum
            pslR.odrNum = dR("jy_auto")
            pslR.ocmNum = pinR.ocmNum
            pslR.odrCod = Trim(dR("jy_yscode") & "")

            pslR.delFlg = "D"
            tSql = " UPDATE pslinf SET "
            tSql &= " psldelflg = '" & pslR.delFlg & "' "
            tSql &= " WHERE pslacpdte = '" & pslR.acpDte & "' "
            tSql &= " AND pslexmnum = " & pslR.exmNum & " "
            tSql &= " AND pslodrnum = " & pslR.odrNum & " "
            tSql &= " AND pslocmnum = '" & pslR.ocmNum & "' "
            My_EXECUTE(myCon, tSql, "exam")

        Next

        Return True
    End Function


    ''' <summary>
    ''' Stores one order line unless it has already been transferred. REPLACE rewrites a line that
    ''' is not yet transferred with the values computed in pslInfLoad.
    ''' </summary>
    Private Sub pslInfInsert(pslR As pslInfRecord)
        If pslSendedCheck(pslR) = True Then Exit Sub

        Dim tSql As String
        tSql = " REPLACE INTO pslinf "
        tSql &= " ( PslAcpDte, PslExmNum, PslOdrNum, PslOdrCod, PslOdrQty, PslOdrTms, PslOdrDay, PslSpcRem, PslChkDte, PslAcpDtm, PslGumCod, PslOcmNum, PslDelFlg, PslOcsOdrNum, PslTranFlg, PslTranDtm, "
        tSql &= " PslTranAuto ) "

        tSql &= " VALUES ( "
        tSql &= " '" & SqlText(pslR.acpDte) & "', " & pslR.exmNum & ", " & pslR.odrNum & ", '" & SqlText(pslR.odrCod) & "', '" & SqlText(pslR.odrQty) & "', '" & SqlText(pslR.odrTms) & "', '" & SqlText(pslR.odrDay) & "', '" & SqlText(pslR.spcRem) & "', '" & SqlText(pslR.chkDte) & "', '" & SqlText(pslR.acpDtm) & "', "
        tSql &= " '" & SqlText(pslR.gumCod) & "', '" & SqlText(pslR.ocmNum) & "', '" & SqlText(pslR.delFlg) & "', '" & SqlText(pslR.ocsOdrNum) & "', '" & SqlText(pslR.tranFlg) & "', '" & SqlText(pslR.tranDtm) & "', " & pslR.tranAuto & " ) "
        My_EXECUTE(myCon, tSql, "exam")
    End Sub

    ''' <summary>
    ''' True when the order line already has transfer flag 'S' or 'R' in pslinf.
    ''' </summary>
    Private Function pslSendedCheck(pslR As pslInfRecord) As Boolean

        Dim tSql As String = " SELECT 1 FROM pslinf "
        tSql &= " WHERE pslacpdte = '" & pslR.acpDte & "' "
        tSql &= " AND pslexmnum = " & pslR.exmNum & " "
        tSql &= " AND pslodrnum = " & pslR.odrNum & " "
        tSql &= " AND pslocmnum = '" & pslR.ocmNum & "' "
        tSql &= " AND psltranflg IN ( 'S', 'R' ) "

        Dim myDt As DataTable = My_SELECT(myCon, tSql, "exam")
        pslSendedCheck = (myDt.Rows.Count > 0)
        myDt.Dispose()

    End Function

    ''' <summary>
    ''' Sends the checked rows of the current tab and then empties that grid, so a fresh search is
    ''' needed before sending again.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click

        Select Case tabExam.SelectedTab.Name
            Case "tabi검진대상자조회"
                examListSend()
                sprList0.Sheets(0).RowCount = 0
            Case "tabi검사결과조회"
                examResultSend()
                sprList1.Sheets(0).RowCount = 0
        End Select

    End Sub

    ''' <summary>
    ''' Manual counterpart of the automatic list stage. For each checked sprList0 row it writes the
    ''' stored record to pininf and its order lines to pslinf. Month tables are resolved from the
    ''' receipt date and cached while the month stays the same.
    ''' </summary>
    Private Function examListSend() As Boolean

        If sprList0.Sheets(0).RowCount = 0 Then
            Msg("전송할 결과 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim jrTbl As String = ""
        Dim jyTbl As String = ""
        Dim tblYm As String = ""
        With sprList0.Sheets(0)
            For ii As Integer = 0 To .RowCount - 1

                ' Unchecked rows are skipped. Rows whose Tag does not hold a receipt record are
                ' ignored as well.
                If .Cells(ii, .Columns("C").Index).Value = False Then Continue For

                If TypeOf (.Cells(ii, 0).Tag) Is pinInfRecord Then
                    Dim pinR As pinInfRecord = .Cells(ii, 0).Tag

                    ' A month whose jr or jy table is missing skips the row and leaves tblYm
                    ' unchanged, so the next row of that month checks again.
                    If tblYm <> Microsoft.VisualBasic.Left(pinR.acpDte, 6) Then
                        jrTbl = "jr" & Microsoft.VisualBasic.Left(pinR.acpDte, 6)
                        If TableExists(JinDB, jrTbl) = False Then Continue For

                        jyTbl = "jy" & Microsoft.VisualBasic.Left(pinR.acpDte, 6)
                        If TableExists(JinDB, jyTbl) = False Then Continue For

                        tblYm = Microsoft.VisualBasic.Left(pinR.acpDte, 6)
                    End If

                    pinInfInsert(pinR, jrTbl)
                    pslInfLoad(pinR, jyTbl)

                End If
            Next
        End With

        Return True
    End Function


    ''' <summary>
    ''' Writes each checked result row to prsinf. Completion (pinchkdte) is recalculated only after
    ''' the last checked row of each receipt, so a receipt is evaluated once all its selected
    ''' results are stored.
    ''' </summary>
    Private Function examResultSend() As Boolean

        If sprList1.Sheets(0).RowCount = 0 Then
            Msg("전송할 결과 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        With sprList1.Sheets(0)
            For ii As Integer = 0 To .RowCount - 1
                If .Cells(ii, .Columns("C").Index).Value = False Then Continue For
                If TypeOf (.Cells(ii, 0).Tag) Is prsInfRecord Then
                    Dim prsR As prsInfRecord = .Cells(ii, 0).Tag
                    Dim tSql As String

                    ' The order number comes from the grid column written by spreadInsertResult,
                    ' not from the Tag record.
                    Dim odrNum As Double = Val(.Cells(ii, .Columns("odrNum").Index).Value)


                    'insert prs result
                    prsInfInsert(prsR, odrNum)


                    ' The key is the receipt date, receipt number and chart number run together.
                    ' chartChangeSeek returns True only when no later checked row has the same
                    ' key.
                    If chartChangeSeek(ii, prsR.acpDte & prsR.exmNum & prsR.ocmNum) = True Then
                        Dim eCode As String = ""


                        '검진결과완료 체크 pinchkdte update
                        If examResultEnding(prsR.acpDte, prsR.exmNum, prsR.ocmNum) = True Then eCode = "S"


                        tSql = " UPDATE pininf Set "
                        tSql &= " pinchkdte = '" & eCode & "' "
                        tSql &= " WHERE pinacpdte = '" & prsR.acpDte & "' "
                        tSql &= " AND pinexmnum = " & prsR.exmNum & " "
                        tSql &= " AND pinocmnum = '" & prsR.ocmNum & "' "
                        My_EXECUTE(myCon, tSql, "exam")

                    End If
                End If
            Next
        End With

        Return True

    End Function
    ''' <summary>
    ''' Looks ahead from sRow for a later checked row with the same key. For example, if checked
    ''' rows 0, 1 and 2 share a receipt, row 0 finds row 1 and returns False, while row 2 finds none
    ''' and returns True.
    ''' </summary>
    Private Function chartChangeSeek(sRow As Integer, inKey As String) As Boolean

        chartChangeSeek = True

        With sprList1.Sheets(0)
            For ii As Integer = sRow + 1 To .RowCount - 1
                If .Cells(ii, .Columns("C").Index).Value = False Then Continue For
                If TypeOf (.Cells(ii, 0).Tag) Is prsInfRecord Then
                    Dim prsR As prsInfRecord = .Cells(ii, 0).Tag
                    If inKey = Trim(prsR.acpDte & prsR.exmNum & prsR.ocmNum) Then
                        chartChangeSeek = False
                        Exit For
                    End If
                End If
            Next
        End With
    End Function

    Private Sub btnMapping_Click(sender As Object, e As EventArgs) Handles btnMapping.Click

        ' Restores and brings forward this form, if it is open, before the code-mapping dialog is
        ' shown modally over it.
        Dim fC As Form = Application.OpenForms("frmExamInterfaceType2")
        If fC IsNot Nothing Then
            fC.WindowState = FormWindowState.Normal
            fC.Activate()
        End If

        Dim formExamCode As New frmExamCode()
        formExamCode.firstSetting()
        formExamCode.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handles both option buttons. Switching fires the handler once for the button that clears and
    ''' once for the one that sets, and both calls write the same value to esR.autoAccept and
    ''' reapply the mode.
    ''' </summary>
    Private Sub opt자동전송_CheckedChanged(sender As Object, e As EventArgs) Handles opt자동전송.CheckedChanged, opt수동전송.CheckedChanged
        If FormLoadChk = False Then Exit Sub
        esR.autoAccept = If(opt자동전송.Checked = True, "1", "0")
        autoSendingSetting()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Skips ticks that arrive while a previous run is still in progress through DoEvents.
        If isRunning = True Then Exit Sub

        If Trim(esR.autoAccept) = "1" Then
            ' Only the workstation whose name matches the configured interface computer name,
            ' compared without regard to case, performs automatic transfer. Other workstations
            ' with the timer running do nothing.
            If UCase(clientSetupRead("검진 Setup", "인터페이스컴퓨터이름")) = UCase(COMNAME) Then
                isRunning = True
                ' Full automatic pass: receipts and order lines are written to the exam database,
                ' then results are loaded and completion flags updated.
                examLoadFromJinryo(False, False)
                isRunning = False
            End If
        End If
    End Sub

End Class
