Imports System.Reflection
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports dorveLix

''' <summary>The code mapping window (frmExamCode), opened as the type "1" window's 코드매핑 button does.</summary>
Public Class CodeMappingTests

    ''' <summary>Clinic codes: a lab item C3710 with sub-codes, an imaging item HA471, a plain item AA154
    ''' (not listed), bundle MC100 holding C3710 and the nested bundle MC200, which holds HA471.</summary>
    Private Shared Function Open(Optional codinf As String = "", Optional extra As String = "") As frmExamCode
        ' All the clinic code tables and codinf are emptied, so each test sees only this fixture
        ' plus its own codinf rows and extra SQL.
        TestDb.Reset("clinic.ys", "clinic.yj", "clinic.mc", "clinic.mce", "clinic.kt", "clinic.kgs", "exam.codinf")
        ' kt names departments by kita code. ys_bucode 03 is lab, 05 is imaging and 01 is neither.
        ' gs_dup orders sub-codes, so WBC (1) comes before RBC (2). mce_gupyeo "M" marks MC200 as
        ' a bundle nested in MC100.
        TestDb.Exec("INSERT INTO clinic.kt (kt_code, kt_kita, kt_myung) VALUES ('1903', '03', '임상병리'), ('1905', '05', '영상의학');
            INSERT INTO clinic.ys (ys_code, ys_bucode) VALUES ('C3710', '03'), ('HA471', '05'), ('AA154', '01');
            INSERT INTO clinic.yj (ys_code, jk_ycode, jk_kormyung) VALUES ('C3710', 'B1010', '일반혈액검사'), ('HA471', 'G2101', '흉부촬영'), ('AA154', 'A0010', '진찰료');
            INSERT INTO clinic.kgs (gs_code, gs_dup, gs_subcode, gs_submyung) VALUES ('C3710', 2, 'RBC', '적혈구'), ('C3710', 1, 'WBC', '백혈구');
            INSERT INTO clinic.mc (mc_code, mc_hmcode, mc_myung) VALUES ('MC100', '03', '기본검진묶음'), ('MC200', '05', '영상묶음');
            INSERT INTO clinic.mce (mce_code, mce_index, mce_dup, mce_yscode, mce_gupyeo) VALUES ('MC100', 'A', 1, 'C3710', ''), ('MC100', 'A', 2, 'MC200', 'M'), ('MC200', 'A', 1, 'HA471', '');" & extra)
        ' codinf tuples follow the column order given here. The tests show kind "0" on the
        ' single-code tab and kind "1" on the bundle tab.
        If codinf <> "" Then TestDb.Exec("INSERT INTO exam.codinf (codcodflg, codlabcod, codlabseq, codlabsubcod, codcodgub, codnam, codsubcodnam) VALUES " & codinf)
        Dim f As New frmExamCode()
        f.firstSetting()
        f.Show()
        Return f
    End Function

    ''' <summary>Raises a grid event as the mouse does, through the form's handler.</summary>
    Private Shared Sub Fire(f As frmExamCode, handler As String, row As Integer)
        ' The handlers are private, so they get a Nothing sender and a click on the given row at
        ' column 0.
        GetType(frmExamCode).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New CellClickEventArgs(row, 0, False, False)})
    End Sub

    Private Shared Sub Key(c As Control, k As Keys)
        ' OnKeyDown is protected, so it is invoked by reflection to raise KeyDown as a real key
        ' press would.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    Private Shared Sub DeleteKey(spr As FpSpread, row As Integer)
        ' The Delete key acts on the active row, so the active cell is set first.
        spr.Sheets(0).SetActiveCell(row, 0)
        Key(spr, Keys.Delete)
    End Sub

    ''' <summary>Each row of the grid, the given columns joined by ",".</summary>
    Private Shared Function Grid(spr As FpSpread, ParamArray cols() As Integer) As String()
        Dim sh = spr.Sheets(0)
        ' Appending "" turns an empty cell's Nothing into "".
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) String.Join(",", cols.Select(Function(c) sh.Cells(r, c).Value & ""))).ToArray()
    End Function

    ''' <summary>codinf as kind, code, sequence, sub-code, M, sub-code name.</summary>
    Private Shared Function Codinf() As String()
        ' Ordering by kind, code and sequence keeps the expected arrays stable.
        Return TestDb.Rows("SELECT codcodflg, codlabcod, codlabseq, codlabsubcod, codcodgub, codsubcodnam FROM exam.codinf ORDER BY codcodflg, codlabcod, codlabseq").
            Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub Browse_ListsItemsBundlesContentsAndRegisteredCodes_AndSearchesOnEnter()
        Dim f = Open("('1', 'MC100', 1, 'C3710', '', '기본검진묶음', '일반혈액검사'), ('0', 'C3710', 1, 'WBC', '', '일반혈액검사', '백혈구'), ('0', 'HA471', 1, '', '', '흉부촬영', '')")
        ' The window opens on the bundle tab, so only kind-"1" MC100 is listed.
        Assert.Equal({"MC100,,기본검진묶음"}, Grid(f.sprCode, 0, 1, 2))
        f.tabExam.SelectedTab = f.tabiExam단일코드
        ' The single-code tab lists the kind-"0" codes instead.
        Assert.Equal({"C3710,,일반혈액검사", "HA471,,흉부촬영"}, Grid(f.sprCode, 0, 1, 2))
        ' Search option "0" with a lowercase "h" still finds HA471.
        csCombo.SelectedValue(f.cmbSearch2, 0) = "0" : f.txtSearch2.Text = "h" : Key(f.txtSearch2, Keys.Enter)
        Assert.Equal({"HA471"}, Grid(f.sprCode, 0))

        f.tabCode.SelectedTab = f.tabiCode약수가코드
        ' The price-code list shows lab and imaging items with their insurance code and name, and
        ' leaves out AA154 (group 01).
        Assert.Equal({"C3710,B1010,일반혈액검사", "HA471,G2101,흉부촬영"}, Grid(f.sprYs, 0, 1, 2))
        ' On this list, Enter searches by name.
        f.txtSearch0.Text = "흉부" : Key(f.txtSearch0, Keys.Enter)
        Assert.Equal({"HA471"}, Grid(f.sprYs, 0))

        f.tabCode.SelectedTab = f.tabiCode묶음코드
        ' The department column joins mc_hmcode with its kt name.
        Assert.Equal({"MC100,03 임상병리,기본검진묶음", "MC200,05 영상의학,영상묶음"}, Grid(f.sprMc, 0, 1, 2))
        Fire(f, "sprMc_CellClick", 0)
        ' Clicking a bundle lists its contents. An item shows its insurance code; a nested bundle
        ' shows its department code and "M".
        Assert.Equal({"C3710,B1010,일반혈액검사,", "MC200,05,영상묶음,M"}, Grid(f.sprSubCode, 0, 1, 2, 3))
        csCombo.SelectedValue(f.cmbSearch1, 0) = "2" : f.txtSearch1.Text = "05" : Key(f.txtSearch1, Keys.Enter)
        ' Option "2" searches by department code, and the contents grid is cleared along with the
        ' bundle list.
        Assert.Equal({"MC200"}, Grid(f.sprMc, 0))
        Assert.Empty(Grid(f.sprSubCode, 0))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuildList_AddsItemsAndBundleContents_AndRefusesWithMessages()
        Dim f = Open()
        f.tabExam.SelectedTab = f.tabiExam단일코드
        f.tabCode.SelectedTab = f.tabiCode묶음코드
        Fire(f, "sprMc_CellDoubleClick", 0)   ' MC100: C3710 by its sub-codes, MC200 expanded to HA471
        ' Code and name appear only on each group's first row, and sequence numbers follow gs_dup.
        ' Column 7 holds the group code, and the closing "0" marks rows not yet stored.
        Assert.Equal({"C3710,일반혈액검사,WBC,백혈구,1,C3710,0", ",,RBC,적혈구,2,C3710,0", "HA471,흉부촬영,,,1,HA471,0"}, Grid(f.sprList0, 0, 2, 3, 4, 6, 7, 10))
        f.tabCode.SelectedTab = f.tabiCode약수가코드
        ' C3710 is already in the list, which raises the first message.
        Fire(f, "sprYs_CellDoubleClick", 0)
        TestDb.Exec("INSERT INTO exam.codinf (codcodflg, codlabcod, codlabseq) VALUES ('0', 'C3710', 1)")
        ' C3710 is now also in codinf, so the registered message is shown and the list stays at
        ' three rows.
        Fire(f, "sprYs_CellDoubleClick", 0)
        Assert.Equal(3, f.sprList0.Sheets(0).RowCount)

        f.tabExam.SelectedTab = f.tabiExam묶음코드
        ' An item double-clicked on the bundle tab is refused.
        Fire(f, "sprYs_CellDoubleClick", 1)
        f.tabCode.SelectedTab = f.tabiCode묶음코드
        Fire(f, "sprMc_CellDoubleClick", 0)
        ' The bundle's code and name sit on its first row, and each content carries its insurance
        ' code, name, "M" flag and sequence under MC100.
        Assert.Equal({"MC100,기본검진묶음,C3710,B1010,일반혈액검사,,1,MC100,0", ",,MC200,,영상묶음,M,2,MC100,0"}, Grid(f.sprList1, 0, 1, 2, 3, 4, 5, 7, 8, 10))
        ' Clicking MC100 fills the contents grid that the next double-clicks read.
        Fire(f, "sprMc_CellClick", 0)
        Fire(f, "sprSubCode_CellDoubleClick", 0)   ' a plain item
        Fire(f, "sprSubCode_CellDoubleClick", 1)   ' the nested bundle replaces the list
        Assert.Equal({"MC200,영상묶음,HA471,G2101,흉부촬영,,1,MC200,0"}, Grid(f.sprList1, 0, 1, 2, 3, 4, 5, 7, 8, 10))
        ' The four messages arrive in order: duplicate, registered, item on the bundle tab, item
        ' from the contents.
        Assert.Equal(4, TestDb.Messages.Count)
        Assert.Contains("일반혈액검사(C3710)은(는)", TestDb.Messages(0))
        Assert.EndsWith("이미 추가되었습니다.!!", TestDb.Messages(0))
        Assert.EndsWith("이미 검진코드로 등록되었습니다.!!", TestDb.Messages(1))
        Assert.Equal({"단일코드인 경우만 입력 할 수 있습니다.!!", "묶음코드만 입력할 수 있습니다.!!"}, TestDb.Messages.Skip(2))
        f.Close()
    End Sub

    <Fact>
    Public Sub Save_WritesTheBundleAndRegistersItsContents_ThenEmptiesAndReloads()
        ' HA471 is already registered as a single code under an older name.
        Dim f = Open("('0', 'HA471', 1, '', '', '흉부촬영(기존)', '')")
        f.tabCode.SelectedTab = f.tabiCode묶음코드
        Fire(f, "sprMc_CellDoubleClick", 0)
        ' Save runs from the registered-codes tab and writes the list that was built on the bundle
        ' tab.
        f.tabCode.SelectedTab = f.tabiCode등록코드
        f.btnSave.PerformClick()
        ' MC100 and nested MC200 are written as kind "1", and each item inside them as kind "0",
        ' with C3710 split by sub-code.
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,C3710,2,RBC,,적혈구", "0,HA471,1,,,",
                      "1,MC100,1,C3710,,일반혈액검사", "1,MC100,2,MC200,M,영상묶음", "1,MC200,1,HA471,,흉부촬영"}, Codinf())
        ' The existing HA471 row keeps its stored name.
        Assert.Equal("흉부촬영(기존)", TestDb.Scalar("SELECT codnam FROM exam.codinf WHERE codlabcod = 'HA471'"))
        Assert.Equal(0, f.sprList1.Sheets(0).RowCount)
        ' Saving empties the list and reloads the bundle list with both bundles.
        Assert.Equal({"MC100", "MC200"}, Grid(f.sprCode, 0))
        Assert.Empty(TestDb.Messages)
        f.Close()
    End Sub

    <Fact>
    Public Sub Delete_AfterYes_RemovesTheLoadedRowsFromCodinf()
        ' MC100 is also stored as a single code, which the bundle's list leaves out.
        Dim f = Open("('1', 'MC100', 1, 'C3710', '', '기본검진묶음', '일반혈액검사'), ('1', 'MC100', 2, 'MC200', 'M', '기본검진묶음', '영상묶음'), ('0', 'C3710', 1, 'WBC', '', '일반혈액검사', '백혈구'), ('0', 'MC100', 3, '', '', '다른코드', '')")
        ' Double-clicking a registered bundle loads its stored rows, and the last column "1" marks
        ' them as stored.
        Fire(f, "sprCode_CellDoubleClick", 0)
        Assert.Equal({"MC100,기본검진묶음,C3710,,1,1", ",,MC200,M,2,1"}, Grid(f.sprList1, 0, 1, 2, 5, 7, 10))
        TestDb.Answer = DialogResult.No
        ' Answering No deletes nothing.
        f.btnDelete.PerformClick()
        Assert.Equal(4, Codinf().Length)
        TestDb.Answer = DialogResult.Yes
        f.btnDelete.PerformClick()
        ' The question is asked on each click.
        Assert.Equal({"등록된 코드들을 삭제하시겠습니까?", "등록된 코드들을 삭제하시겠습니까?"}, TestDb.Messages)
        ' Only MC100's kind-"1" rows go; its kind-"0" row and C3710's row remain.
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,MC100,3,,,"}, Codinf())
        Assert.Equal(0, f.sprList1.Sheets(0).RowCount)
        ' No bundle is left, so the bundle list is empty.
        Assert.Empty(Grid(f.sprCode, 0))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteKey_HidesStoredRowsRemovesNewGroups_CancelEmpties_ExitCloses()
        Dim f = Open("('0', 'C3710', 1, 'WBC', '', '일반혈액검사', '백혈구'), ('0', 'C3710', 2, 'RBC', '', '일반혈액검사', '적혈구'), ('0', 'C3710', 3, 'PLT', '', '일반혈액검사', '혈소판')")
        f.tabExam.SelectedTab = f.tabiExam단일코드
        Fire(f, "sprCode_CellDoubleClick", 0)
        DeleteKey(f.sprList0, 1)                    ' a stored row is hidden...
        Assert.Equal({True, False, True}, Enumerable.Range(0, 3).Select(Function(r) f.sprList0.Sheets(0).Rows(r).Visible))
        f.btnSave.PerformClick()                    ' ...and deleted by the save
        ' Save deletes the hidden row and renumbers the rest, so PLT moves from 3 to 2.
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,C3710,2,PLT,,혈소판"}, Codinf())

        Fire(f, "sprCode_CellDoubleClick", 0)
        DeleteKey(f.sprList0, 0)                    ' a stored group's first row hides the group
        Assert.Equal(0, Enumerable.Range(0, 2).Count(Function(r) f.sprList0.Sheets(0).Rows(r).Visible))
        f.btnSave.PerformClick()
        Assert.Empty(Codinf())

        f.tabCode.SelectedTab = f.tabiCode약수가코드
        Fire(f, "sprYs_CellDoubleClick", 0)
        ' These add two new groups: C3710 with two sub-code rows and HA471 with one.
        Fire(f, "sprYs_CellDoubleClick", 1)
        DeleteKey(f.sprList0, 0)                    ' a new group's first row removes the group
        Assert.Equal({"HA471"}, Grid(f.sprList0, 7))
        f.btnCancel.PerformClick()
        ' Cancel clears the list without saving anything.
        Assert.Equal(0, f.sprList0.Sheets(0).RowCount)
        f.btnExit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Save_RenumbersEachGroupFromOne()
        ' Stored with gaps.
        Dim f = Open("('0', 'C3710', 2, 'WBC', '', '일반혈액검사', '백혈구'), ('0', 'C3710', 7, 'RBC', '', '일반혈액검사', '적혈구')")
        f.tabExam.SelectedTab = f.tabiExam단일코드
        Fire(f, "sprCode_CellDoubleClick", 0)
        f.tabCode.SelectedTab = f.tabiCode약수가코드
        ' HA471 is added as a new group beside the stored C3710 rows.
        Fire(f, "sprYs_CellDoubleClick", 1)
        f.btnSave.PerformClick()
        ' Stored sequences 2 and 7 are saved as 1 and 2, and the new HA471 gets 1.
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,C3710,2,RBC,,적혈구", "0,HA471,1,,,"}, Codinf())

        f.Close()
    End Sub

    <Fact>
    Public Sub Save_WritesTheKindOfTheTab_AndRegistersContentsByTheirOwnKind()
        ' A single code MC200 and a bundle C3710 do not count as the bundle MC200 and the item C3710.
        ' MC200 also holds a nested bundle MC300, registered as an "M" row under its own name.
        Dim f = Open("('0', 'MC200', 1, '', '', '다른코드', ''), ('1', 'C3710', 1, '', '', '다른묶음', '')",
                     "INSERT INTO clinic.mc (mc_code, mc_hmcode, mc_myung) VALUES ('MC300', '03', '추가묶음');
                      INSERT INTO clinic.mce (mce_code, mce_index, mce_dup, mce_yscode, mce_gupyeo) VALUES ('MC200', 'A', 2, 'MC300', 'M');")
        f.tabCode.SelectedTab = f.tabiCode묶음코드
        Fire(f, "sprMc_CellDoubleClick", 0)
        f.btnSave.PerformClick()
        ' The existing kind-"0" MC200 and kind-"1" C3710 rows stay, and the bundle and items are
        ' still registered under their own kinds. MC300 gets an "M" row under MC200 but no rows of
        ' its own, because it has no contents.
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,C3710,2,RBC,,적혈구", "0,HA471,1,,,", "0,MC200,1,,,",
                      "1,C3710,1,,,", "1,MC100,1,C3710,,일반혈액검사", "1,MC100,2,MC200,M,영상묶음",
                      "1,MC200,1,HA471,,흉부촬영", "1,MC200,2,MC300,M,추가묶음"}, Codinf())
        f.Close()
    End Sub

    <Fact>
    Public Sub SubCodes_OnlyALabItemWithKgsRowsGivesOneRowPerSubCode()
        ' C9999 is a lab item without sub-codes; HA471's kgs rows are ignored since it is not a lab item.
        Dim f = Open(, "INSERT INTO clinic.ys (ys_code, ys_bucode) VALUES ('C9999', '03');
                        INSERT INTO clinic.yj (ys_code, jk_ycode, jk_kormyung) VALUES ('C9999', 'B9999', '간기능');
                        INSERT INTO clinic.kgs (gs_code, gs_dup, gs_subcode, gs_submyung) VALUES ('HA471', 1, 'PA', '정면');")
        f.tabExam.SelectedTab = f.tabiExam단일코드
        f.tabCode.SelectedTab = f.tabiCode약수가코드
        ' Rows 0 to 2 of the price list are C3710, C9999 and HA471, in code order.
        For r = 0 To 2 : Fire(f, "sprYs_CellDoubleClick", r) : Next
        ' Only C3710 splits into sub-code rows. C9999 and HA471 each give one row with a blank
        ' sub-code.
        Assert.Equal({"C3710,WBC,백혈구,1", ",RBC,적혈구,2", "C9999,,,1", "HA471,,,1"}, Grid(f.sprList0, 0, 3, 4, 6))
        f.btnSave.PerformClick()
        Assert.Equal({"0,C3710,1,WBC,,백혈구", "0,C3710,2,RBC,,적혈구", "0,C9999,1,,,", "0,HA471,1,,,"}, Codinf())
        f.Close()
    End Sub

End Class
