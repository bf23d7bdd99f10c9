Imports pelnodexModCommon.modCommon

Public Class BReportRepository

    ''' <summary>
    ''' Sets bre_dc to '1' only for rows matching visit, code and exact bre_ymd that are not already
    ''' marked.
    ''' </summary>
    Public Shared Sub UpdateDC(jrAuto As Long, ysCode As String, ymd As String)
        Dim strSql As String = $"
UPDATE breport SET 
  bre_dc = '1' 
WHERE bre_jrauto ={jrAuto} 
AND bre_yscode = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' 
AND bre_ymd = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ymd, ""))}' 
AND bre_dc <> '1' "
        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub


End Class
