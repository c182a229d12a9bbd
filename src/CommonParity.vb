''' <summary>
''' The display, check and end-mark choices that frmSetup offers and the frames are built with.
''' </summary>
Module CommonParity

    Public Enum DisplayMode
        CharMode = 0
        HexMode = 1
    End Enum

    ''' <summary>
    ''' frmSetup keeps the modes up to Chk_Add in char mode.
    ''' </summary>
    Public Enum CheckMode
        Chk_None = 0
        Chk_Xor = 1
        Chk_Add = 2
        Chk_CRC = 3
        Chk_BCS = 4
    End Enum

    Public Enum EndMark
        Add_None = 0
        Add_CR = 1
        Add_CRLF = 2
    End Enum

End Module
