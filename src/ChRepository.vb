' Flags a visit's rows for one code in a caller-named table by setting ch_dc to '1'.
Imports pelnodexModCommon.modCommon

Public Class ChRepository

    ''' <summary>
    ''' Rows already flagged are skipped.
    ''' </summary>
    Public Shared Sub UpdateDC(chTbl As String, jrAuto As Long, ysCode As String)
        Dim strSql As String = $"
UPDATE {chTbl} SET 
ch_dc = '1' 
WHERE ch_jrauto = {jrAuto} 
AND ch_yscode = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' 
AND ch_dc <>'1' "
        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub


End Class
