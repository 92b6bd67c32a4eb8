' Names its choices by reusing VREF byte codes, so VDD takes VCC's value.
Namespace Calleza
Public Enum A64_Vref

    V1024 = VREF.V1024
    V2048 = VREF.V2048
    V4096 = VREF.V4096
    V2500 = VREF.V2500
    VDD = VREF.VCC
    VREFA = VREF.V_EXT

End Enum
End Namespace
