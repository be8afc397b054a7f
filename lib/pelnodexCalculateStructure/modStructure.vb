Namespace pelnodexCalculateStructure

    ''' <summary>Insurance groups, used as array indexes; 합계 is the total slot.</summary>
    Public Module modStructure
        Public Enum BOHUMYU
            건강보험
            의료급여
            자동차보험
            산재보험
            일반
            기타
            합계
        End Enum
    End Module

    ''' <summary>Count slots of the daily report, used as array indexes.</summary>
    Public Module CalculateStructure
        ''' <summary>
        ''' Inpatient count slots, in the order of the report's columns 보험, 의료급여, 일반, 자동차보험,
        ''' 산재보험, 보험100% (types 04, 05, others, 07, 08, 09); 계 is the total.
        ''' </summary>
        Public Enum inCountPart
            의료보호 = 1
            저소득층 = 2
            건강보험 = 3
            무지구 = 4
            감면 = 5
            개보험 = 6
            계 = 7
        End Enum

        ''' <summary>Outpatient summary slots (index 0 unused): today's visits, and the month up to today.</summary>
        Public Enum eOutCountPart
            금일진료 = 1
            회계전날까지 = 2
        End Enum
    End Module

    ' Imported by the program, nothing in them used.
    Public NotInheritable Class suRef
    End Class

    Public NotInheritable Class clsCalculate
    End Class

    Public NotInheritable Class clsQaCalculate
    End Class

    Public NotInheritable Class clsCalStruc
    End Class

    Public NotInheritable Class clsCSA_CSA
    End Class

End Namespace
