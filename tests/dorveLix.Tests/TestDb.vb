Imports System.IO
Imports System.Windows.Forms
Imports pelnodexModCommon

''' <summary>
''' Points the program at the test database (127.0.0.1:3308, started by scripts/test.sh), empties the
''' tables a test fills, and answers the program's message boxes in the user's place.
''' </summary>
Public Module TestDb

    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private connected As Boolean

    ''' <summary>Connects once, then empties the given tables ("db.table") and the client setup.</summary>
    Public Sub Reset(ParamArray tables() As String)
        If Not connected Then
            modCommon.BasePath = Application.StartupPath
            File.WriteAllText(Path.Combine(modCommon.BasePath, "dorveLix.ini"),
                "[DB]" & vbLf & "Server=127.0.0.1" & vbLf & "Port=3308" & vbLf & "User=dorvelix" & vbLf & "Password=dorvelix" & vbLf & "Database=clinic" & vbLf & "JinryoDir=jinryo" & vbLf)
            modCommon.MsgAnswer = Function(text, buttons)
                                      Messages.Add(text)
                                      Return If(buttons = MessageBoxButtons.YesNo, Answer, DialogResult.OK)
                                  End Function
            Exec("REPLACE INTO clinic.inf_setup (setup_key, setup_value) VALUES ('Setup237', '1'), ('EncKey', 'test-key')")
            Assert.True(modCommon.DbConLoad(False))
            connected = True
        End If
        Messages.Clear()
        Answer = DialogResult.Yes
        File.Delete(Path.Combine(modCommon.BasePath, "clientSetup.ini"))
        For Each t In tables
            Exec("DELETE FROM " & t)
        Next
    End Sub

    Public Sub Exec(sql As String)
        Using con As New MySql.Data.MySqlClient.MySqlConnection("Server=127.0.0.1;Port=3308;User ID=dorvelix;Password=dorvelix;CharSet=utf8mb4;SslMode=Disabled;AllowUserVariables=true")
            con.Open()
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Rows(sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(sql, "Server=127.0.0.1;Port=3308;User ID=dorvelix;Password=dorvelix;CharSet=utf8mb4;SslMode=Disabled")
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function Scalar(sql As String) As String
        Dim dt = Rows(sql)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0) & "")
    End Function

    ''' <summary>Saves the per-computer setup as the setup window would.</summary>
    Public Sub SaveSetup(saup As String, intfType As String, Optional autoAccept As String = "0", Optional injukInfo As String = "1", Optional jinchal As String = "01")
        modCommon.clientSetupSave("검진 Setup", "사업자", saup)
        modCommon.clientSetupSave("검진 Setup", "자동접수", autoAccept)
        modCommon.clientSetupSave("검진 Setup", "인적정보", injukInfo)
        modCommon.clientSetupSave("검진 Setup", "진료실", jinchal & "0")
        modCommon.clientSetupSave("검진 Setup", "인터페이스컴퓨터이름", Environment.MachineName)
        modCommon.clientSetupSave("검진 Setup", "연동방식", intfType)
        modCommon.clientSetupSave("검진 Setup", "검진업체", "1")
        Assert.True(dorveLix.modExamInterface.examSetupRead(dorveLix.modExamInterface.esR))
    End Sub

    ''' <summary>A business and a room valid today, as the clinic's other programs keep them.</summary>
    Public Sub AddBusinessAndRoom()
        Exec("INSERT INTO clinic.inf_saup (saup_code, saup_name, saup_fymd) VALUES ('01', '본원', '20000101')")
        Exec("INSERT INTO clinic.inf_jinchal (jinchal_code, jinchal_fymd, jinchal_doctor, jinchal_kwamok) VALUES ('01', '20000101', '김의사', '내과')")
    End Sub

    ''' <summary>
    ''' Runs action, which opens windows modally. A timer hands each window once to answer, when given (after
    ''' the tick, as a busy timer does not tick in the windows that answer opens), or else closes it, and
    ''' throws after 20 s, so that a window loop that never ends fails the test. Gives the names of the
    ''' windows seen; the closed ones are disposed, as a dialog is not disposed on closing and the next
    ''' start must make a new window.
    ''' </summary>
    Public Function WithWindows(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String), closed As New List(Of Form), handled As New List(Of Form)
        Dim deadline = Date.Now.AddSeconds(20)
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    If Date.Now > deadline Then Throw New TimeoutException("Windows still running: " & String.Join(", ", seen))
                                    For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If handled.Contains(o) Then Continue For
                                        If Not seen.Contains(o.Name) Then seen.Add(o.Name)
                                        handled.Add(o)
                                        If answer IsNot Nothing Then
                                            o.BeginInvoke(answer, o)
                                        Else
                                            closed.Add(o) : o.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
        End Try
        closed.ForEach(Sub(o) o.Dispose())
        Return seen
    End Function

End Module
