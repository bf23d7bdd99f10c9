' Reads and flags rows of a caller-named jy table. Both reads skip rows with jy_dc '1', so a row
' flagged by UpdateDC drops out of later lookups.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon

Public Class JyRepository

    ''' <summary>
    ''' Both reads use this list, so they request the same columns.
    ''' </summary>
    Private Shared ReadOnly Property JyFields As String
        Get
            Return "jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_Jinchal, jy_ymd, jy_yscode, jy_gu, jy_bcode, jy_hcode, jy_mcode, jy_mcauto"
        End Get
    End Property

    Public Shared Function GetJyRecordFromCode(database As String, jyTbl As String, jrAuto As Long, ysCode As String) As jyRecord
        Return JyData.GetModel(database, jyTbl, JyFields, $"
            AND jy_jrauto = {jrAuto}
            AND jy_yscode = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}'
            AND jy_dc <> '1' ")
    End Function

    ''' <summary>
    ''' Returns the visit's unflagged rows that share jy_mcauto, leaving out rows with the given
    ''' code and rows whose jy_gu is 'M'.
    ''' </summary>
    Public Shared Function GetJyListMcSubCodes(database As String, jyTbl As String, jrAuto As Long, ysCode As String, mcAuto As Integer) _
                                               As List(Of jyRecord)

        Return JyData.GetList(database, jyTbl, JyFields, $"
            AND jy_jrauto = {jrAuto}
            AND jy_yscode <> '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}'
            AND jy_dc <> '1'
            AND jy_gu <> 'M'
            AND jy_mcauto = {mcAuto} ")
    End Function

    ''' <summary>
    ''' Flags one row by jy_auto within the visit, stamping the server time as yyyyMMddHHmmss plus
    ''' the user; a row already flagged keeps its earlier stamp.
    ''' </summary>
    Public Shared Sub UpdateDC(database As String, jyTbl As String, jrAuto As Long, jyAuto As Long, user As String)
        Dim strSql As String = $" 
UPDATE {jyTbl} SET 
  jy_dc = '1'
, jy_dcdate = date_format(now(),'%Y%m%d%H%i%s')
, jy_dcuser = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(user, ""))}' 
WHERE jy_jrauto = {jrAuto} 
AND jy_auto = {jyAuto} 
AND jy_dc <> '1' "
        My_EXECUTE(myCon, strSql, database)
    End Sub


End Class
