' Marks order-line records as deleted across several tables and fills a support-result sheet for a
' chosen exam date. OneDeleteUpdate sets the '1' deletion flag on rows keyed by the record's
' jrAuto and Auto. It picks the tables from bCode, hCode and mCode, and stamps time and user on
' the sy and jy rows in the per-saup jinryo database. GdUpdate flags the gd parent row for a visit
' once all of its ch rows are flagged. JiwonResultList reads pslInf rows and uses ChartInjukSeek
' and bCodeSearch to fill each sheet row. A tab change relabels the button and reloads the list.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Windows.Forms
Imports System.Runtime.InteropServices.Marshal
Imports MySql.Data.MySqlClient

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Marks every record tied to one order line (jyR.Auto) as deleted. The Auto argument is not
    ''' read; jyR.Auto is used instead. Most updates skip rows already flagged, so calling this twice
    ''' does not rewrite them.
    ''' </summary>
    Private Sub OneDeleteUpdate(ByVal jyR As jyRecord, ByVal Auto As String)
        Dim strSQL As String

        ' Only bCode "03" (ch rows with ch_gubun '03') and "05" (breport rows, also matched on
        ' date) have rows flagged here; any other bCode skips this block.
        If jyR.bCode = "03" Then
            strSQL = " UPDATE " & CHTABLE & " SET "
            strSQL += " ch_dc = '1' "
            strSQL &= " WHERE ch_jrauto = " & jyR.jrAuto & " "
            strSQL &= " AND ch_jyauto = " & jyR.Auto & " "
            strSQL += " AND ch_gubun = '03' "
            strSQL += " AND ch_dc <> '1' "

            My_EXECUTE(myCon, strSQL, WSREC.DBDir)

        ElseIf jyR.bCode = "05" Then
            strSQL = " UPDATE breport SET "
            strSQL += " bre_dc = '1' "
            strSQL &= " WHERE bre_jrauto =" & jyR.jrAuto & " "
            strSQL &= " AND bre_ymd = '" & SqlText(jyR.Ymd) & "' "
            strSQL &= " AND bre_jyauto = " & jyR.Auto & " "
            strSQL += " AND bre_dc <> '1' "

            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
        End If

        If jyR.bCode = "03" Then
            Dim strLaKey As String
            ' The lab key is taken from the record before the la rows are flagged, and
            ' LabDeleteCheck runs only after that update.
            strLaKey = GetLaKeyFromJyRecord(jyR)
            strSQL = " UPDATE " & LATABLE & " SET "
            strSQL += " la_dc = '1' "
            strSQL &= " WHERE la_jyauto =" & jyR.Auto & " "
            strSQL += " AND la_dc <> '1' "
            My_EXECUTE(myCon, strSQL, WSREC.DBDir)

            LabDeleteCheck(strLaKey)
        End If

        ' Blood test output (bloodout) rows are marked deleted only for hCode "08" with mCode 30,
        ' 31 or 32.
        If jyR.hCode = "08" And (jyR.mCode = "30" Or jyR.mCode = "31" Or jyR.mCode = "32") Then
            strSQL = " UPDATE bloodout SET "
            strSQL += " bo_dc = '1' "
            strSQL &= " WHERE bo_jrauto = " & jyR.jrAuto & " "
            ' MySQL MID is 1-based, so this compares characters 21 to 28 of bo_key with the
            ' record's date.
            strSQL &= " AND MID(bo_key, 21, 8) = '" & SqlText(jyR.Ymd) & "' "
            strSQL &= " AND bo_jyauto = " & jyR.Auto & " "
            strSQL += " AND bo_dc <> '1' "

            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
        End If

        ' The sy and jy updates go to the database named JinryoDir plus the saup code, not to
        ' DBDir.
        Dim jinryoDb As String = WSREC.JinryoDir & esR.Saup
        ' Unlike the other updates, this one has no "sy_dc <> '1'" filter, so each call rewrites
        ' the delete time and user even on rows already flagged.
        strSQL = " UPDATE " & SYTABLE & " SET "
        strSQL += " sy_dc = '1', "
        ' DATE_FORMAT with this pattern yields a 14-digit year-month-day-hour-minute-second string
        ' from the database server clock.
        strSQL += " sy_deletetime = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        strSQL &= " sy_deleteuser = '" & SqlText(User) & "' "
        strSQL &= " WHERE sy_jyauto = " & jyR.Auto & " "

        My_EXECUTE(myCon, strSQL, jinryoDb)

        strSQL = " UPDATE " & JYTABLE & " SET "
        strSQL += " jy_dc = '1', "
        strSQL += " jy_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        strSQL &= " jy_dcuser = '" & SqlText(User) & "' "
        strSQL += " WHERE jy_jrauto = " & jyR.jrAuto & " "
        strSQL += " AND jy_auto = " & jyR.Auto & " "
        strSQL += " AND jy_dc <> '1' "

        My_EXECUTE(myCon, strSQL, jinryoDb)

    End Sub

    ''' <summary>
    ''' Flags the gd row only when every ch row with this bCode for the visit is already deleted.
    ''' </summary>
    Private Sub GdUpdate(ByVal jyR As jyRecord, ByVal Auto As String)
        Dim strSQL As String
        Dim Table As String
        Dim GdAuto As Double
        Dim dcCount As Integer
        Dim chRows As DataTable

        ' Every ch row for the visit and bCode is loaded, flagged or not, because the row count is
        ' the total that dcCount must reach.
        strSQL = " SELECT * FROM " & CHTABLE
        strSQL &= " WHERE ch_jrauto = " & jyR.jrAuto & " "
        strSQL &= " AND ch_gubun = '" & SqlText(jyR.bCode) & "' "

        chRows = My_SELECT(myCon, strSQL, WSREC.DBDir)


        If chRows.Rows.Count > 0 Then
            For Each row As DataRow In chRows.Rows
                If Trim(row("ch_dc") & "") = "1" Then
                    dcCount = dcCount + 1
                    ' GdAuto keeps the gd_auto of the most recent flagged row, so when all rows
                    ' are flagged it holds the last row's value.
                    GdAuto = row("ch_gdauto")
                End If

                ' dcCount can equal the row count only on the last row, and only if all rows were
                ' flagged. For example, 3 rows all with ch_dc = '1' reach dcCount = 3 on the third
                ' row and run one update. One unflagged row means no update.
                If chRows.Rows.Count = dcCount Then
                    ' The target table name is built from bCode, so bCode "03" updates gd03.
                    Table = "gd" & jyR.bCode
                    strSQL = " UPDATE " & Table
                    strSQL += " SET gd_dc = '1' "
                    strSQL += " WHERE gd_auto = " & GdAuto & " "
                    strSQL &= " AND gd_jrauto = " & jyR.jrAuto & " "

                    My_EXECUTE(myCon, strSQL, WSREC.DBDir)
                End If
            Next
        End If

        chRows.Dispose()
    End Sub


    Private Sub JiwonResultList()
        ' Clearing the rows first leaves the sheet empty when the query returns nothing.
        SupportResultSpread.Sheets(0).RowCount = 0

        Dim tmpDate As String
        tmpDate = ExamDatePicker.Value.ToString("yyyyMMdd")

        Dim strSQL As String
        strSQL = "SELECT * FROM pslInf "
        strSQL &= " WHERE pslAcpDte = '" & tmpDate & "' "
        ' Keeps rows whose transfer flag is 'S' in either case, with null read as empty, and drops
        ' rows whose delete flag is 'D'.
        strSQL &= " AND UCASE(ifnull(pslTranFlg,'')) = 'S' "
        strSQL &= " AND ifnull(pslDelFlg, '') <>  'D' "

        Dim pslRows As DataTable
        Dim rc As Integer
        pslRows = My_SELECT(myCon, strSQL, "exam")

        With pslRows
            If .Rows.Count > 0 Then
                Dim sh As SheetView

                sh = SupportResultSpread.Sheets(0)
                ' The sheet is sized to every query row, but rc advances only for rows whose chart
                ' is found. Skipped rows therefore leave blank rows at the end.
                sh.RowCount = .Rows.Count
                rc = -1

                Dim result As String
                Dim suName As String
                Dim jumin As String
                For Each row As DataRow In .Rows
                    Dim pslR As pslInfRecord = New pslInfRecord
                    pslR.ocmNum = Trim(row("pslocmnum") & "")
                    pslR.exmNum = Trim(row("pslexmnum") & "")
                    pslR.odrCod = Trim(row("pslodrcod") & "")
                    pslR.tranAuto = Trim(row("psltranauto") & "")
                    pslR.delFlg = Trim(row("psldelflg") & "")

                    suName = ""
                    jumin = ""

                    ' Rows whose chart number has no wj record are skipped entirely.
                    If ChartInjukSeek(pslR.ocmNum, suName, jumin) = True Then
                        ' tranAuto is passed as the jy_auto key. bCode "03" results come from
                        ' LabInterface and all others from PandokResult, with the same arguments.
                        If bCodeSearch(pslR.tranAuto) = "03" Then
                            result = LabInterface("1", esR.Saup, pslR.ocmNum, tmpDate, pslR.exmNum, "2", pslR.odrCod)
                        Else
                            result = PandokResult("1", esR.Saup, pslR.ocmNum, tmpDate, pslR.exmNum, "2", pslR.odrCod)
                        End If

                        rc = rc + 1
                        sh.Cells(rc, sh.Columns("일련번호").Index).Value = pslR.exmNum
                        sh.Cells(rc, sh.Columns("차트번호").Index).Value = pslR.ocmNum
                        sh.Cells(rc, sh.Columns("성명").Index).Value = suName
                        sh.Cells(rc, sh.Columns("주민번호").Index).Value = jumin
                        ' The first character of the result is written as the send status. Only
                        ' when it is "Y" is the remainder written to the send-time column.
                        sh.Cells(rc, sh.Columns("전송").Index).Value = Strings.Left(result, 1)
                        sh.Cells(rc, sh.Columns("약수가코드").Index).Value = pslR.odrCod
                        sh.Cells(rc, sh.Columns("서브코드").Index).Value = ""
                        sh.Cells(rc, sh.Columns("DelFlg").Index).Value = pslR.delFlg

                        If Strings.Left(result, 1) = "Y" Then
                            sh.Cells(rc, sh.Columns("전송일시").Index).Value = Mid(result, 2)
                        End If

                        sh.Cells(rc, sh.Columns("Auto").Index).Value = pslR.tranAuto

                    End If
                Next
                sh = Nothing
            End If
            .Dispose()
        End With
    End Sub

    Private Function ChartInjukSeek(ByVal nChart As String, ByRef Suname As String, ByRef Jumin As String) As Boolean
        Dim result As Boolean
        Dim strSQL As String
        result = False

        ' Decryptsql adds an aliased column wjjumin, which is then passed with wj_enctype to
        ' DecryptValue.
        strSQL = " SELECT *, " & Decryptsql("wj_jumin", "wjjumin") & ", wj_enctype FROM wj "
        strSQL &= " WHERE wj_chart = '" & SqlText(nChart) & "' "

        Dim ds As DataTable
        ds = My_SELECT(myCon, strSQL, WSREC.DBDir)

        ' Only the first matching row is read. When there is none, the ByRef outputs are left as
        ' passed in and the function returns False.
        If ds.Rows.Count > 0 Then
            With ds.Rows(0)
                Suname = Trim(.Item("wj_suname") & "")
                Jumin = DecryptValue(Trim(.Item("wjjumin") & ""), Trim(.Item("wj_enctype") & ""))
                result = True
            End With
        End If
        ds.Dispose()

        Return result
    End Function

    Private Function bCodeSearch(ByVal jyAuto As Double) As String
        Dim strSQL As String
        Dim result As String

        result = ""
        strSQL = " SELECT jy_bcode FROM " & JYTABLE
        ' The Double key is concatenated straight into the SQL. The caller passes a string, which
        ' is converted implicitly.
        strSQL &= " WHERE jy_auto = " & jyAuto & " "

        Dim ds As DataTable
        ds = My_SELECT(myCon, strSQL, WSREC.JinryoDir & esR.Saup)
        ' An empty string is returned when no jy row matches, so the caller then takes the
        ' non-"03" branch.
        If ds.Rows.Count > 0 Then
            result = Trim(ds.Rows(0)("jy_bcode") & "")
        End If
        ds.Dispose()

        Return result
    End Function

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        Dim tbName As String
        ' Tab changes are ignored until FormLoadChk is set, so nothing loads during form setup.
        If FormLoadChk = False Then Exit Sub

        tbName = TabControl1.SelectedTab.Name
        If tbName = "tabi인적검진정보" Then
            btnClick.Text = "클릭으로" + vbCrLf + "가져오기"
        ElseIf tbName = "tabi지원실결과" Then
            btnClick.Text = "클릭에서" + vbCrLf + "내보내기"
        End If

        ' The list reloads on every tab change, not only for the two tabs relabelled above.
        ListLoad()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only on an explicit dispose, and the base form is
            ' always disposed through the Finally block.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
