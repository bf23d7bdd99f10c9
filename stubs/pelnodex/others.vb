' Stand-in for the maker's shared libraries pelnodexModComSpread, pelnodexVarSetup, pelnodexCalculateStructure
' and pelnodexEMRJiwon, which can't be had: only the members the program calls.
Namespace pelnodexModComSpread

    Public Module modComSpread

        ''' <summary>Gives every spread grid on the form the arrow cursor.</summary>
        Public Sub SpreadSetCursor(frm As Control)
            For Each c As Control In frm.Controls
                If TypeOf c Is FarPoint.Win.Spread.FpSpread Then c.Cursor = Cursors.Default
                SpreadSetCursor(c)
            Next
        End Sub

    End Module

End Namespace

Namespace pelnodexVarSetup

    Public Class clsVarSetup

        ''' <summary>A table that TableCreate makes from a template when it is missing.</summary>
        Public Class CreateTableRecord
            Public Database, TableName, Template As String

            Public Sub New(database As String, tableName As String, template As String)
                Me.Database = database
                Me.TableName = tableName
                Me.Template = template
            End Sub
        End Class

    End Class

End Namespace

Namespace pelnodexCalculateStructure

    Public Class clsCalculateStructure

        ''' <summary>An order line (jyYYYYMM).</summary>
        Public Class jyRecord
            Public Auto As Long
            Public jrAuto As Long
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
            Public ysCode, Gu, bCode, hCode, mCode As String
            Public mcAuto As Integer
        End Class

    End Class

End Namespace

Namespace pelnodexEMRJiwon

    ''' <summary>
    ''' Stand-in for the radiology reception and its PACS server, which can't be had: a cancellation is only
    ''' recorded in the table pacscancel.
    ''' </summary>
    Public Class FrmBangJupsu
        Inherits Form

        Public Shared Sub PacsCancel(chTable As String, saup As String, chart As String, ymd As String, sebuGubun As String, jrAuto As Integer, chAutos As String())
            Dim db As String = pelnodexModCommon.WSREC.DBDir
            For Each chAuto As String In chAutos
                pelnodexModCommon.ExecParams("INSERT INTO pacscancel (pc_chtable, pc_saup, pc_chart, pc_ymd, pc_sebugubun, pc_jrauto, pc_chauto, pc_time) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, DATE_FORMAT(NOW(),'%Y%m%d%H%i%s'))", db,
                                         chTable, saup, chart, ymd, sebuGubun, jrAuto, Val(chAuto))
            Next
        End Sub

    End Class

End Namespace
