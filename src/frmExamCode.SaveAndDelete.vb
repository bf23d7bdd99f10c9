' Edits code mappings held in one of two FarPoint grids and saves them to the codinf table, using
' the selected exam tab to pick both the grid and the code flag. codeSave walks the grid row by
' row. Hidden rows are deleted by code and sequence. A row whose first column is filled first
' wipes that whole code, and each visible row is then written with a fresh sequence. On the bundle
' tab, any sub code not yet registered is expanded: mcCodeAdd adds ordered mce items, oneCodeAdd
' adds a single code, and subCodeInsert turns "03" codes into kgs sub rows, either in the table or
' in the grid. Every method reads ExamIndex and sprList, so those two tab-based properties must
' point at the same tab.
Imports pelnodexModCommon.modCommon
Imports dorveLix.modExamStructure
Partial Public Class frmExamCode
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub codeSave()

        ' An empty grid leaves the method before codeClear, so nothing is written and the grid is
        ' not cleared.
        If sprList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) = -1 Then Exit Sub

        Dim sRow As Integer
        ' prevLabCod and labCodIdx number each run of consecutive rows that share a labCod,
        ' restarting at 1 when the code changes; rows with codes A, A, B get sequences 1, 2, 1.
        Dim prevLabCod As String = ""
        Dim labCodIdx As Integer
        Dim cd As codRecord

        With sprList.Sheets(0)
            For sRow = 0 To .RowCount - 1

                ' The record comes from the "2" copy columns, which every row carries, so member
                ' rows still know their group code even though their display group cells are
                ' blank.
                cd = spreadToType(sRow)

                Dim groupCode = Trim(.Cells(sRow, 0).Value)

                ' Rows hidden by sprListHideRow were already saved, so they are removed from the
                ' table using the sequence stored in their 순번 cell, not a renumbered one.
                If .Rows(sRow).Visible = False Then
                    codeOneDelete(cd.labCod, cd.labSeq)
                Else

                    ' spreadCodeInsert fills the group cells only on a group's first row, so the
                    ' whole code is deleted exactly once before its rows are re-inserted; stale
                    ' higher sequences from an older, longer group therefore cannot survive.
                    If Trim(groupCode) <> "" Then
                        codeAllDelete(groupCode)
                    End If

                    If Trim(prevLabCod) <> Trim(cd.labCod) Then
                        prevLabCod = Trim(cd.labCod)
                        labCodIdx = 0
                    End If

                    labCodIdx += 1

                    ' codInfInsert stores labCodIdx, not the grid's 순번 value, so gaps left by
                    ' removed rows are closed on save.
                    codInfInsert(cd, labCodIdx)

                    ' The cascade runs only on the bundle tab. "M" sub codes are registered under
                    ' flag "1" and all others under flag "0", and examCodeExist stops a code that
                    ' is already registered from being added again.
                    If ExamIndex = 1 Then
                        Select Case UCase(cd.codGub)
                            Case "M" : If (Not examCodeExist("1", cd.labSubCod)) Then mcCodeAdd(cd.labSubCod, cd.subCodNam)
                            Case Else : If (Not examCodeExist("0", cd.labSubCod)) Then oneCodeAdd(cd.labSubCod)
                        End Select
                    End If

                End If
            Next
        End With

        ' Clearing the grid also drops any hidden rows, which have been handled by this point.
        codeClear()

    End Sub

    ''' <summary>
    ''' Deletes one sequence of a code under the current tab's flag. ExamIndex and labSeq are
    ''' integers and are concatenated directly; only the code goes through SqlText.
    ''' </summary>
    Private Sub codeOneDelete(ByVal labCod As String, ByVal labSeq As Integer)

        Dim Sql As String = " DELETE FROM codinf " &
        " WHERE codcodflg = '" & ExamIndex & "' " &
        " AND codlabcod = '" & SqlText(labCod) & "' " &
        " AND codlabseq = " & labSeq & " "

        My_EXECUTE(myCon, Sql, "exam")

    End Sub

    ''' <summary>
    ''' Deletes every sequence of a code under the current tab's flag; codeSave calls it once at the
    ''' start of each group.
    ''' </summary>
    Private Sub codeAllDelete(ByVal labCod As String)

        Dim Sql As String = " DELETE FROM codinf " &
        " WHERE codcodflg = '" & ExamIndex & "' " &
        " AND codlabcod = '" & SqlText(labCod) & "' "

        My_EXECUTE(myCon, Sql, "exam")

    End Sub

    ''' <summary>
    ''' REPLACE INTO inserts the row, or replaces an existing row with the same unique key instead
    ''' of failing. The flag written is the record's codFlg, not ExamIndex.
    ''' </summary>
    Private Sub codInfInsert(ByVal cdR As codRecord, ByVal labSeq As Integer)

        With cdR
            ' The passed sequence overrides whatever labSeq the record held, so callers decide the
            ' numbering.
            .labSeq = labSeq

            Dim Sql As String = " REPLACE INTO codinf "
            Sql = Sql & " ( CodCodFlg, CodLabCod, CodLabSeq, CodLabSubCod, CodEleCod, CodExmCod, CodCodGub, CodNam, CodSubCodNam ) "
            Sql = Sql & " VALUES ( "
            Sql = Sql & " '" & SqlText(.codFlg) & "', '" & SqlText(.labCod) & "', " & .labSeq & ", '" & SqlText(.labSubCod) & "', '" & SqlText(.eleCod) & "', '" & SqlText(.exmCod) & "', '" & SqlText(.codGub) & "', '" & SqlText(.Nam) & "', '" & SqlText(.subCodNam) & "' ) "

            My_EXECUTE(myCon, Sql, "exam")

        End With

    End Sub

    ''' <summary>
    ''' Returns True when at least one row exists for the flag and code; the result table is
    ''' disposed before returning either way.
    ''' </summary>
    Private Function examCodeExist(ByVal codFlg As String, ByVal labCod As String) As Boolean

        Dim Sql As String = " SELECT 1 FROM codinf "
        Sql = Sql & " WHERE codcodflg = '" & SqlText(codFlg) & "' "
        Sql = Sql & " AND codlabcod = '" & SqlText(labCod) & "' "

        With My_SELECT(myCon, Sql, "exam")

            examCodeExist = (.Rows.Count > 0)

            .Dispose()

        End With

    End Function

    ''' <summary>
    ''' 묶음 코드의 MCE 항목을 순서대로 codinf 테이블에 등록
    ''' </summary>
    ''' <param name="mcCode">코드번호</param>
    ''' <param name="mcMyung">코드명칭</param>
    Private Sub mcCodeAdd(ByVal mcCode As String, ByVal mcMyung As String)

        Dim seq As Integer

        ' Only index 'A' items are read, in mce_dup order, so the sequences 1, 2, 3… follow that
        ' order.
        Dim Sql As String = " SELECT * FROM mce "
        Sql = Sql & " WHERE mce_code = '" & SqlText(mcCode) & "' "
        Sql = Sql & " AND mce_index = 'A' "
        Sql = Sql & " ORDER BY mce_dup ASC "

        With My_SELECT(myCon, Sql, WSREC.DBDir)

            ' A bundle with no items writes nothing here, but the caller's own row has already
            ' been saved.
            If .Rows.Count = 0 Then
                .Dispose()

                Exit Sub

            End If

            seq = 0

            For Each r As DataRow In .Rows
                Dim cdR As codRecord
                cdR = New codRecord

                With cdR
                    seq += 1

                    .codFlg = "1"
                    .labCod = mcCode
                    .labSeq = seq

                    .labSubCod = Trim(r("mce_yscode") & "")  'ysCode
                    .exmCod = ""
                    .codGub = Trim(r("mce_gupyeo") & "")
                    ' Any gubun other than M is blanked, so each item is either an M bundle or a
                    ' plain code.
                    If UCase(.codGub) <> "M" Then .codGub = ""  'codeGubun
                    .Nam = mcMyung
                    .eleCod = ""
                    Select Case UCase(.codGub)
                        ' For plain codes, .eleCod is passed by reference, so ysNameSeek fills it
                        ' with jk_ycode before the insert below.
                        Case "M" : .subCodNam = mcNameSeek(.labSubCod)
                        Case Else : .subCodNam = ysNameSeek(.labSubCod, .eleCod)
                    End Select

                    codInfInsert(cdR, seq)

                    Select Case UCase(.codGub)
                        Case "M"
                        ' Plain items are also registered as single codes under flag "0" when they
                        ' are missing; nested M bundles are not expanded further.
                        Case Else : If (Not examCodeExist("0", .labSubCod)) Then oneCodeAdd(.labSubCod)
                    End Select

                End With

            Next

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Returns the mc name, or "" when the code is missing. bCode is kt_kita looked up with '19'
    ''' joined in front of mc_hmcode. jCode is cleared whenever bCode is blank, so callers get both
    ''' values or neither.
    ''' </summary>
    Public Function mcNameSeek(ByVal mcCode As String, Optional ByRef bCode As String = "", Optional ByRef jCode As String = "") As String

        Dim Sql As String = $"
            SELECT mc_myung,mc_hmcode,
                   (SELECT kt_kita FROM kt WHERE kt_code = CONCAT('19', mc_hmcode)) bcode                 
            FROM mc 
            WHERE mc_code = '{SqlText(mcCode)}' "
        With My_SELECT(myCon, Sql, WSREC.DBDir)

            If .Rows.Count = 0 Then
                mcNameSeek = ""
                bCode = ""
                jCode = ""
            Else
                With .Rows(0)
                    jCode = Trim(.Item("mc_hmcode") & "")
                    bCode = Trim(.Item("bcode") & "")
                    If Trim(bCode) = "" Then
                        jCode = ""
                    End If
                    mcNameSeek = Trim(.Item("mc_myung") & "")
                End With
            End If

            .Dispose()

        End With

    End Function

    ''' <summary>
    ''' Reads only the first matching yj row; when there is no row, both the name and yCode come
    ''' back as "".
    ''' </summary>
    Public Function ysNameSeek(ByVal ysCode As String, Optional ByRef yCode As String = "") As String

        Dim Sql As String = " SELECT jk_ycode, jk_kormyung FROM yj "
        Sql = Sql & " WHERE ys_code = '" & SqlText(ysCode) & "' "

        With My_SELECT(myCon, Sql, WSREC.DBDir)

            If .Rows.Count = 0 Then
                yCode = ""
                ysNameSeek = ""
            Else
                yCode = Trim(.Rows(0)("jk_ycode") & "")
                ysNameSeek = Trim(.Rows(0)("jk_kormyung") & "")
            End If

            .Dispose()

        End With

    End Function

    ''' <summary>
    ''' Joins yj with ys on ys_code; a code missing from either table adds nothing.
    ''' </summary>
    Private Sub oneCodeAdd(ByVal ysCode As String)

        Dim Sql As String = " SELECT j.ys_code, j.jk_ycode, j.jk_kormyung, s.ys_bucode FROM yj j, ys s "
        Sql = Sql & " WHERE j.ys_code = s.ys_code "
        Sql = Sql & " AND j.ys_code = '" & SqlText(ysCode) & "' "

        With My_SELECT(myCon, Sql, WSREC.DBDir)

            If .Rows.Count = 0 Then
                .Dispose()
                Exit Sub
            End If

            Dim cd As codRecord
            cd = New codRecord

            Dim ysBucode As String

            With .Rows(0)
                ysBucode = Trim(.Item("ys_bucode") & "")

                cd.codFlg = "0"
                cd.labCod = Trim(.Item("ys_code") & "")
                cd.labSeq = 1
                cd.labSubCod = ""
                cd.eleCod = Trim(.Item("jk_ycode") & "")
                cd.exmCod = ""
                cd.codGub = ""
                cd.Nam = Trim(.Item("jk_kormyung") & "")
                cd.subCodNam = ""

            End With

            ' ysBucode and the record fields are copied out before the result table is disposed.
            .Dispose()

            ' For bucode "03", the kgs sub rows replace the single row when any exist; when kgs
            ' has none, subCodeInsert returns False and the single sequence-1 row is written
            ' instead.
            Select Case Trim(ysBucode)
                Case "03" : If (subCodeInsert(cd.labCod, cd.eleCod, cd.Nam, True)) Then Exit Sub
                Case Else
            End Select

            codInfInsert(cd, 1)

        End With

    End Sub

    ''' <summary>
    ''' Returns False when kgs has no rows for the code and True otherwise. With inSave, rows go to
    ''' codinf; otherwise they are appended to the grid with 저장여부 "0", meaning not yet saved.
    ''' Sequences start at 1 in gs_dup order.
    ''' </summary>
    Private Function subCodeInsert(ByVal ysCode As String, ByVal yCode As String, ByVal ysMyung As String, Optional ByVal inSave As Boolean = False) As Boolean
        Dim seq As Integer = 0

        Dim Sql As String = " SELECT gs_subcode, gs_submyung FROM kgs "
        Sql = Sql & " WHERE gs_code = '" & SqlText(ysCode) & "' "
        Sql = Sql & " ORDER BY gs_dup ASC "

        With My_SELECT(myCon, Sql, WSREC.DBDir)

            If .Rows.Count = 0 Then
                .Dispose()
                subCodeInsert = False
                Exit Function
            End If

            Dim cd As codRecord

            For Each r As DataRow In .Rows
                With r
                    seq += 1
                    cd = New codRecord

                    cd.codFlg = "0"
                    cd.labCod = ysCode
                    cd.labSeq = seq
                    cd.labSubCod = Trim(r("gs_subcode") & "")
                    cd.eleCod = yCode
                    cd.exmCod = ""
                    cd.codGub = ""
                    cd.Nam = ysMyung
                    cd.subCodNam = Trim(r("gs_submyung") & "")

                    If inSave Then
                        codInfInsert(cd, cd.labSeq)

                    Else
                        ' The code, eleCod and name are passed twice: the first copies are blanked
                        ' by spreadCodeInsert after the first row, and the second copies fill the
                        ' columns that spreadToType reads back.
                        spreadCodeInsert(cd.labSeq, cd.labCod, cd.eleCod, cd.Nam, cd.labSubCod, cd.subCodNam, cd.exmCod, cd.labSeq, cd.labCod, cd.eleCod, cd.Nam, "0")

                    End If

                End With

            Next

            .Dispose()
            subCodeInsert = True
        End With

    End Function

    ''' <summary>
    ''' Parameters map to columns by position, and the mapping differs per tab. When labSeq is
    ''' greater than 1, the group cells are blanked so only a group's first row shows them, which is
    ''' what codeSave and the Delete key treat as a group start.
    ''' </summary>
    Private Sub spreadCodeInsert(ByVal labSeq As Integer, ByVal Col1 As String, ByVal Col2 As String, ByVal Col3 As String, _
                                 ByVal Col4 As String, ByVal Col5 As String, ByVal Col6 As String, ByVal Col7 As String, _
                                 ByVal Col8 As String, ByVal Col9 As String, ByVal Col10 As String, ByVal Col11 As String)

        If labSeq > 1 Then
            Select Case ExamIndex
                Case 1 '묶음검사코드 tab
                    Col1 = "" '묶음코드
                    Col2 = "" '묶음명칭
                Case 0 '단일검사코드 tab
                    Col1 = "" '병원코드
                    Col2 = "" '전산코드
                    Col3 = "" '코드명칭
            End Select
        End If

        With sprList.Sheets(0)
            Dim sRow As Integer
            ' The new row goes right after the last data row; if the last data row is 4, sRow is 5
            ' and RowCount becomes 6, and an empty sheet gives row 0. Trailing empty rows are
            ' dropped.
            sRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            .RowCount = sRow + 1

            Select Case ExamIndex
                Case 1

                    .Cells(sRow, .Columns("묶음코드").Index).Value = Col1
                    .Cells(sRow, .Columns("묶음명칭").Index).Value = Col2
                    .Cells(sRow, .Columns("검사코드").Index).Value = Col3
                    .Cells(sRow, .Columns("전산코드").Index).Value = Col4
                    .Cells(sRow, .Columns("검사명칭").Index).Value = Col5
                    .Cells(sRow, .Columns("구분").Index).Value = Col6
                    .Cells(sRow, .Columns("검진업체코드").Index).Value = Col7
                    .Cells(sRow, .Columns("순번").Index).Value = Col8
                    .Cells(sRow, .Columns("묶음코드2").Index).Value = Col9
                    .Cells(sRow, .Columns("묶음명칭2").Index).Value = Col10
                    .Cells(sRow, .Columns("저장여부").Index).Value = Col11

                    ' M rows are tinted across every column to mark them as nested bundles.
                    If UCase(Col6) = "M" Then
                        .Cells(sRow, 0, sRow, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                    End If

                Case Else
                    .Cells(sRow, .Columns("병원코드").Index).Value = Col1
                    .Cells(sRow, .Columns("전산코드").Index).Value = Col2
                    .Cells(sRow, .Columns("코드명칭").Index).Value = Col3
                    .Cells(sRow, .Columns("서브코드").Index).Value = Col4
                    .Cells(sRow, .Columns("서브코드명칭").Index).Value = Col5
                    .Cells(sRow, .Columns("검진업체코드").Index).Value = Col6
                    .Cells(sRow, .Columns("순번").Index).Value = Col7
                    .Cells(sRow, .Columns("코드").Index).Value = Col8
                    .Cells(sRow, .Columns("전산코드2").Index).Value = Col9
                    .Cells(sRow, .Columns("코드명칭2").Index).Value = Col10
                    .Cells(sRow, .Columns("저장여부").Index).Value = Col11

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Reads the bundle columns when the bundle tab is active and the single-code columns
    ''' otherwise. codFlg is ExamIndex converted to text, and the 순번 text is converted to Integer,
    ''' so that cell must hold a number.
    ''' </summary>
    Private Function spreadToType(ByVal Row As Integer) As codRecord
        Dim cdR As codRecord

        cdR = New codRecord
        cdR.codFlg = ExamIndex

        With sprList.Sheets(0)

            Select Case tabExam.SelectedTab.Name
                Case "tabiExam묶음코드"
                    cdR.labSubCod = Trim(.Cells(Row, .Columns("검사코드").Index).Value)
                    cdR.eleCod = Trim(.Cells(Row, .Columns("전산코드").Index).Value)
                    cdR.subCodNam = Trim(.Cells(Row, .Columns("검사명칭").Index).Value)
                    cdR.codGub = Trim(.Cells(Row, .Columns("구분").Index).Value)
                    cdR.exmCod = Trim(.Cells(Row, .Columns("검진업체코드").Index).Value)
                    cdR.labSeq = Trim(.Cells(Row, .Columns("순번").Index).Value)
                    cdR.labCod = Trim(.Cells(Row, .Columns("묶음코드2").Index).Value)
                    cdR.Nam = Trim(.Cells(Row, .Columns("묶음명칭2").Index).Value)

                Case Else

                    cdR.labSubCod = Trim(.Cells(Row, .Columns("서브코드").Index).Value)
                    cdR.subCodNam = Trim(.Cells(Row, .Columns("서브코드명칭").Index).Value)
                    cdR.exmCod = Trim(.Cells(Row, .Columns("검진업체코드").Index).Value)
                    cdR.labSeq = Trim(.Cells(Row, .Columns("순번").Index).Value)
                    cdR.labCod = Trim(.Cells(Row, .Columns("코드").Index).Value)
                    cdR.eleCod = Trim(.Cells(Row, .Columns("전산코드2").Index).Value)
                    cdR.Nam = Trim(.Cells(Row, .Columns("코드명칭2").Index).Value)

            End Select

        End With

        Return cdR

    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        codeDelete()
        ' After a delete, the registered-codes view is reloaded so it no longer lists the removed
        ' codes.
        If tabCode.SelectedTab Is tabiCode등록코드 Then baseLoad()
    End Sub

    Private Sub codeDelete()

        ' The user must confirm before anything is deleted; an empty grid then exits without
        ' touching the table.
        If Msg("등록된 코드들을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

        If sprList.Sheets(0).RowCount = 0 Then Exit Sub

        Dim sRow As Integer

        ' Each row, hidden or not, is deleted by its own code and sequence pair, so only the pairs
        ' present in the grid are removed, not whole codes.
        For sRow = 0 To sprList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            With spreadToType(sRow)
                codeOneDelete(.labCod, .labSeq)
            End With
        Next

        codeClear()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        codeClear()
        If tabCode.SelectedTab Is tabiCode등록코드 Then baseLoad()
    End Sub

    Private ReadOnly Property ExamIndex As Integer
        Get
            ' Gives 0 only for the single-code tab and 1 for any other tab. The value serves as
            ' the codcodflg value and, through Choose(ExamIndex + 1, …), picks the first or second
            ' column name.
            Return IIf(tabExam.SelectedTab IsNot tabiExam단일코드, 1, 0)
        End Get
    End Property

    Private ReadOnly Property sprList As FarPoint.Win.Spread.FpSpread
        Get
            ' The grid is chosen by tab name while ExamIndex compares the tab object, so renaming
            ' the tab would make the two disagree.
            Select Case tabExam.SelectedTab.Name
                Case "tabiExam단일코드"
                    Return sprList0
                Case Else
                    Return sprList1
            End Select
        End Get
    End Property

    Private Sub codeClear()
        ' This also drops hidden rows, so cancelling discards pending deletions of saved rows.
        sprList.Sheets(0).RowCount = 0
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub tabCode_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabCode.SelectedTabChanged
        baseLoad()
    End Sub

    Private Sub tabExam_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabExam.SelectedTabChanged
        If tabCode.SelectedTab Is tabiCode등록코드 Then baseLoad()
    End Sub

    Private Sub txtSearch0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch0.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search. The first item of the combo's selected value chooses the
            ' field, and for "0" the text goes through NumFormat first; the two handlers below
            ' follow the same pattern for the other lists.
            Dim seekIndex As String = CStr(cmbSearch0.SelectedValue(0))
            Dim txtValue As String = Trim(txtSearch0.Text)
            If seekIndex = "0" Then
                txtValue = NumFormat(txtValue)
            End If
            ysList(seekIndex, txtValue)
        End If
    End Sub

    Private Sub txtSearch1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim seekIndex As String = CStr(cmbSearch1.SelectedValue(0))
            Dim txtValue As String = Trim(txtSearch1.Text)
            If seekIndex = "0" Then
                txtValue = NumFormat(txtValue)
            End If

            mcList(seekIndex, txtValue)

        End If
    End Sub

    Private Sub txtSearch2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim seekIndex As String = CStr(cmbSearch2.SelectedValue(0))
            Dim txtValue As String = Trim(txtSearch2.Text)
            If seekIndex = "0" Then
                txtValue = NumFormat(txtValue)
            End If

            codList(seekIndex, txtValue)
        End If
    End Sub

    ''' <summary>
    ''' Hides the row and moves the active cell to the next visible row below it; if there is none,
    ''' the active cell stays where it is.
    ''' </summary>
    Private Sub sprListHideRow(ByVal Row As Integer)
        With sprList.Sheets(0)

            .Rows(Row).Visible = False

            For rIdx = Row + 1 To .RowCount - 1
                If .Rows(rIdx).Visible = True Then
                    .SetActiveCell(rIdx, .ActiveColumnIndex)
                    Exit For
                End If
            Next

        End With

    End Sub

    Private Sub sprList0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprList0.KeyDown, sprList1.KeyDown
        With sprList.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            If e.KeyCode = Keys.Delete Then

                Dim sRow As Integer = .ActiveRowIndex

                ' Choose picks 병원코드 on the single tab and 묶음코드 on the bundle tab, so a filled cell
                ' marks a group's first row.
                Dim grpCode = Trim(.Cells(sRow, .Columns(Choose(ExamIndex + 1, "병원코드", "묶음코드")).Index).Value)
                Dim ykgsCode = Trim(.Cells(sRow, .Columns(Choose(ExamIndex + 1, "코드", "묶음코드2")).Index).Value) '원무코드
                Dim labCodeStatus = Trim(.Cells(sRow, .Columns("저장여부").Index).Value)

                ' Saved rows ("1") are only hidden so that codeSave deletes them from the table;
                ' unsaved rows are removed outright.
                If Trim(labCodeStatus) = "1" Then

                    Select Case grpCode
                        Case ""
                            sprListHideRow(sRow)
                        Case Else
                            spreadDelete(sRow, ykgsCode, True) '하위 묶음코드 삭제...
                    End Select

                Else

                    Select Case grpCode
                        Case ""
                            .RemoveRows(sRow, 1)
                        Case Else
                            spreadDelete(sRow, ykgsCode)
                    End Select

                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Walks upward from the last data row to sRow, so removing a row never shifts a row still to
    ''' be visited; with a group at rows 3 to 5 and data ending at 7, rows 5, 4 and 3 go in that
    ''' order. Only matching rows at or below sRow are affected.
    ''' </summary>
    Private Sub spreadDelete(ByVal sRow As Integer, ByVal ysCode As String, Optional ByVal nVisible As Boolean = False)

        With sprList.Sheets(0)
            Dim lRow As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            For Row = lRow To sRow Step -1
                Dim colCode = UCase(Trim(.Cells(Row, .Columns(Choose(ExamIndex + 1, "코드", "묶음코드2")).Index).Value))
                If colCode = UCase(ysCode) Then
                    If nVisible Then
                        sprListHideRow(Row)
                    Else
                        .RemoveRows(Row, 1)
                    End If

                End If
            Next
            ' RowCount is trimmed to just past the last data row; hidden rows still hold data, so
            ' they are kept.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

    End Sub

End Class
