' Lets the user view and change the exam interface settings. firstSetting must run before the form
' is used: it fills the combos, picks a default business entity and shows any stored record.
' cmdExamSetup_Click checks the controls in order and stops at the first missing value. It then
' writes every setting under the "검진 Setup" section, reloads the shared esR record and closes the
' form.
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.csCombo
Public Class frmExamSetup
    Public motherForm As Object
    ''' <summary>
    ''' Returns False without touching the other combos when no business entity is available, so the
    ''' caller can avoid showing an empty form.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Dim baseDate As String = Now.ToString("yyyyMMdd")
        ComboSet_Saup(cmbSaup, baseDate, False, False, False)
        If cmbSaup.Items.Count = 0 Then
            Return False
        End If
        ' Index 0 stays selected as the default when examSetupRead finds no stored record.
        cmbSaup.SelectedIndex = 0
        ComboSet_Doctor(cmbJinchal, baseDate, False, False, False)
        ' The site and type combos are filled before any stored values are applied, so
        ' examSetupDisplay can select among their items.
        baseComboSet()
        If examSetupRead(esR) Then
            examSetupDisplay(esR)
        End If
        Return True
    End Function

    Private Sub baseComboSet()
        ' Each entry pairs display text with a value code, and the code matches the text's leading
        ' digit.
        ItemsAdd(cmbExamSite, "1 다인소프트", "1")
        ItemsAdd(cmbExamSite, "2 U2Bio", "2")
        ItemsAdd(cmbExamSite, "3 아름누리", "3")
        ItemsAdd(cmbExamSite, "4 새롬소프트", "4")
        ItemsAdd(cmbExamSite, "5 웰커머스", "5")
        ItemsAdd(cmbExamType, "0 검진->EMR", "0")
        ItemsAdd(cmbExamType, "1 EMR->검진", "1")
    End Sub

    Private Sub examSetupDisplay(oesR As examSetupRecord)
        set_SelectedValue(cmbSaup, 0, oesR.Saup)
        txtComputer.Text = oesR.intfComputer
        set_SelectedValue(cmbExamSite, 0, oesR.intfSite)
        set_SelectedValue(cmbExamType, 0, oesR.intfType)
        chkAuto.Checked = (oesR.autoAccept = "1")
        ' Only the first character of injukInfo decides the check box.
        chkInjuk.Checked = (Strings.Left(oesR.injukInfo, 1) = "1")
        set_SelectedValue(cmbJinchal, 0, oesR.Jinchal)
        chkJinchal.Checked = (oesR.jinchalCheck = "1")
        ' Any value except "2", including an empty one, selects the first option and leaves the
        ' text box unchanged.
        If oesR.chamgoCheck <> "2" Then
            optChamgo1.Checked = True
        Else
            optChamgo2.Checked = True
            txtChamgo.Text = oesR.Chamgo
        End If
        If oesR.sayuCheck <> "2" Then
            optSayu1.Checked = True
        Else
            optSayu2.Checked = True
            txtSayu.Text = oesR.Sayu
        End If
        chkJd.Checked = (oesR.JD = "1")
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdExamSetup_Click(sender As Object, e As EventArgs) Handles cmdExamSetup.Click
        Dim wesR As New examSetupRecord
        wesR.Saup = get_SelectedValue(cmbSaup, 0)
        ' Val returns 0 for an empty or non-numeric code, so "" gives 0 < 1 and is rejected.
        If Val(wesR.Saup) < 1 Then
            Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        wesR.intfComputer = txtComputer.Text?.Trim
        If wesR.intfComputer = "" Then
            Msg("연동 컴퓨터를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        wesR.intfSite = get_SelectedValue(cmbExamSite, 0)
        If wesR.intfSite = "" Then
            Msg("연동업체를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        wesR.intfType = get_SelectedValue(cmbExamType, 0)
        ' Any value other than "1" is saved as "0", so the stored type is only ever "0" or "1".
        If Trim(wesR.intfType) <> "1" Then
            wesR.intfType = "0"
        End If
        wesR.autoAccept = If(chkAuto.Checked, "1", "0")
        wesR.injukInfo = If(chkInjuk.Checked, "1", "0")

        wesR.Jinchal = get_SelectedValue(cmbJinchal, 0)
        If wesR.Jinchal = "" Then
            Msg("진료실을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        wesR.jinchalCheck = If(chkJinchal.Checked, "1", "0")
        wesR.chamgoCheck = If(optChamgo2.Checked, "2", "1")
        If wesR.chamgoCheck = "2" Then
            wesR.Chamgo = txtChamgo.Text
            If wesR.Chamgo?.Trim = "" Then
                Msg("접수실 특이사항 내용을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If
        wesR.sayuCheck = If(optSayu2.Checked, "2", "1")
        If wesR.sayuCheck = "2" Then
            wesR.Sayu = txtSayu.Text
            If wesR.Sayu?.Trim = "" Then
                Msg("접수실 특이사항 내용을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If
        ' Unchecked is saved as an empty string here, while the other flags use "0".
        wesR.JD = If(chkJd.Checked, "1", "")

        clientSetupSave("검진 Setup", "사업자", wesR.Saup)
        clientSetupSave("검진 Setup", "자동접수", wesR.autoAccept)
        clientSetupSave("검진 Setup", "인적정보", wesR.injukInfo)
        ' Value and flag share one key, so clinic "03" with the box checked is stored as "031";
        ' the next two keys put the option digit before the text.
        clientSetupSave("검진 Setup", "진료실", wesR.Jinchal & wesR.jinchalCheck)
        clientSetupSave("검진 Setup", "접수실특이사항", wesR.chamgoCheck & wesR.Chamgo)
        clientSetupSave("검진 Setup", "진료접수시", wesR.sayuCheck & wesR.Sayu)
        clientSetupSave("검진 Setup", "인터페이스컴퓨터이름", wesR.intfComputer)
        clientSetupSave("검진 Setup", "연동방식", wesR.intfType)
        clientSetupSave("검진 Setup", "검진업체", wesR.intfSite)
        clientSetupSave("검진 Setup", "진료대기", wesR.JD)
        ' Reloads esR so the shared record holds the new values before the form closes.
        Call examSetupRead(esR)
        Me.Close()
    End Sub
End Class
