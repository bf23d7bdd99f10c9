' Stand-in for the maker's shared library pelnodexModCommon, which can't be had: the database access,
' settings, resident-number encryption and helpers the program calls, written from its callers, on
' MariaDB through MySql.Data.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient
Imports pelnodexModComRecord.modComRecord
Imports pelnodexCalculateStructure.clsCalculateStructure

Namespace pelnodexModCommon

    Public Module modCommon

        Public myCon As MySqlConnection
        Public WSREC As wsRecord
        Public WKSREC(99) As wksRecord
        Public COMNAME As String = ""
        Public BasePath As String = ""

        ''' <summary>When a test sets it, Msg hands the message to it instead of showing a box.</summary>
        Public MsgAnswer As Func(Of String, MessageBoxButtons, DialogResult)

        Private encKey As String = ""

        ''' <summary>
        ''' Reads dorveLix.ini beside the program (section [DB]: Server, Port, User, Password, Database,
        ''' JinryoDir), opens myCon and loads WSREC and WKSREC from the main database.
        ''' </summary>
        Public Function DbConLoad(Optional showMessage As Boolean = True) As Boolean
            Try
                Dim ini = ReadIni(Path.Combine(BasePath, "dorveLix.ini"))
                Dim cs As New MySqlConnectionStringBuilder With {
                    .Server = IniValue(ini, "DB", "Server"), .Port = CUInt(Val(IniValue(ini, "DB", "Port"))),
                    .UserID = IniValue(ini, "DB", "User"), .Password = IniValue(ini, "DB", "Password"),
                    .Database = IniValue(ini, "DB", "Database"), .CharacterSet = "utf8mb4", .SslMode = MySqlSslMode.Disabled,
                    .AllowUserVariables = True, .ConvertZeroDateTime = True}
                myCon = New MySqlConnection(cs.ConnectionString)
                myCon.Open()
                WSREC = New wsRecord With {.DBDir = cs.Database, .JinryoDir = IniValue(ini, "DB", "JinryoDir")}
                For Each r As DataRow In My_SELECT(myCon, "SELECT setup_key, setup_value FROM inf_setup", WSREC.DBDir).Rows
                    Dim v As String = Trim(r("setup_value") & "")
                    Select Case LCase(r("setup_key") & "")
                        Case "sanjaeyn" : WSREC.SanjaeYn = (UCase(v) = "Y" OrElse v = "1")
                        Case "jaboyn" : WSREC.Jaboyn = (UCase(v) = "Y" OrElse v = "1")
                        Case "setup183" : WSREC.Setup183 = v
                        Case "setup237" : WSREC.Setup237 = v
                        Case "setup19" : WSREC.Setup19 = v
                        Case "setup102" : WSREC.Setup102 = v
                        Case "enckey" : encKey = v
                    End Select
                Next
                For i As Integer = 0 To WKSREC.Length - 1
                    WKSREC(i) = New wksRecord With {.kSetup10 = ""}
                Next
                For Each r As DataRow In My_SELECT(myCon, "SELECT saup_code, saup_ksetup10 FROM inf_saup", WSREC.DBDir).Rows
                    Dim i As Integer = CInt(Val(r("saup_code") & ""))
                    If i >= 0 AndAlso i < WKSREC.Length Then WKSREC(i).kSetup10 = Trim(r("saup_ksetup10") & "")
                Next
                Return True
            Catch ex As Exception
                If showMessage Then Msg("데이터베이스에 연결할 수 없습니다." & vbCrLf & ex.Message, MessageBoxButtons.OK, 1, "")
                Return False
            End Try
        End Function

        Public Sub ComNameSeek()
            COMNAME = Environment.MachineName
        End Sub

        ''' <summary>Runs the SQL in that database; an empty table, never Nothing, on an error.</summary>
        Public Function My_SELECT(con As MySqlConnection, sql As String, database As String) As DataTable
            Dim dt As New DataTable
            Try
                UseDatabase(con, database)
                Using da As New MySqlDataAdapter(sql, con)
                    da.Fill(dt)
                End Using
            Catch ex As Exception
                LogError(ex, sql)
            End Try
            Return dt
        End Function

        ''' <summary>Runs the SQL (one or several statements) in that database; the new AUTO_INCREMENT id comes back through lastInsertId.</summary>
        Public Function My_EXECUTE(con As MySqlConnection, sql As String, database As String, Optional ByRef lastInsertId As Long = 0) As Boolean
            Try
                UseDatabase(con, database)
                Using cmd As New MySqlCommand(sql, con)
                    cmd.ExecuteNonQuery()
                    lastInsertId = cmd.LastInsertedId
                End Using
                Return True
            Catch ex As Exception
                LogError(ex, sql)
                Return False
            End Try
        End Function

        ''' <summary>Runs SQL whose values are the parameters @p0, @p1 … ; gives the new AUTO_INCREMENT id.</summary>
        Friend Function ExecParams(sql As String, database As String, ParamArray values() As Object) As Long
            UseDatabase(myCon, database)
            Using cmd As New MySqlCommand(sql, myCon)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
                Return cmd.LastInsertedId
            End Using
        End Function

        Friend Function SelectParams(sql As String, database As String, ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            UseDatabase(myCon, database)
            Using cmd As New MySqlCommand(sql, myCon)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        Private Sub UseDatabase(con As MySqlConnection, database As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If database <> "" AndAlso Not String.Equals(con.Database, database, StringComparison.OrdinalIgnoreCase) Then con.ChangeDatabase(database)
        End Sub

        Private Sub LogError(ex As Exception, sql As String)
            Console.Error.WriteLine("SQL error: " & ex.Message & vbLf & sql)
        End Sub

        Public Sub TableCreate(con As MySqlConnection, tables As List(Of pelnodexVarSetup.clsVarSetup.CreateTableRecord))
            For Each t In tables
                TableCreate(con, t.Template, t.Database, t.TableName)
            Next
        End Sub

        ''' <summary>
        ''' Makes a missing table from its template in the same database: tpl_ and the table's letters for
        ''' "jinryo" and "support" (jr202612 from tpl_jr), tpl_history for "history", tpl_ and the whole name for "".
        ''' </summary>
        Public Sub TableCreate(con As MySqlConnection, template As String, database As String, table As String)
            If TableExists(database, table) Then Exit Sub
            Dim tpl As String
            Select Case template
                Case "" : tpl = table
                Case "history" : tpl = "history"
                Case Else : tpl = New String(table.TakeWhile(Function(ch) Char.IsLetter(ch)).ToArray())
            End Select
            My_EXECUTE(con, "CREATE TABLE IF NOT EXISTS `" & table.Replace("`", "") & "` LIKE `tpl_" & tpl.Replace("`", "") & "`", database)
        End Sub

        Public Function TableExists(database As String, table As String) As Boolean
            Return SelectParams("SELECT 1 FROM information_schema.tables WHERE table_schema = @p0 AND table_name = @p1", database, database, LCase(table)).Rows.Count > 0
        End Function

        Public Function ServerTimeSeek() As String
            Return My_SELECT(myCon, "SELECT DATE_FORMAT(NOW(),'%Y%m%d%H%i%s') AS t", WSREC.DBDir).Rows(0)("t") & ""
        End Function

        ''' <summary>The SQL expression that stores a resident number encrypted (AES, the key in inf_setup).</summary>
        Public Function Encryptsql(value As String) As String
            Return "AES_ENCRYPT('" & MySqlHelper.EscapeString(value & "") & "', '" & MySqlHelper.EscapeString(encKey) & "')"
        End Function

        ''' <summary>The select item that reads an encrypted column back as plain text; a plain row stays as it is.</summary>
        Public Function Decryptsql(column As String, aliasName As String) As String
            Return "COALESCE(CAST(AES_DECRYPT(" & column & ", '" & MySqlHelper.EscapeString(encKey) & "') AS CHAR), CAST(" & column & " AS CHAR)) AS " & aliasName
        End Function

        ''' <summary>The plain number of a value read through Decryptsql, of any encryption type the store holds.</summary>
        Public Function DecryptValue(value As String, encType As String) As String
            Return Trim(value)
        End Function

        Private Function SetupFile() As String
            Return Path.Combine(BasePath, "clientSetup.ini")
        End Function

        ''' <summary>A value of this computer's setup file; "" when it is missing.</summary>
        Public Function clientSetupRead(section As String, key As String) As String
            Return IniValue(ReadIni(SetupFile()), section, key)
        End Function

        Public Sub clientSetupSave(section As String, key As String, value As String)
            Dim ini = ReadIni(SetupFile())
            If Not ini.ContainsKey(section) Then ini(section) = New Dictionary(Of String, String)
            ini(section)(key) = value & ""
            Dim sb As New StringBuilder
            For Each s In ini
                sb.AppendLine("[" & s.Key & "]")
                For Each kv In s.Value
                    sb.AppendLine(kv.Key & "=" & kv.Value)
                Next
            Next
            File.WriteAllText(SetupFile(), sb.ToString(), Encoding.UTF8)
        End Sub

        Private Function ReadIni(fileName As String) As Dictionary(Of String, Dictionary(Of String, String))
            Dim ini As New Dictionary(Of String, Dictionary(Of String, String))
            Dim section As String = ""
            If Not File.Exists(fileName) Then Return ini
            For Each line In File.ReadAllLines(fileName, Encoding.UTF8)
                Dim l As String = line.Trim()
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    section = l.Substring(1, l.Length - 2)
                    If Not ini.ContainsKey(section) Then ini(section) = New Dictionary(Of String, String)
                ElseIf l.Contains("=") AndAlso ini.ContainsKey(section) Then
                    ini(section)(l.Substring(0, l.IndexOf("=")).Trim()) = l.Substring(l.IndexOf("=") + 1)
                End If
            Next
            Return ini
        End Function

        Private Function IniValue(ini As Dictionary(Of String, Dictionary(Of String, String)), section As String, key As String) As String
            If ini.ContainsKey(section) AndAlso ini(section).ContainsKey(key) Then Return ini(section)(key)
            Return ""
        End Function

        ''' <summary>A message box: kind 1 a notice, 2 a question.</summary>
        Public Function Msg(text As String, buttons As MessageBoxButtons, kind As Integer, caption As String) As DialogResult
            If MsgAnswer IsNot Nothing Then Return MsgAnswer(text, buttons)
            Return MessageBox.Show(text, caption, buttons, If(kind = 2, MessageBoxIcon.Question, MessageBoxIcon.Information))
        End Function

        Public Sub DoEvents(milliseconds As Integer)
            Application.DoEvents()
            Threading.Thread.Sleep(milliseconds \ 10)
        End Sub

        ''' <summary>yyyyMMddHHmmss, yyyyMMdd, HHmmss or HHmm as a Date; the default for empty or bad text.</summary>
        Public Function getDate(value As String, defaultValue As Date) As Date
            Dim d As Date
            If Date.TryParseExact(Trim(value & ""), {"yyyyMMddHHmmss", "yyyyMMdd", "HHmmss", "HHmm"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return defaultValue
        End Function

        Public Function sFormat(value As String, fmt As String) As String
            Return Format(Val(value), fmt)
        End Function

        ''' <summary>Typed code text as the code tables hold it: trimmed and in capitals.</summary>
        Public Function NumFormat(value As String) As String
            Return UCase(Trim(value))
        End Function

        ''' <summary>"M" or "F" from the 7th digit of the resident number.</summary>
        Public Function sexSeek(jumin As String) As String
            Dim digit As String = Mid(Replace(jumin & "", "-", ""), 7, 1)
            If digit = "" Then Return ""
            Return If(Val(digit) Mod 2 = 1, "M", "F")
        End Function

        ''' <summary>The room's name on that date; its department comes back through kwamok.</summary>
        Public Function jinchalMyungSeek(jinchal As String, ymd As String, ByRef kwamok As String) As String
            kwamok = ""
            Dim dt = SelectParams("SELECT jinchal_doctor, jinchal_kwamok FROM inf_jinchal WHERE jinchal_code = @p0 AND jinchal_fymd <= @p1 AND (jinchal_lymd = '' OR jinchal_lymd >= @p1) ORDER BY jinchal_fymd DESC", WSREC.DBDir, jinchal & "", ymd)
            If dt.Rows.Count = 0 Then Return ""
            kwamok = dt.Rows(0)("jinchal_kwamok") & ""
            Return dt.Rows(0)("jinchal_doctor") & ""
        End Function

        Public Function get_SelectedValue(cmb As ComboBox, column As Integer) As String
            Return csCombo.SelectedValue(cmb, column)
        End Function

        Public Sub set_SelectedValue(cmb As ComboBox, column As Integer, value As String)
            csCombo.SelectedValue(cmb, column) = value
        End Sub

    End Module

    ''' <summary>Combo boxes whose items carry a text and a value.</summary>
    Public Class csCombo

        Public Shared Sub ItemsAdd(cmb As ComboBox, text As String, value As String)
            cmb.Items.Add(New DevComponents.Editors.ComboItem(text, value))
        End Sub

        Public Shared Property SelectedValue(cmb As ComboBox, column As Integer) As String
            Get
                Dim item = TryCast(cmb.SelectedItem, DevComponents.Editors.ComboItem)
                Return If(item Is Nothing, "", item.Value & "")
            End Get
            Set(value As String)
                For Each item As Object In cmb.Items
                    If TypeOf item Is DevComponents.Editors.ComboItem AndAlso CType(item, DevComponents.Editors.ComboItem).Value & "" = value Then
                        cmb.SelectedItem = item
                        Exit Property
                    End If
                Next
                cmb.SelectedIndex = -1
            End Set
        End Property

        ''' <summary>The businesses valid on baseDate, "01 name" with the value "01".</summary>
        Public Shared Sub ComboSet_Saup(cmb As ComboBox, baseDate As String, b1 As Boolean, b2 As Boolean, b3 As Boolean)
            cmb.Items.Clear()
            For Each r As DataRow In SelectParams("SELECT saup_code, saup_name FROM inf_saup WHERE saup_fymd <= @p0 AND (saup_lymd = '' OR saup_lymd >= @p0) ORDER BY saup_code", WSREC.DBDir, baseDate).Rows
                ItemsAdd(cmb, r("saup_code") & " " & r("saup_name"), r("saup_code") & "")
            Next
        End Sub

        ''' <summary>The treatment rooms valid on baseDate, "01 doctor" with the value "01".</summary>
        Public Shared Sub ComboSet_Doctor(cmb As ComboBox, baseDate As String, b1 As Boolean, b2 As Boolean, b3 As Boolean)
            cmb.Items.Clear()
            For Each r As DataRow In SelectParams("SELECT jinchal_code, jinchal_doctor FROM inf_jinchal WHERE jinchal_fymd <= @p0 AND (jinchal_lymd = '' OR jinchal_lymd >= @p0) ORDER BY jinchal_code", WSREC.DBDir, baseDate).Rows
                ItemsAdd(cmb, r("jinchal_code") & " " & r("jinchal_doctor"), r("jinchal_code") & "")
            Next
        End Sub

    End Class

    Public Enum SaveLogKind
        Insert
        Update
        Delete
    End Enum

    ''' <summary>Order lines (jyYYYYMM) as records.</summary>
    Public Class JyData

        Public Shared Function GetModel(database As String, table As String, fields As String, where As String) As jyRecord
            Dim list = GetList(database, table, fields, where)
            Return If(list.Count > 0, list(0), New jyRecord With {.Saup = "", .Weibgu = "", .Chart = "", .Yuhyung = "", .Jinchal = "", .Ymd = "", .ysCode = "", .Gu = "", .bCode = "", .hCode = "", .mCode = ""})
        End Function

        Public Shared Function GetList(database As String, table As String, fields As String, where As String) As List(Of jyRecord)
            Dim list As New List(Of jyRecord)
            For Each r As DataRow In My_SELECT(myCon, "SELECT " & fields & " FROM " & table & " WHERE 1=1 " & where, database).Rows
                Dim f = Function(c As String) If(r.Table.Columns.Contains(c), Trim(r(c) & ""), "")
                list.Add(New jyRecord With {.Auto = CLng(Val(f("jy_auto"))), .jrAuto = CLng(Val(f("jy_jrauto"))), .Saup = f("jy_saup"),
                    .Weibgu = f("jy_weibgu"), .Chart = f("jy_chart"), .Yuhyung = f("jy_yuhyung"), .Jinchal = f("jy_jinchal"), .Ymd = f("jy_ymd"),
                    .ysCode = f("jy_yscode"), .Gu = f("jy_gu"), .bCode = f("jy_bcode"), .hCode = f("jy_hcode"), .mCode = f("jy_mcode"),
                    .mcAuto = CInt(Val(f("jy_mcauto")))})
            Next
            Return list
        End Function

    End Class

    ''' <summary>A bundle's content row (mce).</summary>
    Public Class MceModel
        Public code, index, yscode, gupyeo As String
    End Class

    Public Class MceData

        Public Shared Function GetList(fields As String, where As String, flag As Boolean) As List(Of MceModel)
            Dim list As New List(Of MceModel)
            For Each r As DataRow In My_SELECT(myCon, "SELECT " & fields & " FROM mce WHERE 1=1 " & where, WSREC.DBDir).Rows
                Dim f = Function(c As String) If(r.Table.Columns.Contains(c), Trim(r(c) & ""), "")
                list.Add(New MceModel With {.code = f("mce_code"), .index = f("mce_index"), .yscode = f("mce_yscode"), .gupyeo = f("mce_gupyeo")})
            Next
            Return list
        End Function

    End Class

    ''' <summary>Writes a log row (table savelog) for each row of a table that the filter selects.</summary>
    Friend Module SaveLogWriter
        Friend Sub Write(table As String, keyColumn As String, kind As SaveLogKind, user As String, program As String, where As String)
            For Each r As DataRow In My_SELECT(myCon, "SELECT " & keyColumn & " FROM " & table & " WHERE 1=1 " & where, WSREC.DBDir).Rows
                ExecParams("INSERT INTO savelog (sl_table, sl_key, sl_kind, sl_user, sl_program, sl_time) VALUES (@p0, @p1, @p2, @p3, @p4, DATE_FORMAT(NOW(),'%Y%m%d%H%i%s'))",
                           WSREC.DBDir, table, r(0) & "", kind.ToString(), user & "", program & "")
            Next
        End Sub
    End Module

    Public Class BhData
        Public Shared Sub SaveLog(kind As SaveLogKind, user As String, program As String, where As String)
            SaveLogWriter.Write("bh", "bh_auto", kind, user, program, where)
        End Sub
    End Class

    Public Class WjData
        Public Shared Sub SaveLog(kind As SaveLogKind, user As String, program As String, where As String)
            SaveLogWriter.Write("wj", "wj_chart", kind, user, program, where)
        End Sub
    End Class

    ''' <summary>The patients' treatment status (table pstatus).</summary>
    Public Class PStatusData
        Public Shared Sub CancelCompletion(user As String, chart As String)
            ExecParams("UPDATE pstatus SET ps_complete = '0', ps_user = @p0, ps_time = DATE_FORMAT(NOW(),'%Y%m%d%H%i%s') WHERE ps_chart = @p1 AND ps_complete = '1'", WSREC.DBDir, user & "", chart & "")
        End Sub
    End Class

End Namespace
