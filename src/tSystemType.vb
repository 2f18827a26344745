Namespace Global.Art1249Services

    ''' <summary>
    ''' System types as PublicVar.SysType holds them; sys1249B is the COMELBUS system, whose names
    ''' carry a Plot.
    ''' </summary>
    Public Enum tSystemType
        sys1249B = _1249.PublicVar.COMELBUS
    End Enum

End Namespace
