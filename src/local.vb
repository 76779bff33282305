''' <summary>
''' The settings that the whole program shares. Sub Main creates them once.
''' </summary>
Module local
    Public HMIPSettings As WelroVelSettings
    Public CCSettings As ccprf.ccprf
End Module
