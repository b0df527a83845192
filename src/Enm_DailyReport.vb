Namespace DailyReport
''' <summary>
''' 単位種類
''' </summary>
Public Enum InputUnitType
    KNm2    ' KN/m2
    kgcm2   ' kg/cm2
End Enum

''' <summary>
''' DTDバージョン
''' </summary>
Public Enum DTDVesion
    ''' <summary>
    ''' None is 0, the default value of an unset field of this enum.
    ''' </summary>
    None = 0
    VER210
    VER300
End Enum
End Namespace
