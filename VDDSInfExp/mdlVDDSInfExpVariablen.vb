Module mdlVDDSInfExpVariablen

    Public _BELLATIA_Main_VDDSConfig As New BELLATIA_Main_VDDSConfig_Struct
    ' mdlDatenbank and _VDDS_BildExport work on this name.
    Public _BELLATIA_Main_Config As BELLATIA_Main_VDDSConfig_Struct = _BELLATIA_Main_VDDSConfig

End Module
