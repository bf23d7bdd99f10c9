Imports pelnodexModCommon
Imports pelnodexCalculateStructure

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Reassigns lab-side rows for one visit entry to gdR.Auto and rewrites their key prefix from
    ''' gdR's fields. The same filter runs against LATABLE, barlist, blwait and, when enabled,
    ''' eqwait, so every copy of the key stays in step. Rows are matched by fixed character
    ''' positions inside the stored key, so each field must keep the width the layout below assumes.
    ''' </summary>
    Private Sub InterfaceUpdate(gdR As pelnodexModComRecord.modComRecord.gdRecord)
        Dim query As String
        Dim laKey As String
        ' The key is eight fields joined by commas. Saup "01", Weibgu "2", Chart "00001234",
        ' Yuhyung "04", Jinchal "01", Ymd "20240115", Gubun "03" and sebuGubun "01" give
        ' "01,2,00001234,04,01,20240115,03,01", exactly 34 characters. That places Chart at 6-13,
        ' Yuhyung at 15-16, Jinchal at 18-19, Ymd at 21-28, Gubun at 30-31 and sebuGubun at 33-34.
        laKey = gdR.Saup & "," & gdR.Weibgu & "," & gdR.Chart & "," & gdR.Yuhyung & "," & gdR.Jinchal _
              & "," & gdR.Ymd & "," & gdR.Gubun & "," & gdR.sebuGubun
        query = " UPDATE " & LATABLE & " SET "
        query = query & " la_gdauto = " & gdR.Auto & ", "
        ' Only la_key keeps its own text from character 35 onward. The barlist, blwait and eqwait
        ' keys below are replaced by the 34-character prefix alone.
        query = query & " la_key = CONCAT( '" & Strings.Left(laKey, 34) & "', MID(la_key, 35)) "
        query = query & " WHERE LEFT(la_key, 2) = '" & gdR.Saup & "' "
        ' Position 4 is the Weibgu slot, so only rows stored with Weibgu "2" match, whatever
        ' gdR.Weibgu holds. The rewritten key then carries gdR.Weibgu in that slot.
        query = query & " AND MID(la_key, 4, 1) = '2' "
        query = query & " AND MID(la_key, 6, 8) = '" & gdR.Chart & "' "
        query = query & " AND MID(la_key, 15, 2) = '" & gdR.Yuhyung & "' "
        ' The Jinchal slot is compared only when the site's kSetup10 is "M". Otherwise rows of
        ' every Jinchal for the same chart, date and category are rewritten together. WKSREC is
        ' indexed by Saup converted with CInt, so Saup must be numeric text.
        If UCase(Trim(WKSREC(CInt(gdR.Saup)).kSetup10)) = "M" Then
            query = query & " AND MID(la_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If
        query = query & " AND MID(la_key, 21, 8) = '" & gdR.Ymd & "' "
        query = query & " AND MID(la_key, 30, 2) = '" & gdR.Gubun & "' "
        query = query & " AND MID(la_key, 33, 2) = '" & gdR.sebuGubun & "' "
        Call My_EXECUTE(myCon, query, WSREC.DBDir)

        query = " UPDATE barlist SET "
        query = query & " bar_gdauto = " & gdR.Auto & ", "
        query = query & " bar_key = '" & Strings.Left(laKey, 34) & "' "
        query = query & " WHERE LEFT(bar_key, 2) = '" & gdR.Saup & "' "
        query = query & " AND MID(bar_key, 4, 1) = '2' "
        query = query & " AND MID(bar_key, 6, 8) = '" & gdR.Chart & "' "
        query = query & " AND MID(bar_key, 15, 2) = '" & gdR.Yuhyung & "' "
        If UCase(Trim(WKSREC(CInt(gdR.Saup)).kSetup10)) = "M" Then
            query = query & " AND MID(bar_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If
        query = query & " AND MID(bar_key, 21, 8) = '" & gdR.Ymd & "' "
        query = query & " AND MID(bar_key, 30, 2) = '" & gdR.Gubun & "' "
        query = query & " AND MID(bar_key, 33, 2) = '" & gdR.sebuGubun & "' "
        Call My_EXECUTE(myCon, query, WSREC.DBDir)

        query = " UPDATE blwait SET "
        query = query & " bw_gdauto = " & gdR.Auto & ", "
        query = query & " bw_key = '" & Strings.Left(laKey, 34) & "' "
        query = query & " WHERE LEFT(bw_key, 2) = '" & gdR.Saup & "' "
        query = query & " AND MID(bw_key, 4, 1) = '2' "
        query = query & " AND MID(bw_key, 6, 8) = '" & gdR.Chart & "' "
        query = query & " AND MID(bw_key, 15, 2) = '" & gdR.Yuhyung & "' "
        If UCase(Trim(WKSREC(CInt(gdR.Saup)).kSetup10)) = "M" Then
            query = query & " AND MID(bw_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If
        query = query & " AND MID(bw_key, 21, 8) = '" & gdR.Ymd & "' "
        query = query & " AND MID(bw_key, 30, 2) = '" & gdR.Gubun & "' "
        query = query & " AND MID(bw_key, 33, 2) = '" & gdR.sebuGubun & "' "
        Call My_EXECUTE(myCon, query, WSREC.DBDir)

        ' eqwait rows are rekeyed only when Setup102 is "Y". Without it, eqwait keeps its old keys
        ' and entry numbers.
        If UCase(Trim(WSREC.Setup102)) = "Y" Then
            query = " UPDATE eqwait SET "
            query = query & " ew_gdauto = " & gdR.Auto & ", "
            query = query & " ew_key = '" & Strings.Left(laKey, 34) & "' "
            query = query & " WHERE LEFT(ew_key, 2) = '" & gdR.Saup & "' "
            query = query & " AND MID(ew_key, 4, 1) = '2' "
            query = query & " AND MID(ew_key, 6, 8) = '" & gdR.Chart & "' "
            query = query & " AND MID(ew_key, 15, 2) = '" & gdR.Yuhyung & "' "
            If UCase(Trim(WKSREC(CInt(gdR.Saup)).kSetup10)) = "M" Then
                query = query & " AND MID(ew_key, 18, 2) = '" & gdR.Jinchal & "' "
            End If
            query = query & " AND MID(ew_key, 21, 8) = '" & gdR.Ymd & "' "
            query = query & " AND MID(ew_key, 30, 2) = '" & gdR.Gubun & "' "
            query = query & " AND MID(ew_key, 33, 2) = '" & gdR.sebuGubun & "' "
            Call My_EXECUTE(myCon, query, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Writes the patient currently held in exR as one row of JNTABLE, in the database for
    ''' exR.Saup. REPLACE INTO overwrites a row that collides on a unique key instead of failing.
    ''' </summary>
    Public Sub JnSave(Ymd As String)
        Dim query As String
        Dim jungNo As String = " "
        Dim jongbl As String = " "

        query = " REPLACE INTO " & JNTABLE & " "
        query = query & " ( jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal, jn_saupkiho, jn_suname, jn_jumin, jn_jungno, jn_piboname, jn_jongbl, jn_username, jn_enctype ) "
        query = query & " VALUES ( "
        query = query & " '" & exR.Saup & "', '" & exR.Weibgu & "', '" & exR.Chart & "', '" & exR.Yuhyung & "', '" & exR.Jinchal & "', '" & SaupKiho & "', '" & exR.Suname & "', "
        ' Encryptsql's result is placed without quotes, so it must already be a complete SQL
        ' expression. exR.Suname fills both jn_suname and jn_piboname.
        query = query & " " & Encryptsql(exR.Jumin) & ", '" & Strings.Left(jungNo, 13) & "', '" & exR.Suname & "', '" & jongbl & "', '" & User & "', '" & WSREC.Setup237 & "' ) "
        Call My_EXECUTE(myCon, query, WSREC.JinryoDir & exR.Saup)
    End Sub

    ''' <summary>
    ''' Processes deletions flagged for date Ymd in two passes. pinInf rows cancel the matching
    ''' visit and remove its history rows. pslInf rows then cancel single orders after a
    ''' per-category check. A source row is picked up only while its delete flag is "D" and its
    ''' transfer flag is "S", and it is moved to "R" afterwards, so each row is handled once.
    ''' </summary>
    Private Sub DelListcheck(Ymd As String)
        Dim query As String
        query = " SELECT * FROM pinInf "
        query = query & " WHERE pinAcpDte= '" & Ymd & "' "
        query = query & " AND ifnull(PinDelFlg, '') = 'D' "
        query = query & " AND UCASE(ifnull(pinTranFlg,'')) = 'S' "

        Dim tempTable As DataTable
        tempTable = My_SELECT(myCon, query, "exam")

        Dim bOK As Boolean
        Dim pinAcpDte As String
        Dim pinExmNum As String
        Dim pinInsCod As String
        Dim pinOcmNum As String
        Dim pinjincod As String
        Dim tempJinchal As String
        Dim tempYuhyung As String
        Dim delTBL As String


        For Each delRow As DataRow In tempTable.Rows
            pinAcpDte = Trim(delRow("pinacpdte") & "")
            pinExmNum = Trim(delRow("pinexmnum") & "")
            pinInsCod = Trim(delRow("pininscod") & "")
            pinOcmNum = Trim(delRow("pinocmnum") & "")
            pinjincod = Trim(delRow("pinjincod") & "")

            ' Insurance code "4" maps to visit type "04". Every other code, including an empty
            ' one, maps to "06".
            tempYuhyung = If(pinInsCod = "4", "04", "06")

            query = " UPDATE " & JRTABLE
            query = query & " SET jr_dc ='1'"
            query = query & " , jr_dcdate=   DATE_FORMAT(now(),'%Y%m%d%H%i%s')  "
            query = query & " , jr_dcuser = '" & User & "' "
            query = query & " WHERE jr_chart = '" & pinOcmNum & "' "
            query = query & " AND jr_ymd = '" & Ymd & "' "
            query = query & " AND jr_yuhyung = '" & tempYuhyung & "' "
            ' Already-cancelled visits are skipped, so jr_dcdate and jr_dcuser keep their first
            ' values if the same row is processed again.
            query = query & " AND jr_dc <> '1' "
            ' A blank pinjincod falls back to Jinchal "01". The same value filters the history
            ' delete below.
            tempJinchal = pinjincod : If Trim(tempJinchal) = "" Then tempJinchal = "01"
            query = query & " AND jr_jinchal  = '" & tempJinchal & "' "
            Call My_EXECUTE(myCon, query, WSREC.JinryoDir & esR.Saup)


            Dim chartBlock As String = pinOcmNum
            ' History rows live in one table per block of 1000 chart numbers, named after the
            ' block's upper bound. "00001234" gives 1234 \ 1000 = 1, plus 1, times 1000 = 2000, so
            ' the table is "d00002000". An exact multiple such as 2000 goes to "d00003000". A
            ' non-numeric chart is used unchanged as the suffix.
            If IsNumeric(Trim(chartBlock)) Then
                chartBlock = CStr(1000 * ((CLng(chartBlock) \ 1000) + 1))
                chartBlock = sFormat(chartBlock, "00000000")
            End If
            delTBL = "d" & chartBlock
            Call TableCreate(myCon, "history", WSREC.DBDir, delTBL)
            query = " DELETE FROM " & delTBL & ""
            query = query & " WHERE dd_chart = '" & pinOcmNum & "' "
            query = query & " AND dd_ymd = '" & Ymd & "' "
            query = query & " AND dd_yuhyung = '" & tempYuhyung & "' "
            query = query & " AND dd_jinchal  = '" & tempJinchal & "' "
            Call My_EXECUTE(myCon, query, WSREC.DBDir)

            query = " UPDATE pininf  SET pinTranFlg = 'R' "
            query = query & " , pinTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
            query = query & " WHERE PinAcpDte = '" & pinAcpDte & "' "
            query = query & " AND PinExmNum = '" & pinExmNum & "' "
            ' Repeating the "D" and "S" conditions keeps this from touching a row that has already
            ' moved to another state.
            query = query & " AND PinDelFlg = 'D' "
            query = query & " AND UCASE(ifnull(pinTranFlg,'')) = 'S' "
            Call My_EXECUTE(myCon, query, "exam")
        Next
        tempTable.Dispose()

        ' In the second pass, each pslInf row points through psltranauto to one JYTABLE order.
        query = " SELECT * FROM pslInf "
        query = query & " WHERE pslAcpDte= '" & Ymd & "' "
        query = query & " AND ifnull(PslDelFlg, '') = 'D' "
        query = query & " AND UCASE(ifnull(pslTranFlg,'')) = 'S' "
        tempTable = My_SELECT(myCon, query, "exam")
        Dim psltranauto As Integer
        Dim pslacpdte As String
        Dim pslexmnum As String
        Dim pslOdrNum As String
        Dim pslOdrCod As String

        If tempTable.Rows.Count > 0 Then
            For Each returnRow As DataRow In tempTable.Rows
                psltranauto = returnRow("psltranauto")
                pslacpdte = Trim(returnRow("pslacpdte") & "")
                pslexmnum = Trim(returnRow("pslexmnum") & "")
                pslOdrNum = Trim(returnRow("pslodrnum") & "")
                pslOdrCod = Trim(returnRow("pslodrcod") & "")
                query = " SELECT * FROM " & JYTABLE
                query = query & " WHERE jy_auto = " & psltranauto
                query = query & " AND jy_dc <> '1' "

                Dim tempTable1 As DataTable
                tempTable1 = My_SELECT(myCon, query, WSREC.JinryoDir + esR.Saup)

                If tempTable1.Rows.Count > 0 Then
                    Dim dataRow As DataRow = tempTable1.Rows(0)
                    Dim jyR As New clsCalculateStructure.jyRecord

                    jyR.Auto = dataRow("jy_auto")
                    jyR.jrAuto = dataRow("jy_jrauto")
                    jyR.Saup = Trim(dataRow("jy_saup") & "")
                    jyR.Weibgu = Trim(dataRow("jy_weibgu") & "")
                    jyR.Chart = Trim(dataRow("jy_chart") & "")
                    jyR.Yuhyung = Trim(dataRow("jy_yuhyung") & "")
                    jyR.Jinchal = Trim(dataRow("jy_Jinchal") & "")
                    jyR.Ymd = Trim(dataRow("jy_ymd") & "")
                    jyR.ysCode = Trim(dataRow("jy_yscode") & "")
                    jyR.Gu = Trim(dataRow("jy_gu") & "")

                    jyR.bCode = Trim(dataRow("jy_bcode") & "")
                    jyR.hCode = Trim(dataRow("jy_hcode") & "")
                    jyR.mCode = Trim(dataRow("jy_mcode") & "")
                    ' Orders with bCode "03" go through GumCheck and "05" through BangCheck. Any
                    ' other bCode is always allowed.
                    Select Case jyR.bCode
                        Case "03"
                            bOK = GumCheck(Ymd, jyR)
                        Case "05"
                            bOK = BangCheck(Ymd, jyR)

                        Case Else
                            bOK = True
                    End Select

                    ' Orders with Gu "M" and a non-empty ysCode go to McDeleteLogic, and all
                    ' others go to OneDeleteUpdate with the psl key. GdUpdate runs after either
                    ' path.
                    If bOK Then
                        If jyR.Gu = "M" And jyR.ysCode <> "" Then
                            Dim McDeleteLogicObj As New McDeleteLogic(Me, jyR)
                            McDeleteLogicObj.Delete()
                        Else
                            Call OneDeleteUpdate(jyR, psltranauto)
                        End If
                        Call GdUpdate(jyR, psltranauto)
                    End If
                Else
                    ' With no live JYTABLE row there is nothing to cancel, so the psl row is only
                    ' marked done.
                    bOK = True
                End If

                tempTable1.Dispose()

                ' A refused deletion sets PslDelFlg to "E". That removes the row from the "D"
                ' filter above, so it is not retried.
                If bOK = False Then
                    query = " UPDATE pslinf  SET PslDelFlg ='E' "
                    query = query & " , pslTranFlg = 'R' "
                    query = query & " , pslTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                    query = query & " WHERE PslAcpDte = '" & pslacpdte & "' "
                    query = query & " AND PslExmNum = '" & pslexmnum & "' "
                    query = query & " AND PslOdrNum = '" & pslOdrNum & "' "
                    query = query & " AND PslOdrCod = '" & pslOdrCod & "' "
                    query = query & " AND PslDelFlg = 'D' "
                    query = query & " AND UCASE(ifnull(pslTranFlg,'')) = 'S' "
                    Call My_EXECUTE(myCon, query, "exam")
                Else
                    query = " UPDATE pslinf  SET pslTranFlg = 'R' "
                    query = query & " , pslTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                    query = query & " WHERE PslAcpDte = '" & pslacpdte & "' "
                    query = query & " AND PslExmNum = '" & pslexmnum & "' "
                    query = query & " AND PslOdrNum = '" & pslOdrNum & "' "
                    query = query & " AND PslOdrCod = '" & pslOdrCod & "' "
                    query = query & " AND PslDelFlg = 'D' "
                    query = query & " AND UCASE(ifnull(pslTranFlg,'')) = 'S' "
                    Call My_EXECUTE(myCon, query, "exam")
                End If
            Next
        Else
            ' When no pslInf row for the date is in state "S", rows flagged "D" whose transfer
            ' flag is empty or null are marked "R", with no order lookup.
            query = " UPDATE pslinf  SET pslTranFlg = 'R' "
            query = query & " , pslTranDtm = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
            query = query & " WHERE PslAcpDte = '" & Ymd & "' "
            query = query & " AND ifnull(PslDelFlg, '') = 'D' "
            query = query & " AND UCASE(ifnull(pslTranFlg,'')) = '' "
            Call My_EXECUTE(myCon, query, "exam")
        End If
        tempTable.Dispose()
    End Sub

    ''' <summary>
    ''' Refuses deletion when the first non-cancelled LATABLE row linked by la_jyauto and la_yscode
    ''' has la_etc4 "1". When no row is linked, the deletion is allowed.
    ''' </summary>
    Private Function GumCheck(Ymd As String, jyR As clsCalculateStructure.jyRecord) As Boolean
        Dim query As String
        Dim dataTable As DataTable
        GumCheck = True

        query = " SELECT * FROM " & LATABLE
        query = query & " WHERE la_jyauto = " & jyR.Auto
        query = query & " AND la_yscode = '" & jyR.ysCode & "' "
        query = query & " AND la_dc <> '1' "
        dataTable = My_SELECT(myCon, query, WSREC.DBDir)
        If dataTable.Rows.Count > 0 Then
            If Trim(dataTable.Rows(0)("la_etc4") & "") = "1" Then
                GumCheck = False
            End If
        End If
        dataTable.Dispose()
    End Function

    ''' <summary>
    ''' Decides whether an order may be deleted from its first non-cancelled CHTABLE row, matched on
    ''' jrAuto, order key, chart and ysCode. When no such row exists, the deletion is allowed.
    ''' </summary>
    Private Function BangCheck(Ymd As String, jyR As clsCalculateStructure.jyRecord) As Boolean
        Dim query As String
        Dim dataTable As DataTable
        BangCheck = True

        query = " SELECT ch_auto, ch_chk, ch_sutakchk, ch_sebugubun FROM " & CHTABLE
        query = query & " WHERE ch_jrauto = " & jyR.jrAuto
        query = query & " AND ch_jyauto = " & jyR.Auto
        query = query & " AND ch_chart = '" & jyR.Chart & "' "
        query = query & " AND ch_yscode = '" & jyR.ysCode & "' "
        query = query & " AND ch_dc <> '1' "
        dataTable = My_SELECT(myCon, query, WSREC.DBDir)
        If dataTable.Rows.Count > 0 Then
            Dim dataRow As DataRow = dataTable.Rows(0)
            ' With Jaboyn on, the matching row's ch_auto and sebugubun are passed to PacsCancel
            ' and the result stays True, so ch_chk is not consulted.
            If WSREC.Jaboyn = True Then
                Dim chAuto As Integer = dataRow("ch_auto")
                Dim sebugubun As String = Trim(dataRow("ch_sebugubun") & "")

                pelnodexEMRJiwon.FrmBangJupsu.PacsCancel(CHTABLE, jyR.Saup, jyR.Chart, Ymd, sebugubun, CInt(jyR.jrAuto), {CStr(chAuto)})
            Else
                ' Without Jaboyn, ch_chk "1" refuses the deletion and any other value allows it.
                If Trim(dataRow("ch_chk") & "") = "1" Then
                    BangCheck = False
                Else
                    BangCheck = True
                End If
            End If
        End If
        dataTable.Dispose()
    End Function

    ''' <summary>
    ''' Builds the same 34-character layout as the key in InterfaceUpdate from an order record.
    ''' Gubun is fixed at "03" and sebuGubun at "01".
    ''' </summary>
    Private Function GetLaKeyFromJyRecord(jyR As clsCalculateStructure.jyRecord) As String
        Return jyR.Saup & "," & jyR.Weibgu & "," & jyR.Chart & "," & jyR.Yuhyung &
            "," & jyR.Jinchal & "," & jyR.Ymd & ",03,01"
    End Function

    ''' <summary>
    ''' Runs McDeleteLogic for one order, the same call DelListcheck makes inline for Gu "M" orders.
    ''' </summary>
    Private Sub McDelete(jyR As clsCalculateStructure.jyRecord)
        Dim McDeleteLogicObj As New McDeleteLogic(Me, jyR)
        McDeleteLogicObj.Delete()
    End Sub

    ''' <summary>
    ''' Clears waiting-list rows for barcodes that no live lab row under Key still uses. Key is a
    ''' LIKE prefix for barlist and eqwait but is compared with LEFT(…, 34) elsewhere, so only a
    ''' full 34-character key can reach the deletes.
    ''' </summary>
    Public Sub LabDeleteCheck(Key As String)
        Dim query As String
        Dim barno As String
        Dim dataTable As DataTable

        query = " SELECT DISTINCT bar_barno FROM barlist "
        query = query & " WHERE bar_key LIKE '" & Key & "%' "
        dataTable = My_SELECT(myCon, query, WSREC.DBDir)
        If dataTable.Rows.Count > 0 Then
            For Each returnRow As DataRow In dataTable.Rows
                barno = Trim(returnRow("bar_barno") & "")

                query = " SELECT 1 FROM " & LATABLE & " "
                query = query & " WHERE LEFT(la_key, 34) = '" & Key & "' "
                query = query & " AND la_barno = '" & barno & "' "
                query = query & " AND la_dc <> '1' "

                Dim dataTable1 As DataTable

                dataTable1 = My_SELECT(myCon, query, WSREC.DBDir)
                ' A barcode's blwait rows are removed only when no non-cancelled LATABLE row under
                ' this key carries it. Barcodes still in use keep their rows.
                If dataTable1.Rows.Count = 0 Then
                    query = " DELETE FROM blwait "
                    query = query & " WHERE LEFT(bw_key, 34) = '" & Key & "' "
                    query = query & " AND bw_barno = '" & barno & "' "
                    Call My_EXECUTE(myCon, query, WSREC.DBDir)
                End If
                dataTable1.Dispose()
            Next
        End If
        dataTable.Dispose()

        ' eqwait is checked per barcode and equipment pair. A barcode's row is removed only for
        ' the devices where no live lab row remains, so it can stay queued on another device.
        query = " SELECT DISTINCT ew_barno, ew_equipno FROM eqwait "
        query = query & " WHERE ew_key LIKE '" & Key & "%' "
        query = query & " ORDER BY ew_barno ASC "
        dataTable = My_SELECT(myCon, query, WSREC.DBDir)

        If dataTable.Rows.Count > 0 Then
            For Each returnRow As DataRow In dataTable.Rows
                barno = Trim(returnRow("ew_barno") & "")

                Dim equipno As Integer = returnRow("ew_equipno")

                query = " SELECT * FROM " & LATABLE & " "
                query = query & " WHERE LEFT(la_key, 34) = '" & Key & "' "
                query = query & " AND la_barno = '" & barno & "' "
                ' ew_equipno is read as an Integer and concatenated unquoted, matching la_equipno
                ' numerically.
                query = query & " AND la_equipno = " & equipno & " "
                query = query & " AND la_dc <> '1' "


                Dim dataTable1 As DataTable

                dataTable1 = My_SELECT(myCon, query, WSREC.DBDir)
                If dataTable1.Rows.Count = 0 Then
                    query = " DELETE FROM eqwait "
                    query = query & " WHERE LEFT(ew_key, 34) = '" & Key & "' "
                    query = query & " AND ew_barno = '" & barno & "' "
                    query = query & " AND ew_equipno = " & equipno & " "
                    Call My_EXECUTE(myCon, query, WSREC.DBDir)
                End If
                dataTable1.Dispose()
            Next
        End If
        dataTable.Dispose()

    End Sub
End Class
