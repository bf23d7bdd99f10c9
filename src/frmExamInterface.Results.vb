Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports Microsoft.Win32
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.modVariable
Imports pelnodexCalculateStructure.modCalculateStructure
Imports pelnodexEMRJiwon
Imports FarPoint.Win
Imports GrapeCity.Spreadsheet.Data

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    '=======================판독 결과 → prsinf (gd09/breport)==========================================================
    Private Function PandokResult(ByVal Gubun As String, ByVal Saup As String, ByVal nChart As String, ByVal Gymd As String _
                                  , ByVal ExamNum As String, ByVal Weibgu As String, Optional ByVal nYscode As String = Nothing) As String
        ' PandokResult moves reading results from breport into prsInf, or only checks for them
        ' when Gubun is "1". The gd09 query works as a gate: breport is read only if an order of
        ' kind '09' exists for this saup, chart, date and weibgu. Each non-empty breport result is
        ' then looked up in prsInf by date, ExamNum, chart and code. In write mode it is inserted
        ' or updated there. In check mode the return value is set. With no order, no report or no
        ' result text, the function returns "" and writes nothing.
        PandokResult = ""

        Dim SQL As String = ""
        ' gd_ymd and gd_gubun are fixed by the WHERE clause. So the DISTINCT rows differ only by
        ' gd_sebugubun, and there is one loop pass per distinct gd_sebugubun value.
        SQL = " SELECT DISTINCT gd_ymd, gd_gubun, gd_sebugubun FROM gd09 "
        SQL = SQL & " WHERE gd_saup = '" & SqlText(Saup) & "'   "
        SQL = SQL & " AND gd_chart = '" & SqlText(nChart) & "'   "
        SQL = SQL & " AND gd_gubun = '09' "
        SQL = SQL & " AND gd_ymd = '" & SqlText(Gymd) & "' "
        SQL = SQL & " AND gd_weibgu = '" & SqlText(Weibgu) & "' "
        ' In MySQL a NULL gd_dc makes this comparison NULL, not true, so rows with NULL in gd_dc
        ' are dropped as well as those flagged '1'.
        SQL = SQL & " AND gd_dc <> '1' "
        SQL = SQL & " ORDER BY gd_ymd DESC, gd_weibgu ASC, gd_gubun ASC "
        Dim dtGd As DataTable
        dtGd = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' When no order matches, both loops are skipped and the empty return value set above
        ' stands in either mode.
        If dtGd.Rows.Count > 0 Then
            For Each gd_r As DataRow In dtGd.Rows
                ' This query takes nothing from gd_r. Each gd09 row runs the same breport lookup,
                ' so two sebugubun values mean each result is visited twice. In write mode the
                ' first pass inserts the row and the second pass updates it with the same text.
                SQL = " SELECT * FROM breport "
                SQL = SQL & " WHERE bre_saup = '" & SqlText(Saup) & "' "
                SQL = SQL & " AND bre_chart = '" & SqlText(nChart) & "' "
                SQL = SQL & " AND bre_ymd = '" & SqlText(Gymd) & "' "
                ' breport is filtered by saup, chart and date only. Weibgu narrows the gd09 gate
                ' but not the reports, and ExamNum is used only on the prsInf side.
                SQL = SQL & " AND bre_dc <> '1' "
                ' A Nothing nYscode equals "" in Visual Basic string comparison, so the optional
                ' default adds no code filter.
                If nYscode <> "" Then
                    SQL = SQL & " AND bre_yscode = '" & SqlText(nYscode) & "' "
                End If
                ' This order fixes the sequence of rows. In check mode the last row that has a
                ' result decides the returned value.
                SQL = SQL & " ORDER BY bre_num ASC, bre_weibgu ASC, bre_yuhyung ASC, bre_jinchal ASC, bre_dup ASC "
                Dim dtBreport As DataTable
                dtBreport = My_SELECT(myCon, SQL, WSREC.DBDir)
                If dtBreport.Rows.Count > 0 Then
                    For Each BR_dr As DataRow In dtBreport.Rows
                        ' Appending "" turns a DBNull column into an empty string before Trim, so
                        ' a NULL code or result reads as "".
                        Dim ysCode As String = Trim(BR_dr.Item("bre_yscode") & "")
                        Dim Result As String = Trim(BR_dr.Item("bre_result") & "")
                        ' breport rows with blank result text give neither a check answer nor a
                        ' write.
                        If Result <> "" Then
                            SQL = " SELECT * FROM prsInf "
                            ' The prsInf lookup uses four columns and leaves out prsLabSubCod. Any
                            ' row stored under this code matches, whatever its sub code.
                            SQL = SQL & " WHERE prsAcpDte ='" & SqlText(Gymd) & "' "
                            SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                            SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                            SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "

                            ' prsInf is always read and written through the "exam" database. The
                            ' source tables use WSREC.DBDir.
                            Dim dtPrs As DataTable = My_SELECT(myCon, SQL, "exam")
                            ' No prsInf row exists yet for this date, exam number, chart and code.
                            If dtPrs.Rows.Count = 0 Then
                                If Gubun = "1" Then
                                    ' In check mode each row overwrites the return value. A later
                                    ' row missing from prsInf turns an earlier "Y..." back into
                                    ' "", so the answer reflects the last row that has a result.
                                    PandokResult = ""
                                Else
                                    ' This runs only when the lookup found no row, so REPLACE acts
                                    ' as a plain insert here. The remaining columns, including
                                    ' prsTranDtm, start empty.
                                    SQL = " REPLACE INTO prsInf (prsAcpDte, prsExmNum, prsOcmNum, prsLabCod, prsLabSubCod, prsMzhMnt, "
                                    SQL = SQL & " prsAcpCod, prsAcpNum, prsSpmCod, prsChkDte, prsTranFlg, prsTranDtm) VALUES ( "
                                    ' The values follow the column list in order. prsLabSubCod is
                                    ' written as '', because breport has no sub code, and the
                                    ' result text goes into prsMzhMnt.
                                    SQL = SQL & " '" & SqlText(Gymd) & "', '" & SqlText(ExamNum) & "', '" & SqlText(nChart) & "', '" & SqlText(ysCode) & "', '', '" & SqlText(Result) & "', "
                                    SQL = SQL & " '', '', '', '', '', '')"
                                    My_EXECUTE(myCon, SQL, "exam")
                                End If
                            Else
                                If Gubun = "1" Then
                                    ' The "Y" prefix marks a row that is already present. If
                                    ' prsTranDtm is empty the return is just "Y", which is still
                                    ' not "".
                                    PandokResult = "Y" & Trim(dtPrs.Rows(0).Item("prsTranDtm") & "")
                                Else
                                    ' Only the result text changes. prsTranDtm and the other
                                    ' columns on the existing row are left as they were.
                                    SQL = " UPDATE prsInf  SET"
                                    ' The update has no prsLabSubCod condition, so it rewrites
                                    ' prsMzhMnt on every sub code row stored under this code.
                                    SQL = SQL & " prsMzhMnt = '" & SqlText(Result) & "' "
                                    SQL = SQL & " WHERE prsAcpDte = '" & SqlText(Gymd) & "' "
                                    SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                                    SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                                    SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "
                                    My_EXECUTE(myCon, SQL, "exam")
                                End If
                            End If
                        End If
                    Next
                End If
                ' Each breport table is released before the next gd09 row reruns the query.
                dtBreport.Dispose()
            Next
        End If
        dtGd.Dispose()
    End Function
    '=======================검사 결과 → prsinf (gd03/la)==========================================================
    Private Function LabInterface(ByVal Gubun As String, ByVal nSaup As String, ByVal nChart As String, ByVal Gymd As String _
                                  , ByVal ExamNum As String, ByVal Weibgu As String, Optional ByVal nYscode As String = Nothing) As String
        ' LabInterface sends lab values from the la table to prsInf one sub code at a time, or
        ' reports whether any is already there when Gubun is "1". It walks three levels. First
        ' come the gd03 orders of kind '03', then the CHTABLE rows matching each order's yuhyung,
        ' jinchal and sebugubun, then the la rows found by a composite key built from the order
        ' and the code. Gd_gubun is placed unescaped in the gd03 and CHTABLE filters, and it also
        ' forms the seventh part of the la key.
        Dim Gd_gubun As String = "03"

        ' With no orders, no matching CHTABLE rows or no la values, the function returns "" and
        ' writes nothing.
        LabInterface = ""
        Dim SQL As String
        SQL = " SELECT * FROM gd03 "
        SQL = SQL & " WHERE gd_saup = '" & SqlText(nSaup) & "'   "
        SQL = SQL & " AND gd_chart = '" & SqlText(nChart) & "'   "
        SQL = SQL & " AND gd_gubun = '" & Gd_gubun & "' "
        SQL = SQL & " AND gd_ymd = '" & SqlText(Gymd) & "' "
        SQL = SQL & " AND gd_weibgu = '" & SqlText(Weibgu) & "' "
        SQL = SQL & " AND gd_dc <> '1'  "
        SQL = SQL & " ORDER BY gd_ymd, gd_weibgu ASC, gd_gubun ASC "

        Dim dtGd As DataTable
        dtGd = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dtGd.Rows.Count > 0 Then
            For Each Gd_R As DataRow In dtGd.Rows
                ' These three gd03 values feed both the CHTABLE filter and the la key, so a gd03
                ' row whose values match no CHTABLE row produces nothing.
                Dim SeBuGubun As String = Trim(Gd_R.Item("gd_sebugubun") & "")
                Dim Yuhyung As String = Trim(Gd_R.Item("gd_yuhyung") & "")
                Dim Jinchal As String = Trim(Gd_R.Item("gd_jinchal") & "")

                ' CHTABLE and LATABLE are spliced in without escaping, so they must hold a bare
                ' table name.
                SQL = " SELECT * FROM " & CHTABLE & " "
                SQL = SQL & " WHERE ch_saup = '" & SqlText(nSaup) & "' "
                SQL = SQL & " AND ch_weibgu = '" & SqlText(Weibgu) & "' "
                SQL = SQL & " AND ch_chart = '" & SqlText(nChart) & "' "
                SQL = SQL & " AND ch_yuhyung = '" & SqlText(Yuhyung) & "' "
                SQL = SQL & " AND ch_jinchal = '" & SqlText(Jinchal) & "' "
                SQL = SQL & " AND ch_ymd = '" & SqlText(Gymd) & "' "
                SQL = SQL & " AND ch_gubun = '" & Gd_gubun & "' "
                SQL = SQL & " AND ch_sebugubun = '" & SqlText(SeBuGubun) & "' "
                ' Only 'J' and 'M' rows are fetched. Any other ch_mcodegubun value is left out
                ' here.
                SQL = SQL & " AND ( ch_mcodegubun = 'J' or ch_mcodegubun = 'M' ) "
                SQL = SQL & " AND ch_dc <> '1' "
                If nYscode <> "" Then
                    SQL = SQL & " AND ch_yscode = '" & SqlText(nYscode) & "' "
                End If
                SQL = SQL & " ORDER BY ch_dup1 ASC "

                Dim dtCh As DataTable
                dtCh = My_SELECT(myCon, SQL, WSREC.DBDir)
                If dtCh.Rows.Count > 0 Then

                    For Each Ch_R As DataRow In dtCh.Rows
                        Dim Dup As Integer = Ch_R.Item("ch_dup1")
                        Dim ysCode As String = Trim(Ch_R.Item("ch_yscode") & "")

                        ' Rows flagged 'M' are fetched by the query above but never go on to the
                        ' la lookup. Only 'J' rows reach it.
                        If Trim(Ch_R.Item("ch_mcodegubun") & "") <> "M" Then
                            ' Worked example: parts 4, 1, 8, 1, 1, 8, 2 and 2 characters wide
                            ' total 27, and with seven commas the key is 34 characters long. If
                            ' the chart were 7 characters, the key would be 33 and could never
                            ' equal the 34-character prefix.
                            Dim LaSearchKey As String = Trim(nSaup) & "," & Trim(Weibgu) & "," & Trim(nChart) _
                                                    & "," & Trim(Yuhyung) & "," & Trim(Jinchal) & "," & Trim(Gymd) & "," & Trim(Gd_gubun) & "," & Trim(SeBuGubun)
                            SQL = " SELECT * FROM " & LATABLE & " "
                            ' The key is eight trimmed values joined by seven commas. It equals
                            ' this 34-character prefix only when those values total 27 characters,
                            ' so every part must keep its full stored width.
                            SQL = SQL & " WHERE left(la_key,34)  = '" & SqlText(LaSearchKey) & "' "
                            ' la_yscode comes from the current CHTABLE row, so each code gets its
                            ' own set of la rows under the same key.
                            SQL = SQL & " AND la_yscode ='" & SqlText(ysCode) & "' "
                            SQL = SQL & " AND la_dc <> '1' "
                            ' la rows are visited in la_dup order. In check mode this decides
                            ' which existing row is met first.
                            SQL = SQL & " ORDER BY la_dup ASC "
                            Dim dtLa As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
                            If dtLa.Rows.Count > 0 Then
                                For Each La_R As DataRow In dtLa.Rows
                                    ' Each la row carries its own sub code, so one code can
                                    ' produce several prsInf rows that differ only by
                                    ' prsLabSubCod.
                                    Dim SubCode As String = Trim(La_R.Item("la_subcode") & "")
                                    Dim Result As String = Trim(La_R.Item("la_values") & "")
                                    ' Only non-empty values are sent. A blank la_values leaves any
                                    ' existing prsInf row untouched.
                                    If Result <> "" Then
                                        SQL = " SELECT * FROM prsInf "
                                        SQL = SQL & " WHERE prsAcpDte ='" & SqlText(Gymd) & "' "
                                        SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                                        SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                                        SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "
                                        ' Here the prsInf key has five columns, sub code included,
                                        ' so each la row matches at most the row for its own sub
                                        ' code.
                                        SQL = SQL & " AND prsLabSubCod = '" & SqlText(SubCode) & "' "
                                        Dim dtPrs As DataTable = My_SELECT(myCon, SQL, "exam")
                                        If dtPrs.Rows.Count = 0 Then
                                            If Gubun = "1" Then
                                                ' This reset cannot undo a found row, because a
                                                ' found row leaves the method at once. The answer is
                                                ' "Y..." if any sent value already exists in prsInf,
                                                ' and "" otherwise.
                                                LabInterface = ""
                                            Else
                                                SQL = " REPLACE INTO prsInf (prsAcpDte, prsExmNum, prsOcmNum, prsLabCod, prsLabSubCod, prsMzhMnt, "
                                                SQL = SQL & " prsAcpCod, prsAcpNum, prsSpmCod, prsChkDte, prsTranFlg, prsTranDtm) VALUES ( "
                                                ' The values follow the column list: date, exam
                                                ' number, chart, code, sub code and value, with the
                                                ' six trailing columns left empty.
                                                SQL = SQL & " '" & SqlText(Gymd) & "', '" & SqlText(ExamNum) & "', '" & SqlText(nChart) & "', '" & SqlText(ysCode) & "', '" & SqlText(SubCode) & "', '" & SqlText(Result) & "', "
                                                SQL = SQL & " '', '', '', '', '', '')"
                                                My_EXECUTE(myCon, SQL, "exam")
                                            End If
                                        Else
                                            If Gubun = "1" Then
                                                LabInterface = "Y" & Trim(dtPrs.Rows(0).Item("prsTranDtm") & "")
                                                ' In check mode the first row already in prsInf ends
                                                ' the whole search, and its "Y" answer is returned.
                                                ' Later rows are not looked at.
                                                GoTo OutCall
                                            Else
                                                ' Only prsMzhMnt changes. The other columns of the
                                                ' existing row, prsTranDtm included, keep their
                                                ' values.
                                                SQL = " UPDATE prsInf  SET"
                                                SQL = SQL & " prsMzhMnt = '" & SqlText(Result) & "' "
                                                SQL = SQL & " WHERE prsAcpDte = '" & SqlText(Gymd) & "' "
                                                SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                                                SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                                                SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "
                                                SQL = SQL & " AND prsLabSubCod = '" & SqlText(SubCode) & "' "
                                                My_EXECUTE(myCon, SQL, "exam")
                                            End If
                                        End If
                                        dtPrs.Dispose()
                                    End If
                                Next
                            End If
                            dtLa.Dispose()
                        End If
                    Next
                End If
                dtCh.Dispose()
            Next
        End If
        dtGd.Dispose()
