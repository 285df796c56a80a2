''' <summary>
''' Manual indices, as used by manual(), stopRank() and activeManual.
''' </summary>
Public Enum Manuals
    i_Pedal = 0
    ii_Great = 1
    iii_Swell = 2
    iv_Positive = 3
    v_Choir = 4
End Enum
