' Saves exam order lines and their companion rows into several tables, using SQL text built from
' the form-level record exjyR. JySave writes the order line and returns its new id. SySave writes
' a matching history row keyed by that id. RelationSave then adds a link row in CHTABLE and, for
' some codes, an ak row whose keys come from MaxAccessKey and MaxLinkNumber. McSave runs this
' sequence once for each code in a code set, refilling exjyR each time, while jrAutoSeek and
' gdAutoSeek look up existing header ids by patient, date and, depending on settings, the jinchal
' value.
Imports pelnodexModCommon
Imports pelnodexModComRecord

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes one order row into JYTABLE from the current exjyR and returns the new id. exjyR must
    ''' already be filled for the line being saved, and SySave and RelationSave both need the id
    ''' this returns. The row goes to the target named by WSREC.JinryoDir &amp; .Saup, which is the
    ''' same target SySave uses.
    ''' </summary>
    Private Function JySave(ByVal Ymd As String, ByVal JrAuto As Double, ByVal Dup As Integer, ByVal mcAuto As Integer) As Double
        Dim SqlStr As String
        Dim newJyAuto As Double
        With exjyR
            SqlStr = " REPLACE INTO " & JYTABLE & " "
            SqlStr = SqlStr + " ( jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_myung, jy_gu, jy_wecode, "
            SqlStr = SqlStr + " jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, "
            SqlStr = SqlStr + " jy_changeymd, jy_gschk, jy_username, jy_giwang, jy_dpgubun, jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_chamgo, jy_bs, jy_rilto, jy_milto, "
            SqlStr = SqlStr + " jy_lilto, jy_dilto, jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak, jy_ogu, "
            SqlStr = SqlStr + " jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup, jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, "
            SqlStr = SqlStr + " jy_odpgubun, jy_odpcode, jy_osend, jy_docdate, jy_dcdate, jy_pudate, jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, "
            SqlStr = SqlStr + " jy_docsign, jy_upsign, jy_dcsign, jy_pusign, jy_actsign, jy_incert, jy_doccert, jy_upcert, jy_dccert, jy_pucert, jy_actcert, jy_etc6, jy_etc7, jy_etc8, "
            SqlStr = SqlStr + " jy_etc9, jy_etc10, jy_etc11, jy_etc12, jy_etc13, jy_etc14, jy_etc15 )"

            SqlStr = SqlStr + " VALUES ( "
            ' jy_auto is given as NULL so MySQL assigns it.
            SqlStr = SqlStr + " NULL, " & JrAuto & ", '" & SqlText(.Saup) & "', '" & SqlText(.Weibgu) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Yuhyung) & "', "
            ' jy_dd takes characters 7–8 of Ymd, which is the day part when Ymd is an
            ' eight-character yyyymmdd string. A shorter Ymd gives an empty or one-character
            ' value.
            SqlStr = SqlStr + " '" & SqlText(.Jinchal) & "', '" & SqlText(Mid(Ymd, 7, 2)) & "', '" & SqlText(Ymd) & "', " & Dup & ", " & mcAuto & ", '" & SqlText(.ysCode) & "', "
            SqlStr = SqlStr + " '" & SqlText(.Myung) & "', '" & SqlText(.Gu) & "', '" & SqlText(.Wecode) & "', '" & SqlText(.HCode) & "', '" & SqlText(.MCode) & "', " & .Danga & ", " & .Jumsu & ", "
            SqlStr = SqlStr + " " & .Ilto & ", " & .Haesu & ", " & .Chongto & ", " & .hToyak & ", '', ' ', ' ', "
            SqlStr = SqlStr + " 0, " & .Kumak & ", '" & SqlText(Ymd) & "', '', '', '" & SqlText(User) & "', '', "
            SqlStr = SqlStr + " '" & SqlText(.dpGubun) & "', '" & SqlText(.dpCode) & "', '" & SqlText(.SutakKiho) & "', '" & SqlText(.Send) & "', '" & SqlText(.bCode) & "', '" & SqlText(.jCode) & "', '', "
            SqlStr = SqlStr + " '', 0,  0,  0,  0,  0, '', ' ', "
            ' Counting columns against values, the creation timestamp (yyyymmddhhmmss) goes into
            ' jy_etc2, '000' into jy_etc4, exjyR.delFlg into jy_dc, and Ymd into jy_orderday.
            SqlStr = SqlStr + " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '000', ' ', '" & SqlText(.delFlg) & "', '" & SqlText(Ymd) & "', 1, "
            SqlStr = SqlStr + " '0', '', '', 0, 0, 0, '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', "
            SqlStr = SqlStr + " '', '', '', '', NULL, NULL, NULL, NULL, NULL, NULL, '', '', '', '', '', '', '', '', '', '', '', "
            SqlStr = SqlStr + " '', '', '', '', '' ) "

            ' Whatever My_EXECUTE puts into newJyAuto is returned, and callers use it as the order
            ' id.
            My_EXECUTE(myCon, SqlStr, WSREC.JinryoDir & .Saup, newJyAuto)
            Return newJyAuto
        End With
    End Function

    ''' <summary>
    ''' Writes a history row into SYTABLE for the order line JySave just created. It is keyed by the
    ''' jyAuto that JySave returned, so it must be called after JySave. sy_gubun is fixed at 'A',
    ''' and sy_time holds the server time read once at entry.
    ''' </summary>
    Private Sub SySave(ByVal Ymd As String, ByVal JrAuto As Double, ByVal jyAuto As Double, ByVal Dup As Integer)
        Dim SqlStr As String
        Dim mNow As String
        mNow = ServerTimeSeek()
        With exjyR
            SqlStr = " REPLACE INTO " & SYTABLE & " "
            SqlStr = SqlStr + " ( sy_jyauto, sy_saup, sy_weibgu, sy_chart, sy_yuhyung, sy_jinchal, sy_dd, sy_ymd, sy_gubun, sy_time, sy_dup, sy_yscode, sy_myung, sy_gu, sy_wecode, "
            SqlStr = SqlStr + " sy_hcode, sy_mcode, sy_danga, sy_jumsu, sy_ilto, sy_haesu, sy_chongto, sy_htoyak, sy_yongbup, sy_simya, sy_extendcode, sy_gyobu, sy_kumak, sy_gumymd, "
            SqlStr = SqlStr + " sy_changeymd, sy_gschk, sy_username, sy_deletetime, sy_deleteuser, sy_etc1, sy_etc2, sy_etc3, sy_giwang, sy_dpgubun, sy_sutakgu, sy_sutakkiho, sy_send, "
            SqlStr = SqlStr + " sy_bcode, sy_jcode, sy_chamgo, sy_bs, sy_rilto, sy_milto, sy_lilto, sy_dilto, sy_bilto, sy_ybchasu, sy_etc4, sy_etc5, sy_dc, sy_ogu, sy_owecode, "
            SqlStr = SqlStr + " sy_oilto, sy_ohaesu, sy_ochongto, sy_oyongbup, sy_osimya, sy_ogonghyu, sy_ostat, sy_ogschk, sy_oextendcode, sy_ochamgo, sy_ogiwang, sy_odpgubun, "
            SqlStr = SqlStr + " sy_odpcode, sy_osend, sy_docdate, sy_dcdate, sy_docuser, sy_dcuser, sy_insign, sy_docsign, sy_upsign, sy_dcsign, sy_incert, sy_doccert, sy_upcert, "
            SqlStr = SqlStr + " sy_dccert, sy_etc6, sy_etc7, sy_etc8, sy_etc9, sy_etc10 ) "

            SqlStr = SqlStr + " VALUES ( "
            SqlStr = SqlStr + " " & jyAuto & ", '" & SqlText(.Saup) & "', '" & SqlText(.Weibgu) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Yuhyung) & "', '" & SqlText(.Jinchal) & "', "
            ' The day, date and dup values are the same as in the JY row, so the history row lines
            ' up with its order line.
            SqlStr = SqlStr + " '" & SqlText(Mid(Ymd, 7, 2)) & "', '" & SqlText(Ymd) & "', 'A', '" & SqlText(mNow) & "', " & Dup & ", '" & SqlText(.ysCode) & "', '" & SqlText(.Myung) & "', '" & SqlText(.Gu) & "', "
            SqlStr = SqlStr + " '" & SqlText(.Wecode) & "', '" & SqlText(.HCode) & "', '" & SqlText(.MCode) & "', " & .Danga & ", " & .Jumsu & ", " & .Ilto & ", " & .Haesu & ", "
            SqlStr = SqlStr + " " & .Chongto & ", " & .hToyak & ", '', ' ', ' ', 0, " & .Kumak & ", "
            SqlStr = SqlStr + " '" & SqlText(Ymd) & "', '', '', '" & SqlText(User) & "', ' ', ' ', '0', ' ', ' ', '', "
            ' exjyR.dpCode lands in the sy_sutakgu column, since the SY column list has no dpcode
            ' field at that position.
            SqlStr = SqlStr + " '" & SqlText(.dpGubun) & "', '" & SqlText(.dpCode) & "', '" & SqlText(.SutakKiho) & "', '" & SqlText(.Send) & "', '" & SqlText(.bCode) & "', '" & SqlText(.jCode) & "', '', "
            ' By column count, the literal label goes into sy_etc4, COMNAME into sy_etc5, and '0'
            ' into sy_dc.
            SqlStr = SqlStr + "  '', 0,  0,  0,  0,  0, '',  '진료실', '" & SqlText(COMNAME) & "', "
            SqlStr = SqlStr + " '0', '', '', 0, 0, 0, '', "
            SqlStr = SqlStr + " '', '', '', '', '', '', "
            SqlStr = SqlStr + " '', '', '', '', '', '', '', '', "
            SqlStr = SqlStr + " NULL, NULL, NULL, NULL, '', '', '', '', '', '', '', '', '' ) "
            My_EXECUTE(myCon, SqlStr, WSREC.JinryoDir & .Saup)
        End With
    End Sub

    ''' <summary>
    ''' Finds the id of the active visit row in jrTbl for one patient key set and date, returning 0
    ''' if none exists. Rows with jr_dc = '1' are skipped. The ByRef outputs return the visit time,
    ''' the normalized etc3/etc4 flags and chojae from the same row.
    ''' </summary>
    Public Function jrAutoSeek(ByVal jrTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, Optional ByRef jrTime As String = "", Optional ByRef Jr3 As String = "", Optional ByRef Jr4 As String = "", Optional ByRef Chojae As String = "") As Double
        Dim SqlStr As String
        Dim dt As DataTable
        Dim dr As DataRow

        SqlStr = "
                SELECT jr_auto, jr_time, jr_etc3, jr_etc4, jr_chojae FROM " & jrTbl & " 
                WHERE jr_saup = '" & SqlText(Saup) & "' 
                AND jr_weibgu = '" & SqlText(Weibgu) & "' 
                AND jr_chart = '" & SqlText(Chart) & "' 
                AND jr_yuhyung = '" & SqlText(Yuhyung) & "' 
                AND jr_ymd = '" & SqlText(Ymd) & "' 
                AND jr_dc <> '1' "

        ' When the site setting kSetup10 is "M", visits are also told apart by jinchal. Otherwise
        ' one visit per patient and date is matched, whatever the jinchal.
        If UCase(WKSREC(Saup).kSetup10) = "M" Then
            SqlStr = SqlStr & " AND jr_jinchal = '" & SqlText(Jinchal) & "' "
        End If

        dt = My_SELECT(myCon, SqlStr, WSREC.JinryoDir & Saup)

        ' On no match, only Jr3 and Jr4 are reset. Callers' jrTime and Chojae keep whatever they
        ' passed in.
        If dt.Rows.Count = 0 Then
            jrAutoSeek = 0
            Jr3 = 0
            Jr4 = 0
        Else
            With dt
                dr = .Rows(0)
                ' The query has no ORDER BY, so with several matching rows the first one the
                ' database returns wins.
                jrAutoSeek = dr("jr_auto")
                jrTime = Trim(dr("jr_time") & "")
                Jr3 = Trim(dr("jr_etc3") & "")
                Jr4 = Trim(dr("jr_etc4") & "")

                ' Any etc3/etc4 value other than "1" or "2", including blank, becomes the string
                ' "0". For example, " 2 " is trimmed to "2" and kept, while "3" becomes "0".
                If Trim$(Jr3) <> "1" And Trim$(Jr3) <> "2" Then Jr3 = 0
                If Trim$(Jr4) <> "1" And Trim$(Jr4) <> "2" Then Jr4 = 0
                Chojae = Trim(dr("jr_chojae") & "")
            End With


        End If
        dt.Dispose()
    End Function

    ''' <summary>
    ''' Builds a link record from exjyR and inserts it into CHTABLE unless a row for this jyAuto
    ''' already exists. For certain codes it also adds an ak row with generated access and link
    ''' numbers. It always returns True, and Dup is only read, never changed.
    ''' </summary>
    Private Function RelationSave(ByVal JrAuto As Double, ByVal jyAuto As Double, ByVal Ymd As String, ByRef Dup As Integer) As Boolean
        Dim SqlStr As String
        Dim dt As DataTable

        With exjyR
            Dim chR As chRecord
            chR.Auto = 0
            chR.jrAuto = JrAuto
            chR.jyAuto = jyAuto
            chR.Saup = Trim$(.Saup)
            chR.Weibgu = Trim$(.Weibgu)
            chR.Chart = Trim$(.Chart)
            chR.Yuhyung = Trim$(.Yuhyung)
            chR.Jinchal = Trim$(.Jinchal)
            chR.Ymd = Trim$(Ymd)
            chR.Gubun = Trim$(.bCode)
            chR.SebuGubun = ""
            chR.JupYmd = ""
            ' ch_dup1 carries the caller's line counter, while ch_dup is always 1 for a new link
            ' row.
            chR.Dup1 = Dup
            chR.Dup = 1
            chR.ysCode = Trim$(.ysCode)
            chR.Chk = "0"
            chR.Myung = Trim$(.Myung)
            chR.Ilto = .Ilto
            chR.Haesu = .Haesu
            chR.Chongto = .Chongto
            chR.Gumymd = ""
            chR.subCode = ""
            chR.subMyung = ""
            ' sutakChk is "1" only for bCode "03" with dpGubun "01" and a dpCode whose Val is
            ' positive. For example, dpCode "0" or "abc" gives "0".
            If Trim(chR.Gubun) = "03" And Trim(.dpGubun) = "01" And Val(.dpCode) > 0 Then
                chR.sutakChk = "1"
            Else
                chR.sutakChk = "0"
            End If
            chR.Jungsang = ""
            chR.Values = ""
            If Trim$(.Gu) = "M" Then
                chR.mCodeGubun = "M"
            Else
                chR.mCodeGubun = "J"
            End If
            chR.SaveChk = ""
            chR.Yongbup = ""
            chR.Chamgo = ""
            chR.Username = User
            chR.DC = 0
            chR.orderDay = Ymd
            chR.orderChongto = 1
            chR.oIlto = 0
            chR.oHaesu = 0
            chR.oChongto = 0
            chR.oYongbup = ""
            chR.oSutak = 0

            ' These bCode rules apply only when the item is not an "M" code. With "01", the wecode
            ' is copied into subCode. With "04", Haesu is overwritten with the Ilto value.
            If Trim(chR.Gubun) = "01" And UCase(Trim$(chR.mCodeGubun)) <> "M" Then
                chR.subCode = Trim(.Wecode)
            ElseIf Trim(chR.Gubun) = "04" And UCase(Trim$(chR.mCodeGubun)) <> "M" Then
                chR.Haesu = chR.Ilto
            End If
            chR.Chk = "0"

            If Trim(chR.Gubun) = "05" Then
                If Not WSREC.SanjaeYn Then
                    '처방 DC됬을 경우 재진 감소를 판별하기 위해, 항상 sebugubun과 jupymd에 값을 넣어준다.
                    chR.SebuGubun = Trim$(.jCode)
                    chR.JupYmd = Trim$(Ymd)
                ElseIf UCase(WSREC.Setup183) = "Y" Then
                    chR.SebuGubun = Trim$(.jCode)
                Else
                    chR.SebuGubun = ""
                End If
            ElseIf Trim(chR.Gubun) = "03" Then
                '영상은 처방구분이 없으므로 화면에서 처방구분 없이 오더 생성할 수 있
                '그러나 기존 PACS와의 연동을 위해서 처방구분이 필수적이므로, 영상은 모두 CT 처방구분 처리.
                chR.SebuGubun = "01"
            Else
                chR.SebuGubun = Trim$(.jCode)
                chR.JupYmd = Trim$(Ymd)
            End If

            ' This lookup matches on jyAuto plus patient and date, with weibgu fixed at '1'. It
            ' acts as a duplicate guard, so calling RelationSave twice for the same order line
            ' inserts only one link row.
            SqlStr = " SELECT ch_auto, ch_gdauto, ch_sebugubun, ch_chk, ch_ilto, ch_haesu, ch_yongbup FROM " & CHTABLE & " "
            SqlStr = SqlStr & " WHERE ch_saup = '" & SqlText(.Saup) & "' "
            SqlStr = SqlStr & " AND ch_weibgu = '1' "
            SqlStr = SqlStr & " AND ch_chart = '" & SqlText(.Chart) & "' "
            SqlStr = SqlStr & " AND ch_yuhyung = '" & SqlText(.Yuhyung) & "' "
            SqlStr = SqlStr & " AND ch_jyauto = " & jyAuto & " "
            SqlStr = SqlStr & " AND ch_ymd = '" & SqlText(Ymd) & "' "
            SqlStr = SqlStr & " ORDER BY ch_dup ASC "

            dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                SqlStr = " REPLACE INTO " & CHTABLE & " "
                SqlStr = SqlStr & " ( ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_saup, ch_weibgu, ch_chart, ch_yuhyung, ch_jinchal, ch_ymd, ch_gubun, ch_sebugubun, ch_jupymd, ch_dup1, ch_dup, "
                SqlStr = SqlStr & " ch_yscode, ch_chk, ch_myung, ch_ilto, ch_chongto, ch_haesu, ch_gumymd, ch_subcode, ch_submyung, ch_sutakchk, ch_jungsang, ch_values, ch_mcodegubun, ch_savechk, "
                SqlStr = SqlStr & " ch_yongbup, ch_chamgo, ch_username, ch_dc, ch_orderday, ch_orderchongto, ch_oilto, ch_ohaesu, ch_ochongto, ch_oyongbup, ch_osutak, ch_progress, ch_progressrtf, "
                SqlStr = SqlStr & " ch_indate, ch_acdate, ch_opdate, ch_acuser, ch_opuser, ch_acsign, ch_opsign, ch_accert, ch_opcert, ch_etc1, ch_etc2, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, "
                SqlStr = SqlStr & " ch_etc8, ch_etc9, ch_etc10 ) "
                SqlStr = SqlStr & " VALUES ( "
                ' chR.gdAuto is never assigned in this method, so ch_gdauto gets whatever value
                ' the chRecord holds by default.
                SqlStr = SqlStr & " NULL, " & chR.gdAuto & ", " & JrAuto & ", " & jyAuto & ", '" & SqlText(chR.Saup) & "', '" & SqlText(chR.Weibgu) & "', '" & SqlText(chR.Chart) & "', '" & SqlText(chR.Yuhyung) & "', '" & SqlText(chR.Jinchal) & "', "
                SqlStr = SqlStr & " '" & SqlText(Ymd) & "', '" & SqlText(chR.Gubun) & "', '" & SqlText(chR.SebuGubun) & "', '" & SqlText(chR.JupYmd) & "', " & chR.Dup1 & ", " & chR.Dup & ", '" & SqlText(chR.ysCode) & "', '" & SqlText(chR.Chk) & "', '" & SqlText(chR.Myung) & "', "
                SqlStr = SqlStr & " '" & chR.Ilto & "', '" & chR.Chongto & "', '" & chR.Haesu & "', '" & SqlText(chR.Gumymd) & "', '" & SqlText(chR.subCode) & "', '" & SqlText(chR.subMyung) & "', '" & SqlText(chR.sutakChk) & "', '" & SqlText(chR.Jungsang) & "', "
                SqlStr = SqlStr & " '" & SqlText(chR.Values) & "', '" & SqlText(chR.mCodeGubun) & "', '" & SqlText(chR.SaveChk) & "', '" & SqlText(chR.Yongbup) & "', '" & SqlText(chR.Chamgo) & "', '" & SqlText(chR.Username) & "', '0', '" & SqlText(chR.orderDay) & "', "
                SqlStr = SqlStr & " " & chR.orderChongto & ", 0, 0, 0, '', '0', '', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '', '', '', '', '', '', '', '', '', '' ) "
                My_EXECUTE(myCon, SqlStr, WSREC.DBDir)
            End If
            dt.Dispose()

            ' An ak row is made only when Jaboyn is on, Setup19 is non-blank, the bCode is "05"
            ' and the item is an "M" code. Like the CH row, it is skipped if an ak row already
            ' exists for this jyAuto and date.
            If WSREC.Jaboyn And Trim$(.bCode) = "05" And Trim$(WSREC.Setup19) <> "" And Trim$(.Gu) = "M" Then
                SqlStr = " SELECT ak_auto FROM ak "
                SqlStr = SqlStr & " WHERE ak_saup = '" & SqlText(.Saup) & "' "
                SqlStr = SqlStr & " AND ak_weibgu = '1' "
                SqlStr = SqlStr & " AND ak_chart = '" & SqlText(.Chart) & "' "
                SqlStr = SqlStr & " AND ak_yuhyung = '" & SqlText(.Yuhyung) & "' "
                SqlStr = SqlStr & " AND ak_jyauto = " & jyAuto & " "
                SqlStr = SqlStr & " AND ak_ymd = '" & SqlText(Ymd) & "' "
                dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
                If dt.Rows.Count = 0 Then
                    SqlStr = " REPLACE INTO ak "
                    SqlStr = SqlStr & " ( ak_auto, ak_jrauto, ak_jyauto, ak_AccessNumber, ak_saup, ak_weibgu, ak_chart, ak_yuhyung, ak_jinchal, ak_ymd, ak_dup, ak_linknumber, ak_etc1, ak_etc2, "
                    SqlStr = SqlStr & " ak_etc3, ak_etc4, ak_etc5 ) "
                    SqlStr = SqlStr & " VALUES ( "
                    SqlStr = SqlStr & " NULL, " & JrAuto & ", " & jyAuto & ", "
                    ' The access number and link number are computed by separate MAX queries just
                    ' before this insert. Each one is one more than the largest value present at
                    ' that moment.
                    SqlStr = SqlStr & "'" & SqlText(MaxAccessKey(Ymd)) & "', '" & SqlText(.Saup) & "', '" & SqlText(.Weibgu) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Yuhyung) & "', "
                    SqlStr = SqlStr & " '" & SqlText(chR.Jinchal) & "', '" & SqlText(Ymd) & "', " & chR.Dup & ", '" & SqlText(MaxLinkNumber(Ymd)) & "', '', '', '', '', '' ) "
                    My_EXECUTE(myCon, SqlStr, WSREC.DBDir)
                End If
                dt.Dispose()
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Returns gd_auto of the first active row (gd_dc &lt;&gt; '1') in GdTbl matching patient,
    ''' date, gubun and sebugubun, or 0 if none. Jinchal narrows the search only when kSetup10 is
    ''' "M", as in jrAutoSeek.
    ''' </summary>
    Public Function gdAutoSeek(ByVal GdTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Gubun As String, ByVal SebuGubun As String) As Double
        Dim SqlStr As String
        Dim dt As DataTable
        gdAutoSeek = 0

        SqlStr = " SELECT gd_auto FROM " & GdTbl & " "
        SqlStr = SqlStr & " WHERE gd_saup = '" & SqlText(Saup) & "' "
        SqlStr = SqlStr & " AND gd_weibgu = '" & SqlText(Weibgu) & "' "
        SqlStr = SqlStr & " AND gd_chart = '" & SqlText(Chart) & "' "
        SqlStr = SqlStr & " AND gd_yuhyung = '" & SqlText(Yuhyung) & "' "
        SqlStr = SqlStr & " AND gd_ymd = '" & SqlText(Ymd) & "' "
        SqlStr = SqlStr & " AND gd_gubun = '" & SqlText(Gubun) & "' "
        SqlStr = SqlStr & " AND gd_sebugubun = '" & SqlText(SebuGubun) & "' "
        SqlStr = SqlStr & " AND gd_dc <> '1' "
        If UCase(WKSREC(Saup).kSetup10) = "M" Then
            SqlStr = SqlStr & " AND gd_jinchal = '" & SqlText(Jinchal) & "' "
        End If
        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        ' With several matches and no ORDER BY, the first returned row decides the result.
        If dt.Rows.Count > 0 Then
            gdAutoSeek = dt.Rows(0).Item("gd_auto")
        End If

        dt.Dispose()
    End Function

    ''' <summary>
    ''' Produces the next access number for one day. The default is Ymd followed by "00001", used
    ''' when no ak row has that ak_ymd, because IFNULL turns the missing MAX into ''.
    ''' </summary>
    Public Function MaxAccessKey(ByVal Ymd As String) As String
        Dim SqlStr As String
        Dim Ret As String
        Dim Dt As DataTable
        Dim mRet As String
        Ret = Ymd & "00001"
        SqlStr = $"
            SELECT IFNULL(MAX(ak_accessnumber), '') AS maxkey FROM ak 
            WHERE ak_ymd = '{SqlText(Ymd)}' "
        Dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If Dt.Rows.Count > 0 Then
            mRet = Dt.Rows(0)("maxkey")
            If mRet <> "" Then
                ' The stored maximum is read as a number and incremented. For example, if the
                ' day's highest is Ymd & "00041", the result is Ymd & "00042". Once the five-digit
                ' suffix reaches 99999, the next value carries into the date digits.
                Ret = Val(mRet) + 1
            End If
        End If
        Dt.Dispose()
        Return Ret
    End Function

    ''' <summary>
    ''' Produces the next link number across the whole ak table. Ymd is accepted but does not filter
    ''' the query. The result is always ten zero-padded digits.
    ''' </summary>
    Public Function MaxLinkNumber(ByVal Ymd As String) As String
        Dim SqlStr As String
        Dim Dt As DataTable
        Dim Dr As DataRow
        Dim Ret As String
        Ret = "0000000001"
        SqlStr = " SELECT IFNULL(MAX(ak_linknumber), '') AS maxlink FROM ak "
        Dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If Dt.Rows.Count > 0 Then
            Dr = Dt.Rows.Item(0)
            ' An empty table yields '', and Val("") is 0, so the first number is "0000000001". A
            ' stored "0000000041" becomes "0000000042".
            Ret = Format(Val(Dr("maxlink")) + 1, "0000000000")
        End If

        Dt.Dispose()
        Return Ret
    End Function

    ''' <summary>
    ''' Expands code set mcCode into order lines: one per mce row with a non-blank mce_yscode,
    ''' skipping rows whose mce_index is 'C'. Dup is ByRef, so the caller's counter ends at the last
    ''' number used. Each line goes through JySave, SySave and, when exjyR.Send is "Y",
    ''' RelationSave, in that order.
    ''' </summary>
    Private Sub McSave(ByVal Ymd As String, ByVal mcCode As String, ByRef Dup As Integer, ByVal JrAuto As Double, ByVal mcAuto As Integer)
        Dim Sql As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim jyAuto As Double
        Dim Code As String

        Sql = " SELECT * FROM mce "
        Sql = Sql & " WHERE mce_code = '" & SqlText(mcCode) & "' "
        Sql = Sql & " AND mce_index <> 'C' "

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr In dt.Rows
                Code = Trim(dr("mce_yscode") & "")
                If Code <> "" Then
                    ' Dup is raised before ErJyMCSet is checked, so a code that fails to load
                    ' still uses up a number. For example, with Dup = 3 and two codes where the
                    ' first fails, the saved line gets 5.
                    Dup = Dup + 1
                    ' exjyR is replaced with a fresh record for each code, so no field from the
                    ' previous line carries into this one.
                    exjyR = New examJyRecord
                    If ErJyMCSet(Code, Ymd) Then
                        ' JySave must run first, because its returned id keys both the history row
                        ' and the link row.
                        jyAuto = JySave(Ymd, JrAuto, Dup, mcAuto)
                        SySave(Ymd, JrAuto, jyAuto, Dup)
                        If exjyR.Send = "Y" Then
                            RelationSave(JrAuto, jyAuto, Ymd, Dup)
                        End If
                    End If
                End If
            Next
        End If
        dt.Dispose()
    End Sub

End Class
