''' <summary>
''' Declares the structure records used by the exam interface: examSetupRecord, filled by
''' examSetupRead and read by formSelect, plus examRecord, examJyRecord and four records with
''' abbreviated field names. Each has an Initialize that sets its String fields to an empty string
''' and its numeric fields to 0; a record created with New instead holds Nothing in its strings
''' until Initialize runs. Being structures, they are copied on assignment and when passed ByVal, so
''' changes made to a copy never reach the original.
''' </summary>
Module modExamStructure

    ''' <summary>
    ''' When it succeeds, examSetupRead sets every field here except Kwamok from the '검진 Setup'
    ''' client settings, slicing some out of packed values.
    ''' </summary>
    Public Structure examSetupRecord
        ''' <summary>
        ''' Must give a Val of at least 1, or examSetupRead reports failure and Main falls back to
        ''' the setup dialog.
        ''' </summary>
        Public Saup As String
        Public autoAccept As String
        Public injukInfo As String
        ''' <summary>
        ''' Holds the first two characters of the stored 진료실 value; jinchalCheck holds its third.
        ''' </summary>
        Public Jinchal As String
        Public jinchalCheck As String
        ''' <summary>
        ''' Both come from one stored value: the flag is its first character and Chamgo is the
        ''' trimmed remainder; sayuCheck and Sayu split the same way.
        ''' </summary>
        Public chamgoCheck As String
        Public Chamgo As String
        Public sayuCheck As String
        Public Sayu As String
        Public intfComputer As String
        ''' <summary>
        ''' After examSetupRead, either the trimmed value is '1' or the field is '0'; '1' makes
        ''' formSelect open frmExamInterfaceType2, and anything else opens frmExamInterface.
        ''' </summary>
        Public intfType As String
        ''' <summary>
        ''' Defaults to '1' when the stored value is blank.
        ''' </summary>
        Public intfSite As String
        Public Kwamok As String
        Public JD As String
        ''' <summary>
        ''' examSetupRead does not call this; it builds the record with New, so its strings start as
        ''' Nothing instead.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            autoAccept = ""
            injukInfo = ""
            Jinchal = ""
            jinchalCheck = ""
            chamgoCheck = ""
            Chamgo = ""
            sayuCheck = ""
            Sayu = ""
            intfComputer = ""
            intfType = ""
            intfSite = ""
            Kwamok = ""
            JD = ""
        End Sub

    End Structure

    ''' <summary>
    ''' Chong, Bon, Chung, Bigup, Gyobu and Gigan are Doubles; Chongto is a String here but a Double
    ''' in examJyRecord, so copying it across needs a conversion.
    ''' </summary>
    Public Structure examRecord
        Public Saup As String
        Public Chart As String
        Public Suname As String
        Public Jumin As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Kwamok As String
        Public Chojae As String
        Public Yewe As String
        Public Time As String
        Public JY As String
        Public Gongje As String
        Public Gongsang As String
        Public Toyak As String
        Public Chong As Double
        Public Bon As Double
        Public Chung As Double
        Public Bigup As Double
        Public Gyobu As Double
        Public Chongto As String
        Public Gigan As Double
        Public Sex As String
        Public Age As String
        Public Simsa As String
        Public Gongdong As String
        Public CalText As String
        Public DC As String
        Public vCode As String
        Public Np As String
        Public disNumber As String
        Public BirthDay As String
        ''' <summary>
        ''' Only the six Doubles get 0; Chongto, being a String, gets an empty string.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            Chart = ""
            Suname = ""
            Jumin = ""
            Weibgu = ""
            Yuhyung = ""
            Jinchal = ""
            Kwamok = ""
            Chojae = ""
            Yewe = ""
            Time = ""
            JY = ""
            Gongje = ""
            Gongsang = ""
            Toyak = ""
            Chong = 0
            Bon = 0
            Chung = 0
            Bigup = 0
            Gyobu = 0
            Chongto = ""
            Gigan = 0
            Sex = ""
            Age = ""
            Simsa = ""
            Gongdong = ""
            CalText = ""
            DC = ""
            vCode = ""
            Np = ""
            disNumber = ""
            BirthDay = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Seven fields, Danga through Kumak, are Doubles and start at 0 after Initialize; every other
    ''' field is a String.
    ''' </summary>
    Public Structure examJyRecord
        Public Saup As String
        Public Chart As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Kwamok As String
        Public ysCode As String
        Public Myung As String
        Public Gu As String
        Public Wecode As String
        Public HCode As String
        Public MCode As String
        Public Danga As Double
        Public Jumsu As Double
        Public Ilto As Double
        Public Haesu As Double
        Public Chongto As Double
        Public hToyak As Double
        Public Kumak As Double
        Public bCode As String
        Public jCode As String
        Public Send As String
        Public dpGubun As String
        Public dpCode As String
        Public SutakKiho As String
        ''' <summary>
        ''' delFlg is also a String in pinInfRecord and pslInfRecord.
        ''' </summary>
        Public delFlg As String
        Public Sub Initialize()
            Saup = ""
            Chart = ""
            Weibgu = ""
            Yuhyung = ""
            Jinchal = ""
            Kwamok = ""
            ysCode = ""
            Myung = ""
            Gu = ""
            Wecode = ""
            HCode = ""
            MCode = ""
            Danga = 0
            Jumsu = 0
            Ilto = 0
            Haesu = 0
            Chongto = 0
            hToyak = 0
            Kumak = 0
            bCode = ""
            jCode = ""
            Send = ""
            dpGubun = ""
            dpCode = ""
            SutakKiho = ""
            delFlg = ""
        End Sub
    End Structure


    ''' <summary>
    ''' exmNum is its only numeric field; all the rest are Strings except the nested pslR.
    ''' </summary>
    Public Structure pinInfRecord
        Public acpDte As String
        Public exmNum As Double
        Public ocmNum As String
        Public patNam As String
        Public resNum As String
        Public zipCod As String
        Public dtlAdr As String
        Public phnNum As String
        Public acpTim As String
        Public mdcTyp As String
        Public refCmd As String
        Public emlAdr As String
        Public hpnNum As String
        Public insCod As String
        Public assCod As String
        Public insNum As String
        Public pasNam As String
        Public pasRes As String
        Public relTyp As String
        Public adpDte As String
        Public expDte As String
        Public entNam As String
        Public updDtm As String
        Public uidCod As String
        Public chkDte As String
        Public tranFlg As String
        Public tranDtm As String
        Public delFlg As String
        Public jinCod As String
        ''' <summary>
        ''' Initialize below does not touch this nested record, so call pslR.Initialize as well;
        ''' being a structure field, it is part of this record's value and is copied with it.
        ''' </summary>
        Public pslR As pslInfRecord
        Public Sub Initialize()
            acpDte = ""
            exmNum = 0
            ocmNum = ""
            patNam = ""
            resNum = ""
            zipCod = ""
            dtlAdr = ""
            phnNum = ""
            acpTim = ""
            mdcTyp = ""
            refCmd = ""
            emlAdr = ""
            hpnNum = ""
            insCod = ""
            assCod = ""
            insNum = ""
            pasNam = ""
            pasRes = ""
            relTyp = ""
            adpDte = ""
            expDte = ""
            entNam = ""
            updDtm = ""
            uidCod = ""
            chkDte = ""
            tranFlg = ""
            tranDtm = ""
            delFlg = ""
            jinCod = ""
        End Sub
    End Structure

    ''' <summary>
    ''' exmNum, odrNum and tranAuto are Doubles; odrQty, odrTms and odrDay stay Strings, so
    ''' arithmetic on them needs a conversion first.
    ''' </summary>
    Public Structure pslInfRecord
        Public acpDte As String
        Public exmNum As Double
        Public odrNum As Double
        Public odrCod As String
        Public odrQty As String
        Public odrTms As String
        Public odrDay As String
        Public spcRem As String
        Public chkDte As String
        Public acpDtm As String
        Public gumCod As String
        Public ocmNum As String
        Public delFlg As String
        ''' <summary>
        ''' ocsOdrNum is a String while odrNum is a Double, so comparing the two needs a conversion.
        ''' </summary>
        Public ocsOdrNum As String
        Public tranFlg As String
        Public tranDtm As String
        Public tranAuto As Double
        Public Sub Initialize()
            acpDte = ""
            exmNum = 0
            odrNum = 0
            odrCod = ""
            odrQty = ""
            odrTms = ""
            odrDay = ""
            spcRem = ""
            chkDte = ""
            acpDtm = ""
            gumCod = ""
            ocmNum = ""
            delFlg = ""
            ocsOdrNum = ""
            tranFlg = ""
            tranDtm = ""
            tranAuto = 0
        End Sub

    End Structure

    ''' <summary>
    ''' acpDte, exmNum and ocmNum have the same names and types as in pinInfRecord and pslInfRecord,
    ''' so they copy across without conversion.
    ''' </summary>
    Public Structure prsInfRecord
        Public acpDte As String
        Public exmNum As Double
        Public ocmNum As String
        ''' <summary>
        ''' labCod and labSubCod are Strings both here and in codRecord.
        ''' </summary>
        Public labCod As String
        Public labSubCod As String
        Public mzhMnt As String
        Public acpCod As String
        Public acpNum As String
        Public spmCod As String
        Public chkDte As String
        Public tranFlg As String
        Public tranDtm As String
        Public Sub Initialize()
            acpDte = ""
            exmNum = 0
            ocmNum = ""
            labCod = ""
            labSubCod = ""
            mzhMnt = ""
            acpCod = ""
            acpNum = ""
            spmCod = ""
            chkDte = ""
            tranFlg = ""
            tranDtm = ""
        End Sub
    End Structure

    ' Edi Code record ---------------------------------------------------------------------
    ''' <summary>
    ''' labSeq is the only Integer field, and Initialize resets it to 0.
    ''' </summary>
    Public Structure codRecord
        Public codFlg As String
        Public labCod As String
        Public labSeq As Integer
        Public labSubCod As String
        Public eleCod As String
        Public exmCod As String
        Public codGub As String
        Public Nam As String
        Public subCodNam As String
        Public Savedd As String
        Public Sub Initialize()
            codFlg = ""
            labCod = ""
            labSeq = 0
            labSubCod = ""
            eleCod = ""
            exmCod = ""
            codGub = ""
            Nam = ""
            subCodNam = ""
            Savedd = ""
        End Sub
    End Structure


End Module
