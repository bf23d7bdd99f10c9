' Manages exam code lists on a form with several spread grids and tabs. The constructor empties
' each grid. firstSetting fills the three search combos and picks the starting tabs. baseLoad then
' loads the list for whichever code tab is selected. ysList joins yj to ys, keeps rows whose
' ys_bucode is 03 or 05, and fills sprYs with the code, computer code and Korean name of each row.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class frmExamCode
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' 생성자 초기화
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        modComSpread.SpreadSetCursor(Me)

        ' Every grid starts with zero rows, so nothing shows until a query fills it.
        Me.sprYs.Sheets(0).RowCount = 0
        Me.sprMc.Sheets(0).RowCount = 0
        Me.sprSubCode.Sheets(0).RowCount = 0
        Me.sprCode.Sheets(0).RowCount = 0
        Me.sprList0.Sheets(0).RowCount = 0
        Me.sprList1.Sheets(0).RowCount = 0
    End Sub

    ''' <summary>
    ''' 초기변수 셋트
    ''' </summary>
    ''' <returns></returns>
    Public Function firstSetting() As Boolean
        csCombo.ItemsAdd(Me.cmbSearch0, "0 코드", "0")
        csCombo.ItemsAdd(Me.cmbSearch0, "1 명칭", "1")
        csCombo.ItemsAdd(Me.cmbSearch0, "2 전산코드", "2")
        ' Each combo defaults to value "1", so searches match by name unless the user picks
        ' another mode.
        csCombo.SelectedValue(Me.cmbSearch0, 0) = "1"

        csCombo.ItemsAdd(Me.cmbSearch1, "0 코드", "0")
        csCombo.ItemsAdd(Me.cmbSearch1, "1 명칭", "1")
        csCombo.ItemsAdd(Me.cmbSearch1, "2 지원실코드", "2")
        csCombo.SelectedValue(Me.cmbSearch1, 0) = "1"

        csCombo.ItemsAdd(Me.cmbSearch2, "0 코드", "0")
        csCombo.ItemsAdd(Me.cmbSearch2, "1 명칭", "1")
        csCombo.ItemsAdd(Me.cmbSearch2, "2 전산코드", "2")
        csCombo.SelectedValue(Me.cmbSearch2, 0) = "1"

        Me.tabExam.SelectedTab = Me.tabiExam묶음코드
        Me.tabCode.SelectedTab = Me.tabiCode등록코드

        Return True
    End Function

    ''' <summary>
    ''' 기본 로드 - 관리할 항목이 많아서...
    ''' </summary>
    Private Sub baseLoad()
        ' Dispatch is by the tab's Name string, so a tab whose name matches no case loads nothing;
        ' the other loaders get empty index and code.
        Select Case Me.tabCode.SelectedTab.Name
            Case "tabiCode약수가코드"
                ysList()
            Case "tabiCode묶음코드"
                mcList("", "")
            Case "tabiCode등록코드"
                Call codList("", "")
        End Select
    End Sub

    ''' <summary>
    ''' 검사실 약수가 코드정보
    ''' </summary>
    ''' <param name="seekIndex"></param>
    ''' <param name="seekCode"></param>
    Private Sub ysList(Optional ByVal seekIndex As String = "", Optional ByVal seekCode As String = "")
        Dim strSQL As String
        Dim listRow As Integer = -1
        Dim dt As DataTable

        Me.sprYs.Sheets(0).RowCount = 0

        strSQL = " SELECT j.* FROM yj j, ys s "
        strSQL = strSQL & " WHERE j.ys_code = s.ys_code "
        strSQL = strSQL & " AND s.ys_bucode IN ( '03', '05' ) "

        ' Val of an empty or non-numeric index is 0, which falls to Case Else, as does mode 0
        ' (code).
        Select Case Val(seekIndex)
            Case 1  '0 코드, 1 명칭
                If Trim(seekCode) <> "" Then
                    strSQL = strSQL & " AND j.jk_kormyung LIKE '%" & SqlText(seekCode) & "%' "
                End If
                strSQL = strSQL & " ORDER BY j.jk_kormyung ASC, j.ys_code ASC "
            ' ">=" works as a starting point, not an exact match: with seekIndex "2" and seekCode
            ' "A10", every row whose jk_ycode sorts at or after 'A10' is returned, ordered by
            ' jk_ycode.
            Case 2  '2 전산코드
                If Trim(seekCode) <> "" Then
                    strSQL = strSQL & " AND j.jk_ycode >= '" & SqlText(seekCode) & "' "
                End If
                strSQL = strSQL & " ORDER BY j.jk_ycode ASC, j.ys_code ASC "
            Case Else
                If Trim(seekCode) <> "" Then
                    strSQL = strSQL & " AND j.ys_code >= '" & SqlText(seekCode) & "' "
                End If
                strSQL = strSQL & " ORDER BY j.ys_code ASC "
        End Select

        dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
        ' With no match, the grid stays empty from the clear above, and the table is released.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Sub
        End If

        ' Layout is suspended while rows are appended and resumed after the loop.
        Me.sprYs.SuspendLayout()

        For Each dr As DataRow In dt.Rows
            Dim codTemp As codRecord = New codRecord

            codTemp.labCod = Trim(dr("ys_code") & "")
            codTemp.eleCod = Trim(dr("jk_ycode") & "")
            codTemp.Nam = Trim(dr("jk_kormyung") & "")
            ' The fourth column is passed empty for every row here.
            spreadInsert(Me.sprYs, listRow, codTemp.labCod, codTemp.eleCod, codTemp.Nam, "")
        Next
        Me.sprYs.ResumeLayout()
        dt.Dispose()
    End Sub

End Class
