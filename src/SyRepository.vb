' Flags every sy row tied to one jy auto number, recording the delete time and user.
Imports pelnodexModCommon.modCommon

Public Class SyRepository

    ''' <summary>
    ''' Rows already flagged are included and get restamped.
    ''' </summary>
    Public Shared Sub UpdateDC(database As String, syTbl As String, jyAuto As Long, user As String)
        Dim strSql As String = $"
UPDATE {syTbl} SET 
  sy_dc = '1'
, sy_deletetime = date_format(now(),'%Y%m%d%H%i%s')
, sy_deleteuser = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(user, ""))}' 
WHERE sy_jyauto = {jyAuto} "
        My_EXECUTE(myCon, strSql, database)
    End Sub

End Class
