' Creates or refreshes one record per category and sub-category in the tables gd01 to gd05 and
' gd09 for a single patient visit, built from that visit's order rows. gdSave walks the categories
' and reads the distinct gdauto and sebugubun pairs for each one from CHTABLE, or from breport for
' category 09. For each pair it looks up a matching gd record using the visit key in exR plus Ymd,
' category and sub-category. With no match it inserts a new record and writes the new key into
' ch_gdauto; with a match it updates and relinks only when the order rows carried a zero gdauto.
' The shared state is exR, WSREC, WKSREC, myCon and the two fields below, and Option Strict Off
' lets database values convert implicitly into the String and Double variables they are assigned
' to.
Option Strict Off
Option Explicit On

Imports pelnodexEMRJiwon.cJHClass
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient
Imports pelnodexEMRJiwon.modJFunction
Imports pelnodexModComSpread

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Login name written to gd_username on every insert and update, and to gd_jusername wherever
    ''' jupChk is stamped.
    ''' </summary>
    Dim User As String
    ''' <summary>
    ''' Name of the order table that every non-09 category is read from and that every ch_gdauto
    ''' write-back targets; it is spliced directly into the SQL text, so it must hold a valid table
    ''' name before gdSave runs.
    ''' </summary>
    Dim CHTABLE As String

    ''' <summary>
    ''' Ymd is the visit date that filters every query; its characters 3 to 6 also serve the
    ''' birthday check below. JrAuto is stored as gd_jrauto on both insert and update.
    ''' </summary>
    Private Sub gdSave(ByVal Ymd As String, ByVal JrAuto As Double)
        Dim strSql As String = ""
        Dim idx As Integer
        Dim gdTable As String
        Dim chGdAuto As Double
        ' Only categories 01 to 05 and 09 are processed. Each Gubun maps to table gd01 to gd05 or
        ' gd09 through gdTable.
        For idx = 1 To 9
            ' Skips 6, 7 and 8, so the loop body runs six times.
            If idx >= 6 And idx <> 9 Then Continue For
            ' Format pads the counter to two digits, e.g. 5 gives "05", which matches the text
            ' codes stored in the gubun columns.
            Dim Gubun As String = Format(idx, "00")
            gdTable = "gd" & Gubun
            If idx = 9 Then
                ' Category 09 reads breport instead of CHTABLE, aliasing its columns to the same
                ' gdauto and sebugubun names so that the row loop below works for both sources.
                strSql = "
SELECT DISTINCT bre_gdauto AS gdauto,  bre_sebugubun AS sebugubun FROM breport 
WHERE bre_saup = '" & SqlText(exR.Saup) & "' 
AND bre_weibgu = '" & SqlText(exR.Weibgu) & "' 
AND bre_chart = '" & SqlText(exR.Chart) & "' 
AND bre_yuhyung = '" & SqlText(exR.Yuhyung) & "' 
AND bre_ymd = '" & SqlText(Ymd) & "' 
AND bre_gubun = '" & Gubun & "' 
AND bre_dc <> '1' "
                ' When the site's kSetup10 is "M", every query in this method also filters on
                ' jinchal, so the read, lookup and write-back all address the same set of rows.
                If UCase(Trim(WKSREC(exR.Saup).kSetup10)) = "M" Then
                    strSql = strSql & " AND bre_jinchal = '" & SqlText(exR.Jinchal) & "' "
                End If
                strSql = strSql & " ORDER BY bre_gubun ASC, bre_sebugubun ASC, bre_gdauto ASC "


            Else
                ' Under this three-part condition the query also returns ch_sutakchk as chjupchk;
                ' the same condition guards every later use of that column, so it is read only
                ' when it was selected.
                If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
                    strSql = " SELECT DISTINCT ch_gdauto AS gdauto, ch_sebugubun AS sebugubun, ch_sutakchk AS chjupchk FROM " & CHTABLE
                Else
                    strSql = " SELECT DISTINCT ch_gdauto AS gdauto, ch_sebugubun AS sebugubun FROM " & CHTABLE
                End If
                strSql = strSql & " 
WHERE ch_saup = '" & SqlText(exR.Saup) & "' 
AND ch_weibgu = '" & SqlText(exR.Weibgu) & "' 
AND ch_chart = '" & SqlText(exR.Chart) & "' 
AND ch_yuhyung = '" & SqlText(exR.Yuhyung) & "' 
AND ch_ymd = '" & SqlText(Ymd) & "' 
AND ch_gubun = '" & Gubun & "' 
AND ch_dc <> '1' "
                If UCase(Trim(WKSREC(exR.Saup).kSetup10)) = "M" Then
                    strSql = strSql & " AND ch_jinchal = '" & SqlText(exR.Jinchal) & "' "
                End If
                strSql = strSql & " ORDER BY ch_gubun ASC, ch_sebugubun ASC, ch_gdauto ASC "

            End If
            ' dt holds one row per distinct gdauto and sebugubun pair for this category; an empty
            ' result skips the category entirely.
            Dim dt As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                For Each Row As DataRow In dt.Rows
                    ' Column lookup in a DataTable falls back to a case-insensitive match, so
                    ' "gdAuto" finds the gdauto alias. A value of 0 means the order rows are not
                    ' yet linked, and this decides whether an existing gd record gets updated
                    ' below.
                    chGdAuto = Row("gdAuto")
                    ' Stays "0" unless the category 05 split condition holds, in which case it
                    ' takes the row's ch_sutakchk value.
                    Dim sutakChk As String = "0"
                    If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
                        sutakChk = Trim(Row("chJupchk") & "")
                    End If
                    ' gdRecord is a structure, so assigning Nothing clears every field. Resetting
                    ' it per row keeps .Auto and the other fields from carrying over to the next
                    ' order.
                    Dim gdR As gdRecord = Nothing
                    With gdR
                        .jrAuto = JrAuto
                        .Saup = Trim(exR.Saup)
                        .Weibgu = Trim(exR.Weibgu)
                        .Chart = Trim(exR.Chart)
                        .Yuhyung = Trim(exR.Yuhyung)
                        .Jinchal = Trim(exR.Jinchal)
                        ' Time is taken from the local clock as four digits, e.g. 14:07 gives
                        ' "1407".
                        .Time = Format(Now, "HHmm")
                        .Ymd = Trim(Ymd)
                        .Gubun = Trim(Gubun)
                        .sebuGubun = Trim(Row("SebuGubun") & "")
                        .Chk = "0"
                        .Jupymd = ""
                        .jupTime = ""
                        .jupChk = "0"
                        .Cymd = ""
                        .cTime = ""
                        .Suname = Trim(exR.Suname)
                        .Jumin = Trim(exR.Jumin)
                        ' The first six characters of Jumin get a two-digit century prefix chosen
                        ' by the seventh character, giving an eight-character birthday.
                        Dim birthday As String = Microsoft.VisualBasic.Left(exR.Jumin, 6)
                        ' The mapping is 9 or 0 to "18", 3 or 4 to "20", and anything unlisted,
                        ' including 1 and 2, to "19"; 5 to 8 depend on the comparison below.
                        Select Case Mid(exR.Jumin, 7, 1)
                            Case "9", "0"
                                birthday = "18" & birthday
                            Case "3", "4"
                                birthday = "20" & birthday
                            Case "5", "6", "7", "8"
                                ' This is a string comparison of six characters against four. With
                                ' Ymd "20240101" the bound is "2401": "030512" sorts lower and
                                ' becomes "20030512", while "990512" sorts higher and becomes
                                ' "19990512".
                                If Trim(birthday) <= Mid(Ymd, 3, 4) Then
                                    birthday = "20" & birthday
                                Else
                                    birthday = "19" & birthday
                                End If
                            Case Else
                                birthday = "19" & birthday
                        End Select
                        .Sex = Trim(exR.Sex)
                        ' Nai is passed through SqlText later and relies on implicit conversion to
                        ' text.
                        .Nai = exR.Age
                        .bsCode = ""
                        .erChk = "0"
                        .spChk = "0"
                        .snChk = "0"
                        .teChk = "0"
                        .okChk = "0"
                        .Chamgo = ""
                        .jinryoChk = "0"
                        .Username = Trim(User)
                        .jUsername = ""
                        .cUsername = ""
                        .Etc1 = ""
                        .Etc2 = ""
                        .Etc3 = ""
                        .Etc4 = ""
                        .Etc5 = ""
                        .Dc = "0"
                        .Etc6 = ""
                        .Etc7 = ""
                        .Etc8 = ""
                        .Etc9 = ""
                        .Etc10 = ""
                        ' jupChk starts stamped with the visit date, the current HHmm and the user
                        ' for every category except 03. Category 05 is stamped only when SanjaeYn
                        ' is false. Otherwise it takes sutakChk, the key the lookup below matches
                        ' on, with empty date, time and user.
                        If Trim(.Gubun) = "05" Then
                            If WSREC.SanjaeYn = False Then
                                .jupChk = "1"
                                .Jupymd = Trim(Ymd)
                                .jupTime = Format(Now, "HHmm")
                                .jUsername = Trim(User)
                            Else
                                .jupChk = sutakChk
                            End If
                        Else
                            If Trim(.Gubun) <> "03" Then
                                .jupChk = "1"
                                .Jupymd = Trim(Ymd)
                                .jupTime = Format(Now, "HHmm")
                                .jUsername = Trim(User)
                            End If
                        End If
                        ' Looks for an existing, non-cancelled gd record with the same visit,
                        ' category and sub-category, so that each pair maps to at most one record.
                        strSql = " SELECT gd_auto, gd_chamgo, gd_chk, gd_okchk, gd_jupchk, gd_etc10 FROM " & gdTable & " "
                        strSql = strSql & " WHERE gd_saup = '" & SqlText(exR.Saup) & "' "
                        strSql = strSql & " AND gd_weibgu = '" & SqlText(exR.Weibgu) & "' "
                        strSql = strSql & " AND gd_chart = '" & SqlText(exR.Chart) & "' "
                        strSql = strSql & " AND gd_yuhyung = '" & SqlText(exR.Yuhyung) & "' "
                        If UCase(Trim(WKSREC(exR.Saup).kSetup10)) = "M" Then
                            strSql = strSql & " AND gd_jinchal = '" & SqlText(exR.Jinchal) & "' "
                        End If
                        strSql = strSql & " AND gd_ymd = '" & SqlText(Ymd) & "' "
                        strSql = strSql & " AND gd_gubun = '" & SqlText(.Gubun) & "' "
                        strSql = strSql & " AND gd_sebugubun = '" & SqlText(.sebuGubun) & "' "
                        ' With the split active, the lookup also matches on jupchk, so the rows
                        ' with sutakchk '1' and the remaining rows each find or create their own
                        ' gd record.
                        If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
                            strSql = strSql & " AND gd_jupchk = '" & SqlText(sutakChk) & "' "
                        End If
                        strSql = strSql & " AND gd_dc <> '1' "
                        Dim dtgd As DataTable = My_SELECT(myCon, strSql, WSREC.DBDir)
                        ' No matching record means a new one is inserted, and the order rows are
                        ' then pointed at it.
                        If dtgd.Rows.Count = 0 Then
                            ' gd_auto is given NULL so that the database assigns the key; .Auto,
                            ' empty since gdR was reset, is handed to My_EXECUTE and then written
                            ' into ch_gdauto.
                            strSql = " REPLACE INTO " & gdTable & " "
                            strSql = strSql & " ( gd_auto, gd_jrauto, gd_saup, gd_weibgu, gd_chart, gd_yuhyung, gd_jinchal, gd_ymd, gd_time, gd_gubun, gd_sebugubun, gd_chk, gd_jupymd, "
                            strSql = strSql & " gd_juptime, gd_jupchk, gd_cymd, gd_ctime, gd_suname, gd_jumin, gd_birthday, gd_sex, gd_nai, gd_bscode, gd_erchk, gd_spchk, gd_snchk, "
                            strSql = strSql & " gd_techk, gd_okchk, gd_chamgo, gd_jinryochk, gd_username, gd_jusername, gd_cusername, gd_etc1, gd_etc2, gd_etc3, gd_etc4, gd_etc5, gd_dc, "
                            strSql = strSql & " gd_progress, gd_progressrtf, gd_indate, gd_acdate, gd_opdate, gd_acuser, gd_opuser, gd_acsign, gd_opsign, gd_accert, gd_opcert, gd_etc6, "
                            strSql = strSql & " gd_etc7, gd_etc8, gd_etc9, gd_etc10 ) "
                            strSql = strSql & " VALUES ( "
                            strSql = strSql & " NULL, " & .jrAuto & ", '" & SqlText(.Saup) & "', '" & SqlText(.Weibgu) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Yuhyung) & "', '" & SqlText(.Jinchal) & "', '" & SqlText(.Ymd) & "', "
                            strSql = strSql & " '" & SqlText(.Time) & "', '" & SqlText(.Gubun) & "', '" & SqlText(.sebuGubun) & "', '" & SqlText(.Chk) & "', '" & SqlText(.Jupymd) & "', '" & SqlText(.jupTime) & "', '" & SqlText(.jupChk) & "', "
                            ' gd_birthday receives the eight-character value derived above.
                            strSql = strSql & " '" & SqlText(.Cymd) & "', '" & SqlText(.cTime) & "', '" & SqlText(.Suname) & "', '', '" & SqlText(birthday) & "', '" & SqlText(.Sex) & "', "
                            strSql = strSql & " '" & SqlText(.Nai) & "', '" & SqlText(.bsCode) & "', '" & SqlText(.erChk) & "', '" & SqlText(.spChk) & "', '" & SqlText(.snChk) & "', '" & SqlText(.teChk) & "', '" & SqlText(.okChk) & "', "
                            strSql = strSql & " '" & SqlText(.Chamgo) & "', '" & SqlText(.jinryoChk) & "', '" & SqlText(.Username) & "', '" & SqlText(.jUsername) & "', '" & SqlText(.cUsername) & "', '" & SqlText(.Etc1) & "', '" & SqlText(.Etc2) & "', "
                            ' gd_indate is stamped from the server clock as fourteen digits, year
                            ' through seconds; the following progress, date, user, sign and cert
                            ' columns start empty, except the two cert columns, which are NULL.
                            strSql = strSql & " '" & SqlText(.Etc3) & "', '" & SqlText(.Etc4) & "', '" & SqlText(.Etc5) & "', '0', '', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '', "
                            strSql = strSql & " '', '', '', '0' ) "
                            My_EXECUTE(myCon, strSql, WSREC.DBDir, .Auto)
                            ' Writes the gd key back onto every matching order row, so the next
                            ' run reads a nonzero gdauto for them.
                            strSql = " UPDATE " & CHTABLE & " SET "
                            strSql = strSql & " ch_gdauto = " & .Auto & ", "
                            strSql = strSql & " ch_weibgu = '" & SqlText(exR.Weibgu) & "', "
                            strSql = strSql & " ch_jinchal = '" & SqlText(exR.Jinchal) & "' "
                            strSql = strSql & " WHERE ch_saup = '" & SqlText(exR.Saup) & "' "
                            strSql = strSql & " AND ch_weibgu = '" & SqlText(exR.Weibgu) & "' "
                            strSql = strSql & " AND ch_chart = '" & SqlText(exR.Chart) & "' "
                            strSql = strSql & " AND ch_yuhyung = '" & SqlText(exR.Yuhyung) & "' "
                            If UCase(Trim(WKSREC(exR.Saup).kSetup10)) = "M" Then
                                strSql = strSql & " AND ch_jinchal = '" & SqlText(exR.Jinchal) & "' "
                            End If
                            strSql = strSql & " AND ch_ymd = '" & SqlText(Ymd) & "' "
                            strSql = strSql & " AND ch_gubun = '" & SqlText(.Gubun) & "' "
                            strSql = strSql & " AND ch_sebugubun = '" & SqlText(.sebuGubun) & "' "
                            ' This mirrors the split in the lookup: sutakChk "1" relinks only rows
                            ' with ch_sutakchk '1', and any other value relinks the rest, so each
                            ' half points to its own record.
                            If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
                                If Trim(sutakChk) = "1" Then
                                    strSql = strSql & " AND ch_sutakchk = '1' "
                                Else
                                    strSql = strSql & " AND ch_sutakchk <> '1' "
                                End If
                            End If
                            strSql = strSql & " AND ch_dc <> '1' "
                            Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
                        Else
                            ' The first matching record is used; its gd_auto becomes gdR's key for
                            ' the update and the relink.
                            Dim gdRow As DataRow = dtgd.Rows(0)
                            .Auto = gdRow("gd_auto")
                            Dim chk As String
                            Dim okchk As String
                            Dim jupchk As String
                            chk = Trim(gdRow.Item("gd_chk") & "")
                            okchk = Trim(gdRow.Item("gd_okchk") & "")
                            jupchk = Trim(gdRow.Item("gd_jupchk") & "")
                            ' The existing record is refreshed only while the order rows still
                            ' carry gdauto 0; if they are already linked, nothing is written for
                            ' this pair.
                            If chGdAuto = 0 Then
                                ' A completed flag of "1" drops back to "0", and an okchk of "2"
                                ' drops to "1", so a refreshed record reopens; e.g. chk "1" and
                                ' okchk "2" become "0" and "1".
                                If Trim(chk) = "1" Then chk = "0"
                                If Trim(okchk) = "2" Then okchk = "1"
                                Select Case .Gubun
                                    Case "01", "02"
                                        If Trim(okchk) = "2" Then
                                            okchk = "1"
                                        End If
                                    Case "03"
                                        If Trim(okchk) = "2" Then
                                            okchk = "1"
                                        End If
                                        ' Category 03 also steps jupchk down from "2" to "1";
                                        ' other jupchk values are left as read.
                                        If Trim(jupchk) = "2" Then
                                            jupchk = "1"
                                        End If
                                    Case "05"
                                        ' When SanjaeYn is on, a category 05 entry's jupchk is
                                        ' reset to sutakChk on every refresh: "0" unless the
                                        ' split is active.
                                        If WSREC.SanjaeYn = True Then
                                            jupchk = sutakChk
                                        End If
                                End Select
                                ' Etc10 is normalised from the stored value: "1" or "2" give "1",
                                ' and anything else, including empty, gives "0".
                                .Etc10 = Trim(gdRow.Item("gd_etc10") & "")
                                Select Case Trim(.Etc10)
                                    Case "1", "2"
                                        .Etc10 = "1"
                                    Case Else
                                        .Etc10 = "0"
                                End Select
                                ' Only identity, flag and demographic columns are rewritten; the
                                ' dates, timestamps and progress columns set at insert are left as
                                ' they are.
                                strSql = " UPDATE " & gdTable & " SET "
                                strSql = strSql & " gd_jrauto = " & .jrAuto & ", "
                                strSql = strSql & " gd_weibgu = '" & SqlText(.Weibgu) & "', "
                                strSql = strSql & " gd_jinchal = '" & SqlText(.Jinchal) & "', "
                                strSql = strSql & " gd_sebugubun = '" & SqlText(.sebuGubun) & "', "
                                strSql = strSql & " gd_chk = '" & SqlText(chk) & "', "
                                strSql = strSql & " gd_okchk = '" & SqlText(okchk) & "', "
                                strSql = strSql & " gd_jupchk = '" & SqlText(jupchk) & "', "
                                strSql = strSql & " gd_bscode = '" & SqlText(.bsCode) & "', "
                                strSql = strSql & " gd_spchk = '" & SqlText(.spChk) & "', "
                                strSql = strSql & " gd_techk = '" & SqlText(.teChk) & "', "
                                strSql = strSql & " gd_username = '" & SqlText(.Username) & "', "
                                strSql = strSql & " gd_suname = '" & SqlText(.Suname) & "', "
                                strSql = strSql & " gd_sex = '" & SqlText(.Sex) & "', "
                                strSql = strSql & " gd_nai = '" & SqlText(.Nai) & "', "
                                strSql = strSql & " gd_birthday = '" & SqlText(birthday) & "', "
                                strSql = strSql & " gd_bscode = '" & SqlText(.bsCode) & "', "
                                ' gd_etc10 is rewritten only when chk ends up "0", for example
                                ' when it was read as "1" or "0". A stored chk such as "2" leaves
                                ' gd_etc10 untouched.
                                If Trim(chk) = "0" Then
                                    strSql = strSql & " gd_etc10 = '" & SqlText(.Etc10) & "', "
                                End If
                                ' This assignment comes last and has no trailing comma, so the SQL
                                ' stays valid whether or not the optional etc10 clause was added.
                                strSql = strSql & " gd_etc5 = '' "
                                ' The update targets the single record found by the lookup, using
                                ' its gd_auto key.
                                strSql = strSql & " WHERE gd_auto = " & .Auto & " "
                                Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
                                ' Relinks the order rows to the existing record with the same key
                                ' and split filter as the insert path, so later runs treat them as
                                ' linked.
                                strSql = " UPDATE " & CHTABLE & " SET "
                                strSql = strSql & " ch_gdauto = " & .Auto & ", "
                                strSql = strSql & " ch_weibgu = '" & SqlText(.Weibgu) & "', "
                                strSql = strSql & " ch_jinchal = '" & SqlText(.Jinchal) & "' "
                                strSql = strSql & " WHERE ch_saup = '" & SqlText(.Saup) & "' "
                                strSql = strSql & " AND ch_weibgu = '" & SqlText(.Weibgu) & "' "
                                strSql = strSql & " AND ch_chart = '" & SqlText(.Chart) & "' "
                                strSql = strSql & " AND ch_yuhyung = '" & SqlText(.Yuhyung) & "' "
                                If UCase(Trim(WKSREC(.Saup).kSetup10)) = "M" Then
                                    strSql = strSql & " AND ch_jinchal = '" & SqlText(.Jinchal) & "' "
                                End If
                                strSql = strSql & " AND ch_ymd = '" & SqlText(.Ymd) & "' "
                                strSql = strSql & " AND ch_gubun = '" & SqlText(.Gubun) & "' "
                                strSql = strSql & " AND ch_sebugubun = '" & SqlText(.sebuGubun) & "' "
                                ' The same sutakchk split as in the insert path applies here, so
                                ' each half of category 05 is relinked only to its own record.
                                If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
                                    If Trim(sutakChk) = "1" Then
                                        strSql = strSql & " AND ch_sutakchk = '1' "
                                    Else
                                        strSql = strSql & " AND ch_sutakchk <> '1' "
                                    End If
                                End If
                                strSql = strSql & " AND ch_dc <> '1' "
                                Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
                                ' Only category 03, and only on this update path, passes gdR to
                                ' InterfaceUpdate; at that point gdR holds the existing key in
                                ' .Auto and the normalised .Etc10.
                                If Trim(.Gubun) = "03" Then
                                    InterfaceUpdate(gdR)
                                End If
                            End If
                        End If
                        ' The lookup table is released once per order row, after both the insert
                        ' and the update paths.
                        dtgd.Dispose()
                    End With
                Next
            End If
            ' The category's result set is released before the loop moves on to the next category.
            dt.Dispose()
        Next
    End Sub


End Class
