' Fills the lookup grids of the exam-code form and moves picked codes into the entry grid sprList.
' The list methods (mcList, mcSubList, codList) rebuild a grid from a query. A click or
' double-click on a grid row starts an insert path: group codes from mce are expanded into member
' rows, and single codes go through oneCodeInsert. Every path ends in spreadCodeInsert. The field
' ExamIndex is shared by all of these methods and picks the behaviour: in mode 1 rows are filed
' under a group code, and in every other mode each code becomes its own row and is checked against
' stored and already-listed codes first.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Partial Public Class frmExamCode
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Appends one row to the first sheet of spr. Row is passed ByRef and callers start it at -1,
    ''' so the first call writes sheet row 0 and leaves Row at 0 for the next call. RowCount is set
    ''' to Row + 1 on each call, so the sheet grows one row at a time. A non-blank Col4 goes into
    ''' column 3. A Col4 of "M" (any case) also tints the whole row, which marks nested group
    ''' entries in the sub-list.
    ''' </summary>
    Private Sub spreadInsert(ByVal spr As FpSpread, ByRef Row As Integer, ByVal Col1 As String, ByVal Col2 As String, ByVal Col3 As String, Optional ByVal Col4 As String = "")
        Row += 1
        With spr.Sheets(0)
            .RowCount = Row + 1
            .Cells(Row, 0).Value = Col1
            .Cells(Row, 1).Value = Col2
            .Cells(Row, 2).Value = Col3

            If Trim(Col4) <> "" Then
                .Cells(Row, 3).Value = Col4

                If UCase(Col4) = "M" Then
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                End If
            End If
        End With
    End Sub

    Private Sub sprYs_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprYs.CellDoubleClick
        ' Only modes other than 0 are refused. A single code picked here is added directly with
        ' oneCodeInsert's default arguments.
        If Not e.ColumnHeader Then
            With sprYs.Sheets(0)
                Dim nCode As String = Trim(.Cells(e.Row, .Columns("병원코드").Index).Value)
                If ExamIndex <> 0 Then
                    Msg("단일코드인 경우만 입력 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                oneCodeInsert(nCode)
            End With
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds sprMc from table mc; seekIndex and seekCode come in as search-box text.
    ''' </summary>
    Private Sub mcList(Optional ByVal seekIndex As String = "", Optional ByVal seekCode As String = "")
        Dim SQL As String
        Dim mRow As Integer = -1

        With sprMc.Sheets(0)
            .RowCount = 0
        End With

        SQL = " SELECT DISTINCT mc_code, mc_hmcode, mc_myung FROM mc "
        ' Val maps "1" to a name-contains search, "2" to an exact mc_hmcode match, and anything
        ' else, including an empty seekIndex, to a lower bound on mc_code. A blank seekCode adds no
        ' filter; in the last case the list is then ordered by mc_hmcode.
        Select Case Val(seekIndex)
            Case 1  '// 한글
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " WHERE mc_myung LIKE '%" & SqlText(seekCode) & "%' "
                End If
                SQL = SQL & " ORDER BY mc_myung ASC, mc_code ASC "
            Case 2  '// 코드
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " WHERE mc_hmcode = '" & SqlText(seekCode) & "' "
                End If
                SQL = SQL & " ORDER BY mc_hmcode ASC, mc_code ASC "
            Case Else
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " WHERE mc_code >= '" & SqlText(seekCode) & "' "
                    SQL = SQL & " ORDER BY mc_code ASC "
                Else
                    SQL = SQL & " ORDER BY mc_hmcode ASC, mc_code ASC "
                End If
        End Select

        ' An empty result returns here with sprMc already emptied.
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            For Each dr As DataRow In dt.Rows
                Dim rec As codRecord = Nothing

                rec.labCod = Trim(dr.Item("mc_code") & "")
                rec.eleCod = Trim(dr.Item("mc_hmcode") & "")
                ' The display column joins mc_hmcode with the kt name found under the key "19"
                ' plus that code. For mc_hmcode "A1" the lookup key is "19A1". If kt has no such
                ' row, ktNameSeek returns "" and the cell shows "A1 " with a trailing space.
                rec.eleCod = rec.eleCod & " " & ktNameSeek("19" & rec.eleCod)
                rec.Nam = Trim(dr.Item("mc_myung") & "")

                spreadInsert(sprMc, mRow, rec.labCod, rec.eleCod, rec.Nam)
            Next dr
        End With
        dt.Dispose()
        ' Emptying sprSubCode after the refill keeps it from showing members of a group that may
        ' no longer be listed.
        sprSubCode.Sheets(0).RowCount = 0
    End Sub

    ''' <summary>
    ''' Returns the trimmed kt_myung of the first row matching ktCode, or "" when there is no match.
    ''' </summary>
    Public Function ktNameSeek(ByVal ktCode As String) As String
        Dim SQL As String
        Dim rtnStr As String = ""

        SQL = " SELECT kt_myung FROM kt "
        SQL = SQL & " WHERE kt_code = '" & SqlText(ktCode) & "' "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            rtnStr = Trim(dt.Rows(0).Item("kt_myung") & "")
        End If
        dt.Dispose()
        ktNameSeek = rtnStr
    End Function

    Private Sub sprMc_CellClick(sender As Object, e As CellClickEventArgs) Handles sprMc.CellClick
        ' Header clicks are ignored. A body click shows the members of the clicked group in
        ' sprSubCode.
        If Not e.ColumnHeader And Not e.RowHeader Then
            With sprMc.Sheets(0)
                Dim mcCode As String = Trim(.Cells(e.Row, .Columns("묶음코드").Index).Value)
                mcSubList(mcCode)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lists the members of group mcCode in sprSubCode. Only mce rows with mce_index 'A' are used,
    ''' in mce_dup order.
    ''' </summary>
    Private Sub mcSubList(ByVal mcCode As String)
        Dim SQL As String
        Dim mRow As Integer = -1

        With sprSubCode.Sheets(0)
            .RowCount = 0
        End With

        SQL = " SELECT mce_yscode, mce_gupyeo FROM mce "
        SQL = SQL & " WHERE mce_code = '" & SqlText(mcCode) & "' "
        SQL = SQL & " AND mce_index = 'A' "
        SQL = SQL & " ORDER BY mce_dup ASC "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            For Each dr As DataRow In dt.Rows
                Dim tmpYsCode As String = Trim(dr.Item("mce_yscode") & "")
                Dim tmpGupyeo As String = Trim(dr.Item("mce_gupyeo") & "")
                Dim rec As codRecord = Nothing

                ' An "M" member refers to another group, so it is resolved from mc. Any other
                ' value is resolved from yj.
                Select Case UCase(tmpGupyeo)
                    Case "M"
                        rec = mceSubLoadFromMc(tmpYsCode)
                    Case Else
                        rec = mceSubLoadFromYj(tmpYsCode)   '// ys
                End Select

                ' A member whose lookup found no row comes back with a blank labCod and is
                ' skipped. The gubun value is passed as Col4, so nested groups are tinted.
                If Trim(rec.labCod) <> "" Then
                    spreadInsert(sprSubCode, mRow, rec.labCod, rec.eleCod, rec.Nam, tmpGupyeo)
                End If
            Next dr
        End With
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Returns a codRecord with only labCod, eleCod and Nam set from mc. If no row matches, the
    ''' record stays at its default (Nothing) values.
    ''' </summary>
    Private Function mceSubLoadFromMc(ByVal mcCode As String) As codRecord
        Dim SQL As String
        Dim rtn As codRecord = Nothing

        SQL = " SELECT mc_code, mc_myung, mc_hmcode FROM mc "
        SQL = SQL & " WHERE mc_code = '" & SqlText(mcCode) & "' "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                rtn.labCod = Trim(.Item("mc_code") & "")
                rtn.eleCod = Trim(.Item("mc_hmcode") & "")
                rtn.Nam = Trim(.Item("mc_myung") & "")
            End With
        End If
        dt.Dispose()
        mceSubLoadFromMc = rtn
    End Function

    ''' <summary>
    ''' Same shape as mceSubLoadFromMc, but reads ys_code, jk_ycode and jk_kormyung from yj.
    ''' </summary>
    Private Function mceSubLoadFromYj(ByVal ysCode As String) As codRecord
        Dim SQL As String
        Dim rtn As codRecord = Nothing

        SQL = " SELECT ys_code, jk_ycode, jk_kormyung FROM yj "
        SQL = SQL & " WHERE ys_code = '" & SqlText(ysCode) & "' "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                rtn.labCod = Trim(.Item("ys_code") & "")
                rtn.eleCod = Trim(.Item("jk_ycode") & "")
                rtn.Nam = Trim(.Item("jk_kormyung") & "")
            End With
        End If
        dt.Dispose()

        mceSubLoadFromYj = rtn
    End Function

    Private Sub sprMc_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprMc.CellDoubleClick
        ' Unlike the single click, a double-click on the row header is still accepted. The group's
        ' code and name are read from the columns "묶음코드" and "묶음명칭".
        If Not e.ColumnHeader Then
            With sprMc.Sheets(0)
                Dim labCod As String = Trim(.Cells(e.Row, .Columns("묶음코드").Index).Value)
                Dim labMyung As String = Trim(.Cells(e.Row, .Columns("묶음명칭").Index).Value)
                mcCodeInsert(labCod, labMyung)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Expands group mcCode into entry rows. In mode 1 the entry list is cleared first, so only one
    ''' group is built at a time.
    ''' </summary>
    Private Sub mcCodeInsert(ByVal mcCode As String, ByVal mcMyung As String)
        Dim SQL As String
        Dim seqNum As Integer


        If ExamIndex = 1 Then
            codeClear()
        End If
        ' The correlated subquery fills mcMyung only for members whose mce_yscode is itself an
        ' mc_code; for other members it is null and reads as "".
        SQL = String.Format("
            SELECT mce_yscode, mce_gupyeo,
                   (SELECT mc_myung FROM mc WHERE mc_code = mce_yscode) mcMyung
            FROM mce 
            WHERE mce_code = '{0}' 
            AND mce_index = 'A' 
            ORDER BY mce_dup ASC ", SqlText(mcCode))

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            For Each dr As DataRow In dt.Rows
                ' seqNum counts every member row, skipped ones included. With three members,
                ' oneCodeInsert or spreadCodeInsert receive 1, 2 and 3 as the sequence.
                seqNum += 1
                Dim ysCode As String = Trim(dr.Item("mce_yscode") & "")
                Dim gubun As String = Trim(dr.Item("mce_gupyeo") & "") '// 구분

                Select Case ExamIndex
                    Case 1
                        Select Case Trim(gubun)
                            Case "M"
                                Dim ysMcMyung As String = Trim(dr.Item("mcMyung") & "")
                                ' In mode 1 a nested group is stored as one row under the outer
                                ' group, with saved flag "0", rather than being expanded.
                                spreadCodeInsert(seqNum, mcCode, mcMyung,
                                                 ysCode, "", ysMcMyung, "M", "",
                                                 seqNum, mcCode, mcMyung, "0")
                            Case Else
                                oneCodeInsert(ysCode, "0", mcCode, mcMyung, seqNum)
                        End Select
                    Case Else
                        Select Case Trim(gubun)
                            Case "M"
                                ' In other modes a nested group is expanded one level through
                                ' subGroupInsert.
                                subGroupInsert(ysCode)
                            Case Else
                                oneCodeInsert(ysCode)
                        End Select
                End Select
            Next dr
        End With
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one yj code to the entry grid. The inner join with ys means a code with no ys row is
    ''' silently ignored. In mode 1 the caller's group code, name and sequence become the key, and
    ''' the yj code becomes the sub-code.
    ''' </summary>
    Private Sub oneCodeInsert(ByVal ysCode As String, Optional ByVal savedFlag As String = "0", Optional ByVal mcCode As String = "", Optional ByVal mcMyung As String = "", Optional ByVal mcSeq As Integer = 0)
        Dim SQL As String
        SQL = " SELECT j.ys_code, j.jk_ycode, j.jk_kormyung, s.ys_bucode FROM yj j, ys s "
        SQL = SQL & " WHERE j.ys_code = s.ys_code "
        SQL = SQL & " AND j.ys_code = '" & SqlText(ysCode) & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt.Rows(0)
            Dim rec As codRecord = Nothing
            Dim ysBucode As String
            ysBucode = Trim(.Item("ys_bucode") & "")
            ' Mode 1 skips both duplicate checks. In the other modes a code already stored
            ' (examCodeExist) or already listed (spreadCodeExist) shows a message and nothing is
            ' added.
            Select Case ExamIndex
                Case 1 '// 단일일 경우
                    rec.codFlg = ExamIndex
                    rec.labCod = mcCode
                    rec.labSeq = mcSeq
                    rec.labSubcod = Trim(.Item("ys_code") & "")
                    rec.eleCod = Trim(.Item("jk_ycode") & "")
                    rec.exmCod = ""
                    rec.codGub = ""
                    rec.Nam = mcMyung
                    rec.Subcodnam = Trim(.Item("jk_kormyung") & "")

                Case Else '// 기본, 기타, 개별
                    rec.Codflg = ExamIndex
                    rec.labcod = Trim(.Item("ys_code") & "")
                    rec.labSeq = 1
                    rec.labSubcod = ""
                    rec.eleCod = Trim(.Item("jk_ycode") & "")
                    rec.exmCod = ""
                    rec.codGub = ""
                    rec.Nam = Trim(.Item("jk_kormyung") & "")
                    rec.Subcodnam = ""

                    If examCodeExist(rec.Codflg, rec.labcod) Then
                        Msg(rec.Nam & "(" & rec.labcod & ")은(는) 
 이미 검진코드로 등록되었습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    Else
                        If spreadCodeExist(rec.labcod) Then
                            Msg(rec.Nam & "(" & rec.labcod & ")은(는) 
 이미 추가되었습니다.!!", MessageBoxButtons.OK, 1, "")
                            Exit Sub
                        End If
                    End If
            End Select
            dt.Dispose()

            ' Outside mode 1, a ys_bucode of "03" is offered to subCodeInsert first. When that
            ' returns True, the normal row is not added.
            Select Case Trim(ysBucode)
                Case "03"
                    If ExamIndex <> 1 Then
                        If subCodeInsert(rec.labcod, rec.eleCod, rec.Nam, False) Then Exit Sub
                    End If
            End Select

            ' Both calls pass twelve arguments, but the field order differs by mode. Mode 1 passes
            ' codGub and the group name twice, while other modes pass eleCod twice and no codGub.
            ' Any change to spreadCodeInsert must keep both orders in step.
            Select Case ExamIndex
                Case 1
                    spreadCodeInsert(rec.labSeq, rec.labcod, rec.Nam,
                                     rec.labSubcod, rec.eleCod, rec.Subcodnam,
                                     rec.codGub, rec.exmCod, rec.labSeq,
                                     rec.labcod, rec.Nam, savedFlag)
                Case Else
                    spreadCodeInsert(rec.labSeq, rec.labcod, rec.eleCod, rec.Nam,
                                     rec.labSubcod, rec.Subcodnam,
                                     rec.exmCod, rec.labSeq,
                                     rec.labcod, rec.eleCod, rec.Nam, savedFlag)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Case-insensitive scan of sprList. In mode 1 it compares the "묶음코드" column and otherwise the
    ''' "코드" column. For example, "ab12" matches a listed "AB12".
    ''' </summary>
    Private Function spreadCodeExist(ByVal labCod As String) As Boolean

        With sprList.Sheets(0)
            For ii As Integer = 0 To .RowCount - 1
                Dim ysMcCode As String = UCase(If(ExamIndex = 1, Trim(.Cells(ii, .Columns("묶음코드").Index).Value), Trim(.Cells(ii, .Columns("코드").Index).Value)))
                If ysMcCode = UCase(labCod) Then Return True
            Next ii
        End With
        Return False
    End Function

    ''' <summary>
    ''' Adds the non-group members of group mcCode through oneCodeInsert. Nested "M" entries fall
    ''' into the empty Case and are dropped, so expansion never goes deeper than one level.
    ''' </summary>
    Private Sub subGroupInsert(ByVal mcCode As String)
        Dim SQL As String


        SQL = " SELECT mce_yscode, mce_gupyeo FROM mce "
        SQL = SQL & " WHERE mce_code = '" & SqlText(mcCode) & "' "
        SQL = SQL & " AND mce_index = 'A' "
        SQL = SQL & " ORDER BY mce_dup ASC "

        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            For Each dr As DataRow In dt.Rows
                Dim nCode As String = Trim(dr.Item("mce_yscode") & "")
                Dim gubun As String = Trim(Trim(dr.Item("mce_gupyeo") & ""))

                Select Case gubun
                    Case "M"
                    Case Else
                        oneCodeInsert(nCode)
                End Select
            Next dr
        End With
        dt.Dispose()
    End Sub

    Private Sub sprSubCode_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprSubCode.CellDoubleClick
        If Not e.ColumnHeader Then
            With sprSubCode.Sheets(0)
                Dim code As String = Trim(.Cells(e.Row, .Columns("병원코드").Index).Value)
                ' A blank code cell, such as an empty sheet row, does nothing.
                If Trim(code) <> "" Then
                    Dim myung As String = Trim(.Cells(e.Row, .Columns("코드명칭").Index).Value)
                    Dim gubun As String = UCase(Trim(.Cells(e.Row, .Columns("Gu").Index).Value))

                    ' A nested group row is expanded as a whole group. A plain code is refused in
                    ' mode 1 and added singly in the other modes.
                    Select Case gubun
                        Case "M"
                            mcCodeInsert(code, myung)
                        Case Else
                            If ExamIndex = 1 Then
                                Msg("묶음코드만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            oneCodeInsert(code)
                    End Select
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds sprCode from codinf, limited to the rows whose codcodflg equals the current
    ''' ExamIndex. This query runs against "exam" rather than WSREC.DBDir.
    ''' </summary>
    Private Sub codList(Optional ByVal seekIndex As String = "", Optional ByVal seekCode As String = "")
        Dim SQL As String
        Dim mRow As Integer = -1

        With sprCode.Sheets(0)
            .RowCount = 0
        End With

        SQL = " SELECT codlabcod, codelecod, codnam FROM codinf "
        SQL = SQL & " WHERE codcodflg = '" & ExamIndex & "' "
        ' Here option 2 is a lower bound on codelecod, where mcList uses an exact match. For
        ' example, seekCode "B" lists element codes from "B" upward.
        Select Case Val(seekIndex)
            Case 1  '// 한글
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " AND codnam LIKE '%" & SqlText(seekCode) & "%' "
                End If
                ' GROUP BY codlabcod gives one list line per code even when codinf holds several
                ' sequence rows for it.
                SQL = SQL & " GROUP BY codlabcod "
                SQL = SQL & " ORDER BY codnam ASC, codlabcod ASC "
            Case 2  '// 코드
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " AND codelecod >= '" & SqlText(seekCode) & "' "
                End If
                SQL = SQL & " GROUP BY codlabcod "
                SQL = SQL & " ORDER BY codelecod ASC, codlabcod ASC "
            Case Else
                If Trim(seekCode) <> "" Then
                    SQL = SQL & " AND codlabcod >= '" & SqlText(seekCode) & "' "
                End If
                SQL = SQL & " GROUP BY codlabcod "
                SQL = SQL & " ORDER BY codlabcod ASC "
        End Select

        Dim dt As DataTable = My_SELECT(myCon, SQL, "exam")
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            For Each dr As DataRow In dt.Rows
                Dim rec As codRecord = Nothing

                rec.labcod = Trim(dr.Item("codLabCod") & "")
                ' In mode 1 the second column is left blank, because those codes are keyed by
                ' group.
                If ExamIndex <> 1 Then
                    rec.eleCod = Trim(dr.Item("codelecod") & "")
                End If
                rec.Nam = Trim(dr.Item("codnam") & "")

                spreadInsert(sprCode, mRow, rec.labcod, rec.eleCod, rec.Nam)
            Next dr
        End With
        dt.Dispose()

    End Sub

    Private Sub sprCode_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprCode.CellDoubleClick
        If Not e.ColumnHeader Then
            With sprCode.Sheets(0)
                Dim labCod As String = Trim(.Cells(e.Row, .Columns("병원코드/묶음코드").Index).Value)
                codInfLoad(labCod)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Replaces the entry grid with every stored codinf row for labCod in the current mode, in
    ''' codlabseq order.
    ''' </summary>
    Private Sub codInfLoad(ByVal labCod As String)
        Dim SQL As String
        codeClear()
        SQL = String.Format("
            SELECT codcodflg, codLabCod, codlabseq, codlabsubcod, codelecod, 
                   codexmcod, codcodgub, codnam, codsubcodnam 
            FROM codinf 
            WHERE codcodflg = '{1}' AND codlabcod = '{0}'
            ORDER BY codlabcod ASC, codlabseq ASC ", SqlText(labCod), ExamIndex)

        Dim dt As DataTable = My_SELECT(myCon, SQL, "exam")
        If dt.Rows.Count = 0 Then dt.Dispose() : Exit Sub

        With dt
            Dim ii As Integer = 0
            For Each dr As DataRow In dt.Rows
                Dim rec As codRecord = Nothing

                rec.codFlg = Trim(dr.Item("codcodflg") & "")
                rec.labCod = Trim(dr.Item("codLabCod") & "")
                ' CInt requires codlabseq to hold a numeric value.
                rec.labSeq = CInt(dr.Item("codlabseq"))
                rec.labSubCod = Trim(dr.Item("codlabsubcod") & "")
                rec.eleCod = Trim(dr.Item("codelecod") & "")
                rec.exmCod = Trim(dr.Item("codexmcod") & "")
                rec.codGub = Trim(dr.Item("codcodgub") & "")
                rec.Nam = Trim(dr.Item("codnam") & "")
                rec.subCodNam = Trim(dr.Item("codsubcodnam") & "")
                ' Savedd "1" marks the rows as loaded from storage, as opposed to the "0" default
                ' used for newly picked codes.
                rec.Savedd = "1"

                ' ii renumbers the display rows 1..n, while rec.labSeq keeps the stored sequence.
                ' Stored sequences 2, 5 and 9 show as rows 1, 2 and 3.
                ii += 1

                Select Case ExamIndex
                    Case 1
                        spreadCodeInsert(ii, rec.labCod, rec.Nam,
                                         rec.labSubCod, rec.eleCod, rec.subCodNam,
                                         rec.codGub, rec.exmCod, rec.labSeq,
                                         rec.labCod, rec.Nam, rec.Savedd)
                    Case Else
                        spreadCodeInsert(ii, rec.labCod, rec.eleCod, rec.Nam,
                                         rec.labSubCod, rec.subCodNam, rec.exmCod,
                                         rec.labSeq, rec.labCod, rec.eleCod, rec.Nam, rec.savedd)
                End Select
            Next dr
        End With
        dt.Dispose()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        codeSave()
        ' After a save, the base list is reloaded only when the registered-code tab tabiCode등록코드
        ' is open.
        If tabCode.SelectedTab Is tabiCode등록코드 Then baseLoad()
    End Sub

    ''' <summary>
    ''' Makes a value usable inside a single-quoted SQL literal by doubling backslashes first, then
    ''' single quotes. O'B\ becomes O''B\\. Concatenating with "" turns Nothing into "".
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function
End Class
