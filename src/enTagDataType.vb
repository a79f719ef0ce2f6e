''' <summary>
''' NA_type is 0, the default of an unset value, and the rest follow in order.
''' </summary>
Public Enum enTagDataType As Short
    NA_type
    BIT_type       'Bit of WORD
    CHAR_type
    INT8_Type
    UINT8_type     'BYTE
    INT16_type
    UINT16_type     'WORD
    INT32_type
    UINT32_type     'DWORD
    FLOAT_type
    BCD8_type
    BCD16_type
    BCD32_type
    STRING_type
End Enum
