''' <summary>
''' Hours per month, week and day, plus TpJornada and the DiasVT and DiasVR counts.
''' </summary>
Structure TD_CargaHoraria
    Dim QHMes As Single
    Dim QHSem As Single
    Dim QHDia As Single
    Dim TpJornada As Short
    Dim DiasVT As Single
    Dim DiasVR As Short
End Structure
