' Stand-in for the maker's shared library pelnodexModComRecord, which can't be had: the record types
' the program fills and passes on, with only the fields its files use.
Namespace pelnodexModComRecord

    Public Module modComRecord

        ''' <summary>The clinic-wide settings that DbConLoad loads (WSREC).</summary>
        Public Structure wsRecord
            Public DBDir As String
            Public JinryoDir As String
            Public SanjaeYn As Boolean
            Public Setup183 As String
            Public Setup237 As String
            Public Setup19 As String
            Public Setup102 As String
            Public Jaboyn As Boolean
        End Structure

        ''' <summary>The settings of one business (WKSREC(business)).</summary>
        Public Structure wksRecord
            Public kSetup10 As String
        End Structure

        ''' <summary>A support-room reception group (gd01 … gd09).</summary>
        Public Structure gdRecord
            Public Auto As Long
            Public jrAuto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Time, Ymd, Gubun, sebuGubun As String
            Public Chk, jupChk, okChk, erChk, spChk, snChk, teChk, jinryoChk As String
            Public Jupymd, jupTime, Cymd, cTime As String
            Public Suname, Jumin, Sex, Nai, bsCode, Chamgo As String
            Public Username, jUsername, cUsername As String
            Public Etc1, Etc2, Etc3, Etc4, Etc5, Etc6, Etc7, Etc8, Etc9, Etc10 As String
            Public Dc As String
        End Structure

        ''' <summary>An order sent to a support room (chYYYYMM).</summary>
        Public Structure chRecord
            Public Auto, gdAuto As Long
            Public jrAuto, jyAuto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
            Public Gubun, SebuGubun, JupYmd As String
            Public Dup1, Dup As Integer
            Public ysCode, Chk, Myung As String
            Public Ilto, Haesu, Chongto As Double
            Public Gumymd, subCode, subMyung, sutakChk, Jungsang, Values, mCodeGubun, SaveChk, Yongbup, Chamgo, Username As String
            Public DC As String
            Public orderDay As String
            Public orderChongto As Double
            Public oIlto, oHaesu, oChongto, oSutak As Double
            Public oYongbup As String
        End Structure

        ''' <summary>An item (ys) or bundle (mc) code as an order needs it.</summary>
        Public Structure wysRecord
            Public Code, korMyung, Yewe, hCode, mCode, buCode, Wys2, Sutakgu, Yoyangno As String
            Public Danga As Double
            Public Ilto As String
            Public Yakgu As String
        End Structure

    End Module

End Namespace
