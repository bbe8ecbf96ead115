''' <summary>
''' The engine's enumerations. Member names are written to and read back from trcconfig.cfg, so
''' they must not be renamed.
''' </summary>
Public Module mConstants
    Public Enum eUNITS
        Thou_Mils
        Inch
        Micron
        Millimetre
    End Enum

    Public Enum eLANGUAGE
        ENGLISH
        GERMAN
        JAPANESE
        CHINESE_SIMPLIFIED
        CHINESE_TRADITIONAL
        KOREAN
    End Enum

    Public Enum eACCURACY
        ONE_DEC_PLACES
        TWO_DEC_PLACES
        THREE_DEC_PLACES
        FOUR_DEC_PLACES
        FIVE_DEC_PLACES
        SIX_DEC_PLACES
    End Enum

    Public Enum ePARAM_ENTRY
        GLOBAL_ALL_MATERIALS
        LOCAL_CURRENT_MATERIAL
    End Enum

    Public Enum eMATERIALTYPE
        DEFAULT_MATERIAL = 0
        USER_DEFINED = 1
    End Enum
End Module
