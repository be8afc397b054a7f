' Three enums whose members take implicit values counting up from zero in declaration order.
Namespace lanraLio
Public Enum TongSAOutLab
    전체
    위탁검사만
    위탁검사제외
End Enum

Public Enum TongSAJinGubun
    진료자료
    청구자료
End Enum

Public Enum TongSABigup
    전체
    비급여
    Self_위탁진료제외
End Enum
End Namespace
