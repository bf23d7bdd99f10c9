' Flags rows of a caller-named table that match one code and a key prefix by setting la_dc to '1'.
Imports pelnodexModCommon.modCommon

Public Class LaRepository

    ''' <summary>
    ''' The key is matched as a prefix, so a laKey of 'AB' also matches 'ABC'.
    ''' </summary>
    Public Shared Sub UpdateDC(laTbl As String, laKey As String, ysCode As String)
        Dim strSql As String = $" 
UPDATE {laTbl} set 
  la_dc = '1' 
WHERE la_key LIKE '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(laKey, ""))}%' 
AND la_yscode = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' 
AND la_dc <> '1' "
        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub


End Class
