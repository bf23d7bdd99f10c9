Imports System.Windows.Forms
Imports pelnodexModCommon
Imports dorveLix

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time, as the assembly attribute above sets, because they share TestDb's
''' message list, the client setup file and the test database.
''' </summary>
Public Class StartAndSetupTests

    ''' <summary>Runs Sub Main as the program starts, closing each window it opens; gives their names.</summary>
    Public Shared Function RunMain() As List(Of String)
        ' WithWindows closes each window as it appears and returns the window names in the order
        ' first seen.
        Return TestDb.WithWindows(AddressOf modExamInterface.Main)
    End Function

    <Fact>
    Public Sub Start_WithoutSetup_OpensSetupWindowAndEndsWhenNotSaved()
        ' Reset also deletes the client setup file, so no setup is saved here.
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        ' With no setup, Main opens only the setup window, and closing it unsaved ends Main before
        ' any other window appears.
        Assert.Equal({"frmExamSetup"}, RunMain())
    End Sub

    <Fact>
    Public Sub Start_WithSetup_OpensChosenWindowAndMakesTablesOfTheMonth()
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        Dim ym = Date.Now.ToString("yyyyMM")
        ' The tables for this month are dropped first, so the assertions below prove that Main
        ' created them.
        TestDb.Exec("DROP TABLE IF EXISTS jinryo01.jr" & ym & ", jinryo01.jy" & ym & ", clinic.ch" & ym)
        ' The second argument is the link type: "0" leads to frmExamInterface here, and "1" leads
        ' to frmExamInterfaceType2 below.
        TestDb.SaveSetup("01", "0")
        Assert.Equal({"frmExamInterface"}, RunMain())
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'jinryo01' AND table_name = 'jr" & ym & "'"))
        Assert.Equal("1", TestDb.Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'clinic' AND table_name = 'ch" & ym & "'"))
        TestDb.SaveSetup("01", "1")
        Assert.Equal({"frmExamInterfaceType2"}, RunMain())
    End Sub

    <Fact>
    Public Sub SetupWindow_SavesEveryValueAndReadsThemBack()
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        Dim f As New frmExamSetup
        ' firstSetting gives True here because AddBusinessAndRoom added a business valid today.
        Assert.True(f.firstSetting())
        f.Show()
        csCombo.SelectedValue(f.cmbSaup, 0) = "01"
        csCombo.SelectedValue(f.cmbExamSite, 0) = "3"
        csCombo.SelectedValue(f.cmbExamType, 0) = "1"
        csCombo.SelectedValue(f.cmbJinchal, 0) = "01"
        f.txtComputer.Text = "PC-7"
        f.chkAuto.Checked = True
        f.chkJinchal.Checked = True
        f.optChamgo2.Checked = True
        f.txtChamgo.Text = "건강검진"
        f.cmdExamSetup.PerformClick()
        Assert.Empty(TestDb.Messages)
        ' "011" is room "01" followed by "1" for chkJinchal being checked, the same form SaveSetup
        ' writes as jinchal & "0".
        Assert.Equal("011", modCommon.clientSetupRead("검진 Setup", "진료실"))
        ' The leading "2" comes from optChamgo2 and is followed by the text.
        Assert.Equal("2건강검진", modCommon.clientSetupRead("검진 Setup", "접수실특이사항"))
        Dim esR = modExamInterface.esR
        ' Kwamok "내과" is not entered in the window; it matches the room's row in inf_jinchal.
        Assert.Equal({"01", "1", "3", "1", "PC-7", "01", "1", "내과"}, {esR.Saup, esR.autoAccept, esR.intfSite, esR.intfType, esR.intfComputer, esR.Jinchal, esR.jinchalCheck, esR.Kwamok})

        ' A saved setup is shown again.
        Dim g As New frmExamSetup
        ' A new window loads the saved values back into its controls.
        Assert.True(g.firstSetting())
        Assert.Equal("1", csCombo.SelectedValue(g.cmbExamType, 0))
        Assert.Equal("PC-7", g.txtComputer.Text)
    End Sub

    <Fact>
    Public Sub SetupWindow_RefusesInOrderAndSavesNothing()
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        TestDb.AddBusinessAndRoom()
        Dim f As New frmExamSetup
        Assert.True(f.firstSetting())
        f.Show()
        ' Each click leaves exactly one value wrong and corrects the previous one, so the messages
        ' show the order in which the checks are made.
        csCombo.SelectedValue(f.cmbSaup, 0) = ""
        f.cmdExamSetup.PerformClick()
        csCombo.SelectedValue(f.cmbSaup, 0) = "01"
        f.txtComputer.Text = ""
        f.cmdExamSetup.PerformClick()
        f.txtComputer.Text = "PC-7"
        csCombo.SelectedValue(f.cmbExamSite, 0) = "1"
        csCombo.SelectedValue(f.cmbJinchal, 0) = ""
        f.cmdExamSetup.PerformClick()
        csCombo.SelectedValue(f.cmbJinchal, 0) = "01"
        f.optSayu2.Checked = True
        ' A lone space is refused just like empty text.
        f.txtSayu.Text = " "
        f.cmdExamSetup.PerformClick()
        Assert.Equal({"사업자를 선택하세요.!!", "연동 컴퓨터를 입력하세요.!!", "진료실을 선택하세요.!!", "접수실 특이사항 내용을 입력하세요.!!"}, TestDb.Messages)
        ' The business key is still empty, so none of the refused clicks saved anything.
        Assert.Equal("", modCommon.clientSetupRead("검진 Setup", "사업자"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SetupWindow_DoesNotOpenWithoutABusinessValidToday()
        TestDb.Reset("clinic.inf_saup", "clinic.inf_jinchal")
        ' This business's end date is already past, so no business is valid today.
        TestDb.Exec("INSERT INTO clinic.inf_saup (saup_code, saup_name, saup_fymd, saup_lymd) VALUES ('01', '폐업', '20000101', '20010101')")
        Assert.False(New frmExamSetup().firstSetting())
    End Sub

End Class
