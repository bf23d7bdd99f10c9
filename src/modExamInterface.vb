' Runs program start-up: it kills other running copies, opens the database, loads the exam setup
' into esR (falling back to the setup dialog), then shows whichever interface window esR.intfType
' selects. A window can set notEnd so that Main shows a window again, choosing it afresh on each
' pass, and the shared connection is closed at the end. The helpers below check or strip digits,
' trim memory and unpack the stored setup values.
Imports pelnodexModCommon.modCommon

Module modExamInterface

    Public esR As modExamStructure.examSetupRecord
    Public exR As modExamStructure.examRecord
    Public exjyR As modExamStructure.examJyRecord
    ' Set by an interface window whose setup chose the other type: it closes, and Main opens the other.
    Public notEnd As Boolean

    Public Sub Main()
        MyProcessKill()

        BasePath = Application.StartupPath
        ' On failure, End stops the process at once, so the connection close below never runs.
        If DbConLoad(True) = False Then
            End
        Else
            Call ComNameSeek()
        End If

        ' If the stored settings fail, the setup dialog gets one try; if that also fails, Main
        ' returns without showing any window.
        If examSetupRead(esR) = False Then
            If examSetupShow(esR) = False Then Exit Sub
        End If
        ' Cleared before each pass, so only a window that sets it again causes another pass.
        Do
            notEnd = False
            formSelect()
        Loop While notEnd

        If myCon IsNot Nothing AndAlso myCon.State = ConnectionState.Open Then
            myCon.Close()
        End If

    End Sub

    ''' <summary>
    ''' Kills every other process named dorveLix so only this copy stays running. Errors from
    ''' processes that already exited or cannot be killed are ignored. Always returns True.
    ''' </summary>
    Function MyProcessKill()
        Dim i, MyID As Integer
        Dim processes() As Process

        MyID = Process.GetCurrentProcess.Id

        processes = Process.GetProcessesByName("dorveLix")

        For i = 0 To processes.Count - 1

            Try
                Dim myProcess As Process = processes(i)
                If myProcess.Id <> MyID Then
                    myProcess.Kill()
                End If
            Catch

            End Try

        Next i
        Return True
    End Function

    ''' <summary>
    ''' Shows the dialog only when its firstSetting returns True, then reports whether the settings
    ''' now read back successfully.
    ''' </summary>
    Function examSetupShow(setup As modExamStructure.examSetupRecord) As Boolean

        If frmExamSetup.firstSetting() = True Then
            frmExamSetup.ShowDialog()
            If examSetupRead(setup) = True Then Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Closes either interface window if it is open before showing one modally, and disposes the one
    ''' shown once it is shut. intfType "1" picks the Type2 window, and any other value picks the default.
    ''' </summary>
    Sub formSelect()
        Dim frm As Form
        frm = Application.OpenForms("frmExamInterfaceType2")
        If frm IsNot Nothing Then
            frm.Close()
            frm.Dispose()
        End If
        frm = Application.OpenForms("frmExamInterface")
        If frm IsNot Nothing Then
            frm.Close()
            frm.Dispose()
        End If

        Select Case Trim(esR.intfType)
            Case "1"
                frmExamInterfaceType2.firstsetting()
                frmExamInterfaceType2.ShowDialog()
                ' Disposing the default instance lets the next pass build a fresh window instead
                ' of reusing the closed one.
                frmExamInterfaceType2.Dispose()
            Case Else
                frmExamInterface.firstSetting()
                frmExamInterface.ShowDialog()
                frmExamInterface.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Forces a collection and waits for finalizers; on Windows NT, passing -1 for both sizes asks
    ''' the OS to trim the working set.
    ''' </summary>
    Public Sub memoryDispose()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, New IntPtr(-1), New IntPtr(-1))
        End If
    End Sub

    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As IntPtr, ByVal dwMaximumWorkingSetSize As IntPtr) As Integer

    ''' <summary>
    ''' '123' gives True, and '12a' stops at 'a' with False; an empty string gives True, and Nothing
    ''' throws on Length.
    ''' </summary>
    Public Function NumericString(nString As String) As Boolean
        Dim rtnValue As Boolean = True
        For i As Integer = 1 To nString.Length
            If IsNumeric(Mid(nString, i, 1)) = False Then
                rtnValue = False
                Exit For
            End If
        Next

        Return rtnValue
    End Function

    ''' <summary>
    ''' 'a1.2b' gives '1.2', but '1.2.3' stays '1.2.3', so the result need not parse as a number.
    ''' </summary>
    Public Function NumericValue(nString As String) As String
        Dim S As String = ""
        Dim sRtn As String = ""
        For i As Integer = 1 To nString.Length
            S = Mid(nString, i, 1)
            If IsNumeric(S) = True OrElse Trim(S) = "." Then
                sRtn = sRtn + S
            End If
        Next
        Return sRtn
    End Function

    ''' <summary>
    ''' Starts from a new record, so on the early False return only Saup is set and every other
    ''' field is Nothing.
    ''' </summary>
    Public Function examSetupRead(ByRef oesR As modExamStructure.examSetupRecord) As Boolean
        Dim stored As String
        oesR = New modExamStructure.examSetupRecord
        oesR.Saup = clientSetupRead("검진 Setup", "사업자")
        ' Val of a blank or non-numeric value is 0, so the read fails; '12' passes.
        If Val(oesR.Saup) < 1 Then Return False
        oesR.autoAccept = clientSetupRead("검진 Setup", "자동접수")
        oesR.injukInfo = clientSetupRead("검진 Setup", "인적정보")
        stored = clientSetupRead("검진 Setup", "진료실")
        ' A stored 'AB1' gives Jinchal 'AB' and jinchalCheck '1'.
        oesR.Jinchal = Left(stored, 2)
        oesR.jinchalCheck = Mid(stored, 3, 1)
        stored = clientSetupRead("검진 Setup", "접수실특이사항")
        oesR.chamgoCheck = Left(stored, 1)
        oesR.Chamgo = Trim(Mid(stored, 2))
        stored = clientSetupRead("검진 Setup", "진료접수시")
        oesR.sayuCheck = Left(stored, 1)
        oesR.Sayu = Trim(Mid(stored, 2))
        oesR.intfComputer = clientSetupRead("검진 Setup", "인터페이스컴퓨터이름")
        oesR.intfType = clientSetupRead("검진 Setup", "연동방식")
        ' Anything whose trimmed value is not '1' becomes '0'; ' 1' is kept as it is, which
        ' formSelect's Trim still treats as '1'.
        If Trim(oesR.intfType) <> "1" Then oesR.intfType = "0"
        oesR.intfSite = clientSetupRead("검진 Setup", "검진업체")
        If Trim(oesR.intfSite) = "" Then oesR.intfSite = "1"
        jinchalMyungSeek(oesR.Jinchal, Date.Now.ToString("yyyyMMdd"), oesR.Kwamok)
        oesR.JD = clientSetupRead("검진 Setup", "진료대기")
        Return True
    End Function

    ''' <summary>
    ''' Unlike the other overload, this uses a new frmExamSetup instead of the default instance and
    ''' never reads the settings back.
    ''' </summary>
    Friend Sub examSetupShow()
        Dim setupForm As New frmExamSetup
        If setupForm.firstSetting() = True Then setupForm.ShowDialog()
        setupForm = Nothing
    End Sub
End Module
