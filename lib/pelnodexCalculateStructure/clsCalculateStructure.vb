Namespace pelnodexCalculateStructure

    ''' <summary>
    ''' Record Structures carried between the statistics forms and the calculator. Strings are
    ''' codes and yyyymmdd dates; amounts are Double.
    ''' </summary>
    Public Class clsCalculateStructure

        ''' <summary>One visit (jr_* row).</summary>
        Public Structure jrRecord
            ''' <summary>
            ''' Every field is a plain public value; a jrRecord made with New has Nothing in each
            ''' String field and 0 in each number until Initialize is called.
            ''' </summary>
            Public Auto As Double
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Jinchal As String
            ''' <summary>
            ''' As an eight-digit yyyymmdd string, two Ymd values compare in date order under an
            ''' ordinal string comparison, but only while both keep all eight digits.
            ''' </summary>
            Public Ymd As String
            Public Chojae As String
            Public Yewe As String
            Public Time As String
            Public Gongsang As String
            Public Suname As String
            Public Jumin As String
            Public Sex As String
            Public Age As Integer
            Public SaupKiho As String
            Public Jungno As String
            Public Piboname As String
            Public Jongbl As String
            Public Kwamok As String
            Public Etc15 As String
            Public Jr13 As String
            Public notInfectSupervision As String
            Public Toyak As Integer

            ''' <summary>
            ''' Sets every String to "" and every number to 0 rather than Nothing, so String methods
            ''' can be called on the fields without a Nothing check. It is called by
            ''' calculateDateRecord.Initialize. Because jrRecord is a structure, it clears only the
            ''' instance it is called on: calling it on a copy, such as a value returned by a
            ''' function or property, leaves the stored record unchanged.
            ''' </summary>
            Public Sub Initialize()
                Auto = 0
                Saup = "" : Weibgu = "" : Chart = "" : Yuhyung = "" : Jinchal = "" : Ymd = ""
                Chojae = "" : Yewe = "" : Time = "" : Gongsang = "" : Suname = "" : Jumin = ""
                Sex = "" : Age = 0 : SaupKiho = "" : Jungno = "" : Piboname = "" : Jongbl = ""
                Kwamok = "" : Etc15 = "" : Jr13 = "" : notInfectSupervision = "" : Toyak = 0
            End Sub
        End Structure

        ''' <summary>One order line (jy_* row).</summary>
        Public Structure jyRecord
            ''' <summary>
            ''' jyRecord has no Initialize. New jyRecord gives Nothing in each String and 0 in each
            ''' Double, which is also the state of the spare slot 0 that
            ''' calculateDateRecord.Initialize leaves in jyR.
            ''' </summary>
            Public Auto As Double
            Public jrAuto As Double
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Jinchal As String
            Public Ymd As String
            Public Dup As Double
            Public ysCode As String
            Public yCode As String
            Public Myung As String
            Public Gu As String
            Public Wecode As String
            Public hCode As String
            Public mCode As String
            Public Danga As Double
            Public Jumsu As Double
            Public Ilto As Double
            Public Haesu As Double
            Public Chongto As Double
            Public Htoyak As Double
            Public Yongbup As String
            Public Simya As String
            Public Kumak As Double
            Public gsChk As String
            Public bCode As String
            Public jCode As String
            Public Yakgu As String
            Public Amp As String
            Public NotJumsu As String
            Public Jy22 As String
            Public Chim As String
        End Structure

        ''' <summary>Patient master (wj_* row).</summary>
        Public Structure wjtRecord
            ''' <summary>
            ''' There is no Initialize here. accountCalculateRecord.Initialize resets it with New,
            ''' which leaves all seven fields Nothing.
            ''' </summary>
            Public Suname As String
            Public Jumin As String
            Public Sex As String
            Public BirthDay As String
            Public juso As String
            Public Tel As String
            Public hpTel As String
        End Structure

        ''' <summary>Admission of an inpatient stay.</summary>
        Public Structure ittRecord
            Public Ibymd As String
            Public Jinchal As String
            Public Bscode As String

            ''' <summary>
            ''' Sets the three fields to "" instead of Nothing. accountCalculateRecord.Initialize
            ''' calls this, so an account's itR starts with empty strings while its other
            ''' string-holding sub-records start with Nothing.
            ''' </summary>
            Public Sub Initialize()
                Ibymd = "" : Jinchal = "" : Bscode = ""
            End Sub
        End Structure

        ''' <summary>One diagnosis (js_* row).</summary>
        Public Structure jsRecord
            ''' <summary>
            ''' calculateDateRecord.Initialize replaces the whole record with New, so after a reset
            ''' every field here is Nothing, not "".
            ''' </summary>
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Jinchal As String
            Public Ymd As String
            Public Kwamok As String
            Public skCode As String
            Public skMyung As String
        End Structure

        ''' <summary>
        ''' The hospital's grades in force on a date. The flags are "1" when set;
        ''' hinfoInfectGrade is the infection-control grade number (1 to 3, 0 = none).
        ''' </summary>
        Public Structure hospitalInfoDateRecord
            ''' <summary>
            ''' A New record, as calculateDateRecord.Initialize makes it, has every flag Nothing, so
            ''' none equals "1", and hinfoInfectGrade is 0. That reads as no grades in force.
            ''' </summary>
            Public hinfoCheck As String
            Public hinfoSecu As String
            Public hinfoInfect As String
            Public hinfoInfectGrade As Integer
            Public hinfoInfectGasan As String
            Public hinfoLDRGQuality As String
        End Structure

        ''' <summary>One patient and period to calculate.</summary>
        Public Structure calculateListRecord
            ''' <summary>
            ''' New calculateListRecord leaves all seven strings Nothing, including the Symd and
            ''' Eymd bounds of the period.
            ''' </summary>
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Jinchal As String
            Public Symd As String
            Public Eymd As String
        End Structure

        ''' <summary>
        ''' One visit day with its order lines. jyR starts at index 1; Initialize leaves slot 0
        ''' only. The sub-records without a type of their own are carried as they are.
        ''' </summary>
        Public Structure calculateDateRecord
            Public Kwamok As String
            Public jsKwamok As String
            Public tKwamok As String
            Public drgCode As String
            Public ldrgCode As String
            Public adrgCode As String
            Public drgAddKumak As Double
            Public suJungji As String
            Public Jumymd As String
            ''' <summary>
            ''' jrR is embedded by value: copying a calculateDateRecord copies the visit's fields,
            ''' so later changes to one copy's jrR do not reach the other.
            ''' </summary>
            Public jrR As jrRecord
            ''' <summary>
            ''' Arrays are reference types, so a copy of this record shares the same jyR array until
            ''' one copy re-dimensions it. With lines at 1 to n, UBound(jyR) is the line count:
            ''' three lines give UBound 3, and an Initialize-d record gives 0.
            ''' </summary>
            Public jyR() As jyRecord
            Public jsR As jsRecord
            Public hinfoR As hospitalInfoDateRecord
            ''' <summary>
            ''' These members are declared As Object, so they are late-bound: any value fits, and
            ''' member access is checked only at run time.
            ''' </summary>
            Public jcR As Object
            Public kbysR As Object
            Public chkR As Object
            Public msg4R As Object
            Public careR As Object
            Public swR As Object
            Public trR As Object
            Public dsR As Object

            ''' <summary>
            ''' Each statement resets only its own field, so their order does not matter. jrR is
            ''' cleared in place through its own Initialize, while jsR and hinfoR are replaced by
            ''' default values. Afterwards jrR's strings are "" but jsR's are Nothing.
            ''' </summary>
            Public Sub Initialize()
                Kwamok = "" : jsKwamok = "" : tKwamok = ""
                drgCode = "" : ldrgCode = "" : adrgCode = "" : drgAddKumak = 0
                suJungji = "" : Jumymd = ""
                jrR.Initialize()
                ' ReDim allocates a new one-slot array rather than clearing the old one, so any
                ' other copy still holding the previous array keeps its order lines.
                ReDim jyR(0)
                jsR = New jsRecord
                hinfoR = New hospitalInfoDateRecord
                jcR = Nothing : kbysR = Nothing : chkR = Nothing : msg4R = Nothing
                careR = Nothing : swR = Nothing : trR = Nothing : dsR = Nothing
            End Sub
        End Structure

        ''' <summary>Amounts of one fee category.</summary>
        Public Structure snTotalSubRecord
            ''' <summary>
            ''' All twelve amounts are Double and start at 0 in a New record. Nothing in the
            ''' structure keeps them consistent with each other.
            ''' </summary>
            Public Kumak1 As Double
            Public Kumak2 As Double
            Public allKumak As Double
            Public bigupKumak As Double
            Public selectKumak As Double
            Public chongKumak As Double
            Public bonKumak As Double
            Public chungKumak As Double
            Public tKumak1 As Double
            Public tKumak2 As Double
            Public tKumak3 As Double
            Public tKumak4 As Double
        End Structure

        ''' <summary>One snTotalSubRecord per fee category of an account.</summary>
        Public Structure snTotalRecord
            ''' <summary>
            ''' Every category is a value-type snTotalSubRecord, so New snTotalRecord zeroes all 29
            ''' categories of 12 amounts at once, and copying the record copies every amount.
            ''' </summary>
            Public Jin As snTotalSubRecord
            Public Ib As snTotalSubRecord
            Public Ib1 As snTotalSubRecord
            Public Ib2 As snTotalSubRecord
            Public Toyak1 As snTotalSubRecord
            Public Toyak2 As snTotalSubRecord
            Public hChupyak As snTotalSubRecord
            Public hSisul As snTotalSubRecord
            Public Jaeryo As snTotalSubRecord
            Public Lab As snTotalSubRecord
            Public hMulri As snTotalSubRecord
            Public Jong As snTotalSubRecord
            Public Diet As snTotalSubRecord
            Public Kita As snTotalSubRecord
            Public Bo As snTotalSubRecord
            Public certKumak As snTotalSubRecord
            Public Jusa1 As snTotalSubRecord
            Public Jusa2 As snTotalSubRecord
            Public Machi As snTotalSubRecord
            Public Ihak As snTotalSubRecord
            Public Susul As snTotalSubRecord
            Public Blood As snTotalSubRecord
            Public Sono As snTotalSubRecord
            Public Xray As snTotalSubRecord
            Public XrayChiryo As snTotalSubRecord
            Public CT As snTotalSubRecord
            Public MRI As snTotalSubRecord
            Public PET As snTotalSubRecord
            Public ldrgKumak As snTotalSubRecord
        End Structure

        ''' <summary>Totals of an account.</summary>
        Public Structure accountTotalRecord
            ''' <summary>
            ''' The structure holds only Double fields, so New accountTotalRecord sets every total
            ''' to 0.
            ''' </summary>
            Public gasanKumak As Double
            Public chongKumak As Double
            Public bonKumak As Double
            Public chungKumak As Double
            Public jangKumak As Double
            Public jiwonKumak As Double
            Public pregKumak As Double
            Public Kumak3 As Double
            Public bigupKumak As Double
            Public aChongKumak As Double
            Public bChongKumak As Double
            Public allChongKumak As Double
            Public bChungKumak As Double
            Public drugMargin As Double
            Public sChong As Double
            Public pChongKumak As Double
            Public pBonKumak As Double
            Public pChungKumak As Double
            Public pBChungKumak As Double
        End Structure

        ''' <summary>Patient details printed on an account.</summary>
        Public Structure accountPatientInfoRecord
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Jinchal As String
            Public Suname As String
            Public Sex As String
            ''' <summary>
            ''' Age is an Integer while birthDay, Symd and Eymd are strings. New
            ''' accountPatientInfoRecord leaves those strings Nothing and Age 0.
            ''' </summary>
            Public Age As Integer
            Public birthDay As String
            Public Jumin As String
            Public Symd As String
            Public Eymd As String
            Public bsCode As String
        End Structure

        ''' <summary>One account: who, which period, and its amounts per category and in total.</summary>
        Public Structure accountCalculateRecord
            ''' <summary>
            ''' Apart from swR and trR, every member is a string or a value-typed sub-record.
            ''' Assigning an accountCalculateRecord therefore copies all amounts but shares whatever
            ''' objects swR and trR refer to.
            ''' </summary>
            Public suJungji As String
            Public clR As calculateListRecord
            Public wjR As wjtRecord
            Public itR As ittRecord
            Public apiR As accountPatientInfoRecord
            Public swR As Object
            Public trR As Object
            Public sntR As snTotalRecord
            Public totR As accountTotalRecord

            ''' <summary>Clears every field and amount.</summary>
            Public Sub Initialize()
                ' The strings inside clR, wjR and apiR become Nothing, while itR's become "".
                ' Every amount in sntR and totR becomes 0, and swR and trR drop their references.
                suJungji = ""
                clR = New calculateListRecord
                wjR = New wjtRecord
                itR.Initialize()
                apiR = New accountPatientInfoRecord
                swR = Nothing
                trR = Nothing
                sntR = New snTotalRecord
                totR = New accountTotalRecord
            End Sub
        End Structure

        ''' <summary>Declared by the program (modTong.JinchalKumakGroup.jHK) and never read.</summary>
        Public Class hKumakRecord
        End Class

        ' Imported by the program, nothing in them used.
        Public NotInheritable Class printCalculateClass
        End Class

        Public NotInheritable Class printDataClass
        End Class

    End Class

End Namespace
