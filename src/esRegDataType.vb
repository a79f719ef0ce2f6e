''' <summary>
''' The Reg_DataType values of Reg_AddrMap and Reg_DefineType. MBTASK and DATATAG are also the
''' RegDataType groups that bpMbc.InitData loads.
''' </summary>
Public Class esRegDataType
    Public Const CHAR_TYPE As String = "CHAR"
    Public Const UINT8_TYPE As String = "UINT8"
    Public Const UINT16_TYPE As String = "UINT16"
    Public Const UINT32_TYPE As String = "UINT32"
    Public Const FLOAT_TYPE As String = "FLOAT"
    Public Const TIME6_TYPE As String = "TIME6"
    Public Const IPV4_TYPE As String = "IPV4"
    Public Const MAC6_TYPE As String = "MAC6"
    Public Const MBTASK_TYPE As String = "MBTASK"
    Public Const DATATAG_TYPE As String = "DATATAG"
End Class
