''' <summary>
''' Read command numbers: coil 1, discrete 2, holding 3, input register 4.
''' </summary>
Public Enum enModCmdNo As Short
    Read_Coil = 1
    Read_Discrete
    Read_Holding
    Read_InputRegister
End Enum