' The jump target sits after the last Dispose. A return value set before the jump is kept as the
' function's result.
OutCall:
    End Function
    '=======================검사 결과 → prsinf (gd03/ch_values)==========================================================
    Private Function LabResult(ByVal Gubun As String, ByVal nSaup As String, ByVal nChart As String, ByVal Gymd As String _
                               , ByVal ExamNum As String, ByVal Weibgu As String, Optional ByVal nYscode As String = Nothing) As String
        ' LabResult sends values stored directly in CHTABLE's ch_values to prsInf for each code
        ' and sub code, or only checks for them when Gubun is "1". It does not read the la table.
        ' It also filters neither on jinchal nor on ch_mcodegubun, so CHTABLE rows of every
        ' jinchal and every flag are covered. Its prsInf lookup and writes use the same
        ' five-column key as LabInterface.
        Dim Gd_gubun As String = "03"

        LabResult = ""

        Dim SQL As String
        ' gd_ymd and gd_gubun are fixed by the filter, so DISTINCT gives one row per distinct
        ' gd_sebugubun and gd_yuhyung pair. The CHTABLE query below then runs once for each pair.
        SQL = " SELECT DISTINCT gd_ymd, gd_gubun, gd_sebugubun, gd_yuhyung FROM gd03 "
        SQL = SQL & " WHERE gd_saup = '" & SqlText(nSaup) & "'   "
        SQL = SQL & " AND gd_chart = '" & SqlText(nChart) & "'   "
        SQL = SQL & " AND gd_gubun = '" & Gd_gubun & "' "
        SQL = SQL & " AND gd_ymd = '" & SqlText(Gymd) & "' "
        SQL = SQL & " ANd gd_weibgu = '" & SqlText(Weibgu) & "' "
        SQL = SQL & " AND gd_dc <> '1' "
        SQL = SQL & " ORDER BY gd_ymd, gd_weibgu ASC, gd_gubun ASC "

        Dim dtGd As DataTable
        dtGd = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dtGd.Rows.Count > 0 Then
            For Each Gd_R As DataRow In dtGd.Rows
                Dim SeBuGubun As String = Trim(Gd_R.Item("gd_sebugubun") & "")
                Dim Yuhyung As String = Trim(Gd_R.Item("gd_yuhyung") & "")

                ' Unlike LabInterface, there is no ch_jinchal condition. Every jinchal under this
                ' yuhyung and sebugubun is included.
                SQL = " SELECT * FROM " & CHTABLE & " "
                SQL = SQL & " WHERE ch_saup = '" & SqlText(nSaup) & "' "
                SQL = SQL & " AND ch_weibgu = '" & SqlText(Weibgu) & "' "
                SQL = SQL & " AND ch_chart = '" & SqlText(nChart) & "' "
                SQL = SQL & " AND ch_yuhyung = '" & SqlText(Yuhyung) & "' "
                SQL = SQL & " AND ch_ymd = '" & SqlText(Gymd) & "' "
                SQL = SQL & " AND ch_gubun =  '" & Gd_gubun & "' "
                SQL = SQL & " AND ch_sebugubun = '" & SqlText(SeBuGubun) & "' "
                SQL = SQL & " AND ch_dc <> '1' "
                ' A Nothing nYscode compares equal to "", so the optional default leaves every
                ' code in.
                If nYscode <> "" Then
                    SQL = SQL & " AND ch_yscode = '" & SqlText(nYscode) & "' "
                End If
                ' ch_ymd is fixed by the filter, so the rows are ordered by the later keys. In
                ' check mode the last row with a value in this order decides the answer.
                SQL = SQL & " ORDER BY ch_ymd DESC, ch_weibgu ASC, ch_yuhyung ASC, ch_jinchal ASC, ch_dup1 ASC, ch_dup ASC "

                Dim dtCh As DataTable
                dtCh = My_SELECT(myCon, SQL, WSREC.DBDir)
                If dtCh.Rows.Count > 0 Then

                    For Each Ch_R As DataRow In dtCh.Rows
                        Dim ysCode As String = Trim(Ch_R.Item("ch_yscode") & "")
                        Dim Sub_Code As String = Trim(Ch_R.Item("ch_subcode") & "")
                        ' Rows with empty ch_values are skipped, so they neither touch prsInf nor
                        ' change the check answer.
                        If Trim(Ch_R.Item("ch_values") & "") <> "" Then
                            Dim Result As String = Trim(Ch_R.Item("ch_values") & "")

                            SQL = " SELECT * FROM prsInf "
                            SQL = SQL & " WHERE prsAcpDte ='" & SqlText(Gymd) & "' "
                            SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                            SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                            SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "
                            ' The sub code comes from ch_subcode. Two CHTABLE rows with the same
                            ' code and sub code therefore map to one prsInf row, and the later
                            ' one's value wins in write mode.
                            SQL = SQL & " AND prsLabSubCod = '" & SqlText(Sub_Code) & "' "

                            Dim dtPrs As DataTable = My_SELECT(myCon, SQL, "exam")
                            If dtPrs.Rows.Count = 0 Then
                                If Gubun = "1" Then
                                    LabResult = ""
                                Else
                                    SQL = " REPLACE INTO prsInf (prsAcpDte, prsExmNum, prsOcmNum, prsLabCod, prsLabSubCod, prsMzhMnt, "
                                    SQL = SQL & " prsAcpCod, prsAcpNum, prsSpmCod, prsChkDte, prsTranFlg, prsTranDtm) VALUES ( "
                                    SQL = SQL & " '" & SqlText(Gymd) & "', '" & SqlText(ExamNum) & "', '" & SqlText(nChart) & "', '" & SqlText(ysCode) & "', '" & SqlText(Sub_Code) & "', '" & SqlText(Result) & "', "
                                    SQL = SQL & " '', '', '', '', '', '')"
                                    My_EXECUTE(myCon, SQL, "exam")
                                End If
                            Else
                                ' Same as in PandokResult: a later row with no prsInf match resets
                                ' the return value to "".
                                If Gubun = "1" Then
                                    LabResult = "Y" & Trim(dtPrs.Rows(0).Item("prsTranDtm") & "")
                                Else
                                    SQL = " UPDATE prsInf  SET"
                                    SQL = SQL & " prsMzhMnt = '" & SqlText(Result) & "' "
                                    SQL = SQL & " WHERE prsAcpDte = '" & SqlText(Gymd) & "' "
                                    SQL = SQL & " AND prsExmNum = '" & SqlText(ExamNum) & "' "
                                    SQL = SQL & " AND prsOcmNum = '" & SqlText(nChart) & "' "
                                    SQL = SQL & " AND prsLabCod = '" & SqlText(ysCode) & "' "
                                    SQL = SQL & " AND prsLabSubCod = '" & SqlText(Sub_Code) & "' "
                                    My_EXECUTE(myCon, SQL, "exam")
                                End If
                            End If
                            ' The prsInf table is released for each CHTABLE row, whichever branch
                            ' ran.
                            dtPrs.Dispose()
                        End If
                    Next

                End If
                dtCh.Dispose()
            Next
        End If
        ' The return value is whatever the last visited row set, or "" if no row had a value.
        dtGd.Dispose()
    End Function
    '=======================접수를 입력한다=============================
    Private Sub JrSave(ByVal Ymd As String)
        ' JrSave writes one reception row for the patient held in exR into JRTABLE for date Ymd.
        ' jrAutoSeek supplies the row number and may also supply a new Chojae value. The REPLACE
        ' then fills most columns with fixed defaults and the rest from exR and a few globals. The
        ' statement runs against the database whose name is WSREC.JinryoDir followed directly by
        ' exR.Saup.
        Dim SQL As String

        ' jrChojae starts empty so that jrAutoSeek has a string to fill. Its value is used only
        ' when the returned number is positive.
        Dim jrChojae As String = ""
        ' jrChojae is filled by reference. Chojae is replaced only when a positive number comes
        ' back; otherwise the value already in exR stays, and nAuto is still written as jr_auto.
        Dim nAuto As Double = jrAutoSeek(JRTABLE _
                       , exR.Saup, exR.Weibgu, exR.Chart, exR.Yuhyung, exR.Jinchal _
                       , Ymd, "", "", "", jrChojae)

        If nAuto > 0 Then
            exR.Chojae = jrChojae
        End If

        ' REPLACE removes any row with the same key before inserting. The column list and the
        ' value list below must stay in the same order and count.
        SQL = " REPLACE INTO " & JRTABLE & " "
        SQL = SQL & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, "
        SQL = SQL & " jr_chong, jr_bon, jr_chung, jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, "
        SQL = SQL & " jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, "
        SQL = SQL & " jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, "
        SQL = SQL & " jr_docsign, jr_upsign, jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, "
        SQL = SQL & " jr_etc14, jr_etc15, jr_enctype, jr_birthday ) "
        SQL = SQL & " VALUES ( "
        ' jr_dd takes characters 7 and 8 of Ymd, which is the day when Ymd is an 8-character
        ' yyyyMMdd string.
        SQL = SQL & nAuto & ", '" & SqlText(exR.Saup) & "', '" & SqlText(exR.Weibgu) & "', '" & SqlText(exR.Chart) & "', '" & SqlText(exR.Yuhyung) & "', '" & SqlText(exR.Jinchal) & "', '" & SqlText(Mid(Ymd, 7, 2)) & "', "
        ' These exR fields are quoted and escaped, so empty values are stored as empty strings.
        SQL = SQL & " '" & SqlText(Ymd) & "', '" & SqlText(exR.Chojae) & "', '" & SqlText(exR.Yewe) & "', '" & SqlText(exR.Time) & "', '" & SqlText(exR.JY) & "', '" & SqlText(exR.Gongje) & "', '" & SqlText(exR.Gongsang) & "', "
        ' These values go in without quotes, so each must render as a SQL number.
        SQL = SQL & " " & exR.Toyak & ", " & exR.Chong & ", " & exR.Bon & ", " & exR.Chung & ", " & exR.Bigup & ", " & exR.Gyobu & ", " & exR.Chongto & ", "
        ' Encryptsql's result is placed without quotes, so it is inserted as a SQL expression and
        ' not as a string literal.
        SQL = SQL & " '1', '', '" & SqlText(User) & "', '" & SqlText(exR.Suname) & "', " & Encryptsql(exR.Jumin) & ", '" & SqlText(exR.Sex) & "', " & exR.Age & ", '" & SqlText(SaupKiho) & "', "
        ' exR.Suname is written twice: into jr_suname on the line above and into jr_piboname here.
        ' jr_jungno gets a single space.
        SQL = SQL & " ' ', '" & SqlText(exR.Suname) & "', '0', '" & SqlText(exR.Kwamok) & "', '0', '0', "
        SQL = SQL & " '0', '0', '0', '0', '" & SqlText(exR.CalText) & "', '0', '0', "
        ' jr_dc is written as '0' here, so a new row never carries the '1' flag.
        SQL = SQL & " '0', '0', ' ', '0', ' ', ' ', ' ', ' ', "
        ' jr_indate takes the database server's clock as a 14-digit yyyyMMddHHmmss string, not the
        ' desktop's time.
        SQL = SQL & " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ' ', '', '', ' ', '', '', NULL, NULL, NULL, NULL, '', "
        ' WSREC.Setup237 fills jr_enctype and exR.BirthDay fills jr_birthday, the last two columns
        ' in the list.
        SQL = SQL & " '', '', '', '0', '', '', '', '', '', '', '', '', '', '" & SqlText(WSREC.Setup237) & "', '" & SqlText(exR.BirthDay) & "' ) "
        ' The database name is built by plain concatenation with no separator. For example, a
        ' prefix "P" and saup "01" address "P01".
        My_EXECUTE(myCon, SQL, WSREC.JinryoDir & exR.Saup)
    End Sub

End Class
