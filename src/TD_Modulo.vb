''' <summary>
''' One module of the suite as read from SIS_MODULO (CR_vModulo, indexed by module number).
''' </summary>
Structure TD_Modulo
    Dim NroModulo As Short
    Dim Nome As String
    Dim GeraTrilha As Boolean
End Structure
