''' <summary>
''' Every function here is a plain scale or offset. Each inverse pair shares one factor, so a round
''' trip returns the input.
''' </summary>
Module ConvertUnit
    'Celcius ne peut pas être converti facilement de TC à TK parce que c'est une valeur pris comme base.
    'Tout le reste réference à une autre unité Qui est elle même défini comme référene à d'autre. Ex : TF est un ratio de TC etc...

    '###################### Temperature
    'K vers C
    Public Function TKtoTC(ByVal TK As Double) As Double
        ' Absolute offset: 300 K gives 26.85 °C.
        Return TK - 273.15
    End Function
    'C Vers K
    Public Function TCtoTK(ByVal TC As Double) As Double
        Return TC + 273.15
    End Function
    'From KtoF
    Public Function TKtoTE(ByVal TK As Double) As Double
        ' 373.15 K gives 212 °F.
        Return (TK - 273.15) * 9 / 5 + 32  'Same as TC like
    End Function

    'From FtoK
    Public Function TEtoTK(ByVal TE As Double) As Double
        Return 273.15 + (TE - 32) * 5 / 9  'Same as CtoK
    End Function

    'De C a F
    Public Function TCtoTE(ByVal TK As Double) As Double
        ' The argument is a Celsius value: 100 gives 212.
        Return TK * 9 / 5 + 32
    End Function

    Public Function TEtoTC(ByVal TE As Double) As Double
        Return (TE - 32) * 5 / 9
    End Function

    'From K to F dT
    Public Function DTKtoDTE(ByVal DTK As Double) As Double
        ' For temperature differences only, so there is no 32 or 273.15 offset: a 10 K rise is 18
        ' °F.
        Return DTK * 9 / 5
    End Function
    'From F to K dT
    Public Function DTEtoDTK(ByVal DTE As Double) As Double
        Return DTE * 5 / 9
    End Function


    '###################### Pression
    'From kPa to psi
    Public Function KPAtoPSI(ByVal KPA As Double) As Double
        ' 6.8947 kPa per psi: 100 psi is 689.47 kPa.
        Return KPA / 6.8947
    End Function

    'From psi to kpa
    Public Function PSItokPa(ByVal PSI As Double) As Double
        Return PSI * 6.8947
    End Function


    '###################### Mass density
    'From kg/ m3 to lbm/ft3
    Public Function DSItoDE(ByVal DSI As Double) As Double
        ' 16.019 kg/m3 per lbm/ft3: 1000 kg/m3 gives about 62.43 lbm/ft3.
        Return DSI / 16.019
    End Function

    '###################### Length
    'From m to ft
    Public Function LmtoLft(ByVal Length As Double) As Double
        ' 0.3048 m per ft exactly.
        Return Length / 0.3048
    End Function
    'From ft to m
    Public Function LfttoLm(ByVal Length As Double) As Double
        Return Length * 0.3048
    End Function
    '###################### Area
    'From m2 to ft2
    Public Function Lm2toLft2(ByVal Area As Double) As Double
        ' 0.09290304 is 0.3048 squared, so areas agree with the length conversions.
        Return Area / 0.09290304
    End Function
    'From ft2 to m2
    Public Function Lf2ttoLm2(ByVal Area As Double) As Double
        Return Area * 0.09290304
    End Function
    'From m to i
    Public Function LmtoLin(ByVal Length As Double) As Double
        Return Length / 0.0254
    End Function
    'From i to m
    Public Function LintoLm(ByVal Length As Double) As Double
        Return Length * 0.0254
    End Function
    'From ft to i
    Public Function LfttoLin(ByVal Length As Double) As Double
        ' 0.0833333 is 1/12 rounded, so 1 ft gives 12.0000048 in and 12 in gives 0.9999996 ft.
        Return Length / 0.0833333
    End Function
    'From i to ft
    Public Function LintoLft(ByVal Length As Double) As Double
        Return Length * 0.0833333
    End Function

    '##########Thermal conductivity
    Public Function KAEtoKASI(ByVal KA As Double) As Double
        ' Both directions use the same factor, so a round trip returns the input.
        Return KA * 0.527527926
    End Function
    Public Function KASItoKAE(ByVal KAE As Double) As Double
        Return KAE / 0.527527926
    End Function

    '############# Mass flux
    'From kg/m2s to lbm/ft2h
    Public Function MassFluxSItoMassFluxE(ByVal MassFlux As Double) As Double  'kg/m2s
        ' 100 kg/m2s gives about 73734 lbm/ft2h.
        Return MassFlux * 737.3381171659777
    End Function
    'From lbm/ft2hto kg/m2s 
    Public Function MassFluxEtoMassFluxSI(ByVal MassFlux As Double) As Double 'lbm/ft2h
        Return MassFlux / 737.3381171659777
    End Function

    '###################### Power kw to tons  (Refrigeration Ton  (RT))
    'De kW à tons
    Public Function kWSItoTonsE(ByVal Power As Double) As Double
        ' 3.516667 kW per refrigeration ton: 35.16667 kW is 10 tons.
        Return Power / 3.516667
    End Function
    'de tons à kW
    Public Function TonsSItoEkW(ByVal Power As Double) As Double
        Return Power * 3.516667
    End Function

    '###################### Power kw to kBtu/h
    Public Function kWtokBtu_h(ByVal Power As Double) As Double
        ' 1 kW gives about 3.412 kBtu/h.
        Return Power / 0.29307107
    End Function
    Public Function kBtu_htokW(ByVal Power As Double) As Double
        Return Power * 0.29307107
    End Function


    '###################### Volume Specifique
    Public Function VspecSItoE(ByVal SepcVol As Double) As Double
        ' 1 SI unit gives about 16.02 inch-pound units.
        Return SepcVol / 0.06243
    End Function
    Public Function VspecEtoSI(ByVal SepcVol As Double) As Double
        Return SepcVol * 0.06243
    End Function

    '##################################### Enthalpy by factor ############################################
    Public Function h_SI_to_h_E(ByVal Enthalpy As Double) As Double
        ' 100 SI units give 43.021.
        Return Enthalpy * 0.43021
    End Function

    Public Function h_E_to_h_SI(ByVal Enthalpy As Double) As Double
        Return Enthalpy / 0.43021
    End Function

    '##################################### entropy by factor ############################################
    Public Function s_SI_to_s_E(ByVal Entropy As Double) As Double
        ' 1 SI unit gives 0.23901.
        Return Entropy * 0.23901
    End Function

    Public Function s_E_to_s_SI(ByVal Entropy As Double) As Double
        Return Entropy / 0.23901
    End Function

    '##################################### Thermal resistance by factor ############################################
    Public Function ThResistance_SI_to_s_E(ByVal ThResistance As Double) As Double
        ThResistance = ThResistance
        ' Factor kept to six digits: 1 gives 0.527528.
        Return ThResistance * 0.527528
    End Function

    Public Function ThResistance_E_to_s_SI(ByVal ThResistance As Double) As Double
        Return ThResistance / 0.527528
    End Function

    '##################################### specific thermal resistance by factor ############################################
    Public Function ThResistanceSpecific_SI_to_s_E(ByVal ThResistance As Double) As Double
        ThResistance = ThResistance
        ' 1 gives 5.67826.
        Return ThResistance * 5.67826
    End Function

    Public Function ThResistanceSpecific_E_to_s_SI(ByVal ThResistance As Double) As Double
        Return ThResistance / 5.67826
    End Function

    '##################################### Friction parameter
    Public Function FrictionParameter_SI_to_E(ByVal FrictionParameter As Double) As Double
        ' Two factors are divided out in turn. FrictionParameter_E_to_SI multiplies by both, so
        ' the pair are inverses.
        Return ((FrictionParameter / 0.03591219044282847) / 2.20462262185)
    End Function

    Public Function FrictionParameter_E_to_SI(ByVal FrictionParameter As Double) As Double
        Return ((FrictionParameter * 0.03591219044282847) * 2.20462262185)
    End Function


End Module
