' Flags a chosen order record and its linked records as deleted across several stores. Delete gets
' the records from GetJyRecords and, for each one, updates the CH table and then the lab or
' other-result store according to bCode. It also updates the blood store for some codes, and the
' payment and order rows when a payment exists. All calls share the form's table names and user.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon

Partial Public Class frmExamInterface
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Class McDeleteLogic
        Private ReadOnly view As frmExamInterface
        Private ReadOnly _jyR As jyRecord
        ''' <summary>
        ''' Built from WSREC.JinryoDir and esR.Saup when the object is created; passed to every Jy
        ''' and Sy repository call.
        ''' </summary>
        Private jinDB As String = WSREC.JinryoDir & esR.Saup

        Public Sub New(view As frmExamInterface, jyR As jyRecord)
            Me.view = view
            _jyR = jyR
        End Sub

        Public Sub Delete()
            Dim jyRecords = GetJyRecords()
            For Each jyR In jyRecords
                ChRepository.UpdateDC(view.CHTABLE, jyR.jrAuto, jyR.ysCode)

                'bCode=03은 검사(병리 포함)가 아님
                If jyR.bCode <> "03" Then BReportRepository.UpdateDC(jyR.jrAuto, jyR.ysCode, jyR.Ymd) '기타검사결과는 여기서 삭제 방사선 영상실 결과는 형식이 다른데.
                ' For bCode 03, a lab key is derived from the record, its lab rows are flagged,
                ' and then the form runs its lab check.
                If jyR.bCode = "03" Then
                    Dim lakey = view.GetLaKeyFromJyRecord(jyR)
                    LaRepository.UpdateDC(view.LATABLE, lakey, jyR.ysCode) '삭제가능
                    view.LabDeleteCheck(lakey)
                End If

                '혈액변환검사 삭제
                If jyR.hCode = "08" And (jyR.mCode = "30" Or jyR.mCode = "31" Or jyR.mCode = "32") Then BloodOutRepository.UpdateDC(jyR.jrAuto, jyR.ysCode, jyR.Ymd)

                '수납이 있으면 수납 마킹삭제
                If jyR.Auto > 0 Then
                    ' Both calls are stamped with view.User.
                    SyRepository.UpdateDC(jinDB, view.SYTABLE, jyR.Auto, view.User)
                    JyRepository.UpdateDC(jinDB, view.JYTABLE, jyR.jrAuto, jyR.Auto, view.User)
                End If
            Next
        End Sub

        Private Function GetJyRecords() As List(Of jyRecord)
            Dim myJyRecords As New List(Of jyRecord)

            ' The selected record is re-read and always placed first in the list.
            Dim jyR = JyRepository.GetJyRecordFromCode(jinDB, view.JYTABLE, _jyR.jrAuto, _jyR.ysCode)
            myJyRecords.Add(jyR)

            ' With a positive mcAuto, linked records come from the order table; otherwise codes
            ' come from MceRepository, and only records with Auto above 0 are kept.
            If jyR.mcAuto > 0 Then
                Dim jyRecordsMc = JyRepository.GetJyListMcSubCodes(jinDB, view.JYTABLE, _jyR.jrAuto, _jyR.ysCode, jyR.mcAuto)
                myJyRecords.AddRange(jyRecordsMc)
            Else
                Dim ysCodes = MceRepository.GetYsCodes(_jyR.ysCode)
                If ysCodes.Count > 0 Then
                    For Each ysCode In ysCodes
                        Dim subJyR = JyRepository.GetJyRecordFromCode(jinDB, view.JYTABLE, _jyR.jrAuto, ysCode)
                        If subJyR.Auto > 0 Then
                            myJyRecords.Add(subJyR)
                        End If
                    Next
                End If
            End If

            Return myJyRecords
        End Function
    End Class
End Class
