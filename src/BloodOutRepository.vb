Imports pelnodexModCommon.modCommon

Public Class BloodOutRepository

    ''' <summary>
    ''' Sets bo_dc to '1' for this visit and code; ymd must equal the 8 characters of bo_key from
    ''' position 21. Rows already marked are skipped.
    ''' </summary>
    Public Shared Sub UpdateDC(jrAuto As Long, ysCode As String, ymd As String)
        Dim strSql As String = $"
UPDATE bloodout SET 
  bo_dc = '1' 
WHERE bo_jrauto = {jrAuto} 
AND bo_yscode = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' 
AND mid(bo_key, 21, 8) = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ymd, ""))}' 
AND bo_dc <> '1' "
        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub


End Class
