' Lists mce_yscode values for a code under the index that GetMceIndex picks, both through
' MceData.GetList.
Imports pelnodexModCommon.MceData

Public Class MceRepository

    ''' <summary>
    ''' Any 'C' row for the code wins; otherwise the result is 'A', even when the code has no rows
    ''' at all.
    ''' </summary>
    Public Shared Function GetMceIndex(ysCode As String) As String
        Dim cRows = GetList("1", $"AND mce_code= '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' AND mce_index = 'C'", False)
        If cRows.Count > 0 Then Return "C"
        Return "A"
    End Function

    Public Shared Function GetYsCodes(ysCode As String) As List(Of String)
        Dim list = GetList("mce_yscode", $"AND mce_code= '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(ysCode, ""))}' AND mce_index = '{GetMceIndex(ysCode)}' ", False)
        Return list.Select(Function(x) x.yscode).ToList
    End Function

End Class
