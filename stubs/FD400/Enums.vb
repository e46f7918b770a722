' Stand-in for the maker's FD400 COM component: the enumerations SpiderView uses.

''' <summary>
''' What ReadAPU and WriteAPU move between the parameter set and the unit, as bits: 1 the unit's
''' own values (header), 2 its card positions and hyperzone map, 4 the current hyperzone's
''' parameters, 8 the card positions alone (written only).
''' </summary>
Public Enum eAPUInfo
    Status = 2
    apuHEADER = 3
    apuZONE = 4
    PARAMETERS = 5
    eHeader = 5
    apuALERTGROUP = 5
    apuHZONE = 6
    All = 7
    apuCPNS = 8
End Enum

''' <summary>
''' Live streams that CSpectralClass.Live starts.
''' </summary>
Public Enum eLiveType
    lvlSpectral
    lvlTime
    luCable
    luStatus
    ltZone
End Enum

''' <summary>
''' Mfg also writes the manufacturing values (MODEL, SERNUM, MFGDATE, CALDATE) to the unit.
''' </summary>
Public Enum eCOM_Mode
    Sag
    Mfg
End Enum

''' <summary>
''' The column of the default tables.
''' </summary>
Public Enum eHyperzoneUsage
    Fence
    Buried
    Network
End Enum

''' <summary>
''' Status bits of a spectral frame that CSpectralClass.SaveOn records on.
''' </summary>
Public Enum eAlarmStatus As Short
    axEVENT1 = 1
    axEVENT2 = 2
    axALRM1 = 16
    axALRM2 = 32
End Enum
