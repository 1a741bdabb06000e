' Stand-in for the thermophysical-property library behind module Refrop9 (see Refrop9.vb): a Peng-Robinson
' equation of state from Tc, pc and the acentric factor, with the ideal-gas heat capacity kept in the fluid
' file (line "CP0"). A blend is one pseudo-pure fluid with mole-fraction-averaged parameters (no glide).
' Units: T K, p kPa, D mol/L, h and e J/mol, s Cv Cp J/(mol K), w m/s, hjt K/kPa, molar mass g/mol.
Namespace CYCLE_D_HX

    ''' <summary>One fluid file: the header facts (lines 6, 9-12) and the ideal-gas heat capacity.</summary>
    Friend Class FluidFile
        Friend Name As String
        Friend Wm, Tc, Pc, Dc, Acf As Double
        ''' <summary>Cp0 = c0 + c1 T + c2 T^2 + c3 T^3, J/(mol K).</summary>
        Friend Cp0(3) As Double

        ''' <summary>
        ''' Finds a fluid file by name (folders stripped, case ignored): an existing path as given, then
        ''' fluids\ under the current directory, the program folder and the user folder. Nothing if absent.
        ''' </summary>
        Friend Shared Function Find(ByVal Entry As String) As String
            Dim Given As String = Entry.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If IO.File.Exists(Given) Then Return Given
            Dim Name As String = IO.Path.GetFileName(Given)
            For Each Folder In {IO.Directory.GetCurrentDirectory(), AppDomain.CurrentDomain.BaseDirectory, Application.LocalUserAppDataPath}
                Dim Fluids As String = IO.Path.Combine(Folder, "fluids")
                If IO.Directory.Exists(Fluids) Then
                    For Each FilePath In IO.Directory.GetFiles(Fluids)
                        If String.Equals(IO.Path.GetFileName(FilePath), Name, StringComparison.OrdinalIgnoreCase) Then Return FilePath
                    Next
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>Reads a fluid file; Nothing, with herr set, when it is missing or incomplete.</summary>
        Friend Shared Function Read(ByVal Entry As String, ByRef herr As String) As FluidFile
            Dim FilePath As String = Nothing
            Try
                FilePath = Find(Entry)
                If FilePath Is Nothing Then herr = "[SETUP error 101] fluid file not found: " & Entry : Return Nothing
                Dim Lines() As String = IO.File.ReadAllLines(FilePath)
                Dim F As New FluidFile
                F.Name = Lines(0).Split("!"c)(0).Trim()
                F.Wm = FirstNumber(Lines(5)) : F.Tc = FirstNumber(Lines(8))
                F.Pc = FirstNumber(Lines(9)) : F.Dc = FirstNumber(Lines(10)) : F.Acf = FirstNumber(Lines(11))
                Dim CpLine = Lines.Skip(12).First(Function(L) L.TrimStart().StartsWith("CP0", StringComparison.OrdinalIgnoreCase))
                Dim Parts = CpLine.Split("!"c)(0).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                For i = 0 To 3
                    F.Cp0(i) = Double.Parse(Parts(i + 1), Globalization.CultureInfo.InvariantCulture)
                Next
                If F.Wm <= 0 Or F.Tc <= 0 Or F.Pc <= 0 Or F.Dc <= 0 Then Throw New FormatException()
                Return F
            Catch ex As Exception
                herr = "[SETUP error 102] fluid file unreadable: " & FilePath
                Return Nothing
            End Try
        End Function

        Private Shared Function FirstNumber(ByVal Line As String) As Double
            Return Double.Parse(Line.Trim().Split({" "c, ControlChars.Tab, "!"c}, StringSplitOptions.RemoveEmptyEntries)(0), Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>A state point as the flash routines return it.</summary>
    Friend Class FluidState
        Friend T, p, D, Dl, Dv, q, e, h, s, Cv, Cp, w, hjt As Double
    End Class

    ''' <summary>
    ''' Peng-Robinson pseudo-pure fluid. Every method returns ierr (0 when all is well) and sets herr when
    ''' it is not; none throws. q is the vapour fraction (molar = mass for a pseudo-pure fluid); a
    ''' single-phase state has q = -998 (liquid), 998 (vapour) or 999 (supercritical), and a two-phase state
    ''' has Cv, Cp and w undefined (-9999990).
    ''' </summary>
    Friend Class PropertyModel
        Friend Const R As Double = 8.314462618
        Private Const T0 As Double = 298.15, P0 As Double = 101.325, Sqrt2 As Double = 1.4142135623730951
        Private Const Undefined As Double = -9999990.0
        Friend Wm, Tc, Pc, Dc, Acf As Double
        Private Cp0(3) As Double
        Private Kappa, Ac, B As Double
        ''' <summary>Reference-state offsets added to h and s.</summary>
        Private H0, S0 As Double

        ''' <summary>Averages the components' parameters with the mole fractions X (normalised).</summary>
        Friend Sub New(ByVal Components() As FluidFile, ByVal X() As Double)
            Dim Sum As Double = X.Sum()
            Dim Vc As Double = 0
            For i = 0 To Components.Length - 1
                Dim Xi As Double = X(i) / Sum
                With Components(i)
                    Wm += Xi * .Wm : Tc += Xi * .Tc : Pc += Xi * .Pc : Acf += Xi * .Acf
                    Vc += Xi / .Dc
                    For k = 0 To 3 : Cp0(k) += Xi * .Cp0(k) : Next
                End With
            Next
            Dc = 1 / Vc
            If Acf <= 0.49 Then
                Kappa = 0.37464 + 1.54226 * Acf - 0.26992 * Acf * Acf
            Else
                Kappa = 0.379642 + 1.48503 * Acf - 0.164423 * Acf ^ 2 + 0.016666 * Acf ^ 3
            End If
            Ac = 0.45724 * R * R * Tc * Tc / Pc
            B = 0.0778 * R * Tc / Pc
        End Sub

        ''' <summary>
        ''' Sets the reference state: IIR h = 200 kJ/kg, s = 1 kJ/(kg K) and ASH h = s = 0 (-40 °C), NBP h = s = 0
        ''' (101.325 kPa), all for the saturated liquid; DEF is IIR when the fluid has a saturated liquid at
        ''' 0 °C, else NBP. Unreachable states leave NBP in force with ierr 22.
        ''' </summary>
        Friend Function SetReference(ByVal RefState As String, ByRef herr As String) As Integer
            Dim Code As String = UCase(Trim(RefState))
            If Code = "DEF" Then Code = If(Tc > 274.15, "IIR", "NBP")
            H0 = 0 : S0 = 0
            Dim Tref, Href, Sref, p, Dl, Dv As Double
            Dim ierr As Integer = 0
            Select Case Code
                Case "IIR" : Tref = 273.15 : Href = 200 * Wm : Sref = Wm
                Case "ASH" : Tref = 233.15
                Case "NBP"
                Case Else : herr = "[SETREF error 22] unknown reference state " & Code : ierr = 22
            End Select
            If Tref > 0 AndAlso SatT(Tref, p, Dl, Dv, herr) <> 0 Then
                herr = "[SETREF error 22] reference state " & Code & " out of range; NBP used" : ierr = 22 : Tref = 0
            End If
            If Tref = 0 Then
                Href = 0 : Sref = 0
                If SatP(101.325, Tref, Dl, Dv, herr) <> 0 Then Return 22
            End If
            Dim St As New FluidState
            Therm(Tref, Dl, St)
            H0 = Href - St.h : S0 = Sref - St.s
            Return ierr
        End Function

#Region "Equation of state"
        Private Sub AlphaTerms(ByVal T As Double, ByRef a As Double, ByRef da As Double, ByRef d2a As Double)
            Dim Sa As Double = 1 + Kappa * (1 - Math.Sqrt(T / Tc))
            a = Ac * Sa * Sa
            da = -Ac * Kappa * Sa / Math.Sqrt(T * Tc)
            d2a = Ac * Kappa / (2 * Math.Sqrt(Tc)) * (Kappa / (T * Math.Sqrt(Tc)) + Sa / (T * Math.Sqrt(T)))
        End Sub

        Private Function Pressure(ByVal T As Double, ByVal v As Double) As Double
            Dim a, da, d2a As Double
            AlphaTerms(T, a, da, d2a)
            Return R * T / (v - B) - a / (v * v + 2 * B * v - B * B)
        End Function

        ''' <summary>Real roots Z > B of the cubic in Z at (T, p), ascending.</summary>
        Private Function Roots(ByVal T As Double, ByVal p As Double, ByRef Ad As Double, ByRef Bd As Double) As List(Of Double)
            Dim a, da, d2a As Double
            AlphaTerms(T, a, da, d2a)
            Ad = a * p / (R * T) ^ 2 : Bd = B * p / (R * T)
            Dim a2 As Double = -(1 - Bd), a1 As Double = Ad - 3 * Bd * Bd - 2 * Bd, a0 As Double = -(Ad * Bd - Bd * Bd - Bd ^ 3)
            Dim Q As Double = (3 * a1 - a2 * a2) / 9, Rr As Double = (9 * a2 * a1 - 27 * a0 - 2 * a2 ^ 3) / 54
            Dim Disc As Double = Q ^ 3 + Rr * Rr
            Dim Z As New List(Of Double)
            If Disc > 0 Then
                Dim Sd As Double = Math.Sqrt(Disc)
                Z.Add(Cbrt(Rr + Sd) + Cbrt(Rr - Sd) - a2 / 3)
            Else
                Dim Th As Double = Math.Acos(Math.Max(-1, Math.Min(1, Rr / Math.Sqrt(-Q ^ 3))))
                For k = 0 To 2
                    Z.Add(2 * Math.Sqrt(-Q) * Math.Cos((Th + 2 * Math.PI * k) / 3) - a2 / 3)
                Next
            End If
            Dim Result As New List(Of Double)
            For Each Zi In Z
                ' Newton steps polish each root (the closed form loses digits when the roots differ widely).
                For k = 1 To 8
                    Dim f As Double = ((Zi + a2) * Zi + a1) * Zi + a0, df As Double = (3 * Zi + 2 * a2) * Zi + a1
                    If df = 0 Then Exit For
                    Zi -= f / df
                    If Math.Abs(f / df) <= 0.000000000000001 * Math.Abs(Zi) Then Exit For
                Next
                If Zi > Bd Then Result.Add(Zi)
            Next
            Result.Sort()
            Return Result
        End Function

        Private Shared Function Cbrt(ByVal x As Double) As Double
            Return Math.Sign(x) * Math.Abs(x) ^ (1 / 3)
        End Function

        Private Function LnPhi(ByVal Z As Double, ByVal Ad As Double, ByVal Bd As Double) As Double
            Return Z - 1 - Math.Log(Z - Bd) - Ad / (2 * Sqrt2 * Bd) * Math.Log((Z + (1 + Sqrt2) * Bd) / (Z + (1 - Sqrt2) * Bd))
        End Function

        ''' <summary>All properties at T and D (single phase, metastable states included).</summary>
        Friend Sub Therm(ByVal T As Double, ByVal D As Double, ByVal St As FluidState)
            Dim a, da, d2a As Double
            AlphaTerms(T, a, da, d2a)
            Dim v As Double = 1 / D
            Dim Den As Double = v * v + 2 * B * v - B * B
            Dim L As Double = Math.Log((v + (1 + Sqrt2) * B) / (v + (1 - Sqrt2) * B))
            Dim Cp0T As Double = Cp0(0) + T * (Cp0(1) + T * (Cp0(2) + T * Cp0(3)))
            Dim Hig As Double = Cp0(0) * (T - T0) + Cp0(1) / 2 * (T ^ 2 - T0 ^ 2) + Cp0(2) / 3 * (T ^ 3 - T0 ^ 3) + Cp0(3) / 4 * (T ^ 4 - T0 ^ 4)
            Dim Sig As Double = Cp0(0) * Math.Log(T / T0) + Cp0(1) * (T - T0) + Cp0(2) / 2 * (T ^ 2 - T0 ^ 2) + Cp0(3) / 3 * (T ^ 3 - T0 ^ 3)
            Dim dPdT As Double = R / (v - B) - da / Den
            Dim dPdv As Double = -R * T / (v - B) ^ 2 + a * (2 * v + 2 * B) / (Den * Den)
            St.T = T : St.D = D
            St.p = R * T / (v - B) - a / Den
            St.h = Hig + St.p * v - R * T + (T * da - a) / (2 * Sqrt2 * B) * L + H0
            St.s = Sig - R * Math.Log(R * T / ((v - B) * P0)) + da / (2 * Sqrt2 * B) * L + S0
            St.e = St.h - St.p * v
            St.Cv = Cp0T - R + T * d2a / (2 * Sqrt2 * B) * L
            St.Cp = St.Cv - T * dPdT * dPdT / dPdv
            St.w = Math.Sqrt(Math.Max(0, -St.Cp / St.Cv * v * v * dPdv * 1000 / Wm))
            St.hjt = (-T * dPdT / dPdv - v) / St.Cp
        End Sub
#End Region

#Region "Saturation"
        ''' <summary>Saturation pressure and densities at T (T below Tc).</summary>
        Friend Function SatT(ByVal T As Double, ByRef p As Double, ByRef Dl As Double, ByRef Dv As Double, ByRef herr As String) As Integer
            Dim Dh As Double
            Return SatTFull(T, p, Dl, Dv, Dh, herr)
        End Function

        ''' <summary>As SatT, also giving dln(p)/dT from Clausius-Clapeyron in Slope.</summary>
        Private Function SatTFull(ByVal T As Double, ByRef p As Double, ByRef Dl As Double, ByRef Dv As Double, ByRef Slope As Double, ByRef herr As String) As Integer
            If Double.IsNaN(T) OrElse T <= 0.1 * Tc OrElse T >= Tc Then
                herr = "[SATT error 1] temperature " & T & " K outside the two-phase range (" & Math.Round(0.1 * Tc, 2) & " to " & Tc & " K)"
                Return 1
            End If
            Dim Zc As Double = 0.3074013
            Dim pLo As Double = 0, pHi As Double = Pc
            p = Pc * Math.Exp(5.373 * (1 + Acf) * (1 - Tc / T))
            If p >= pHi Then p = 0.99 * pHi
            Dim Ad, Bd As Double
            For Iter = 1 To 200
                Dim Z = Roots(T, p, Ad, Bd)
                If Z.Count >= 2 AndAlso Z(Z.Count - 1) - Z(0) > 0.000000001 Then
                    Dim Zl As Double = Z(0), Zv As Double = Z(Z.Count - 1)
                    Dim f As Double = LnPhi(Zl, Ad, Bd) - LnPhi(Zv, Ad, Bd)
                    Dl = p / (Zl * R * T) : Dv = p / (Zv * R * T)
                    If Math.Abs(f) < 0.000000000001 Then
                        Dim Sl As New FluidState, Sv As New FluidState
                        Therm(T, Dl, Sl) : Therm(T, Dv, Sv)
                        Slope = (Sv.h - Sl.h) / (R * T * T * (Zv - Zl))
                        Return 0
                    End If
                    If f > 0 Then pLo = p Else pHi = p
                    p *= Math.Exp(-f / (Zl - Zv))
                ElseIf R * T * Z(0) / p < Zc * R * Tc / Pc Then
                    pHi = p : p = 0
                Else
                    pLo = p : p = 0
                End If
                If Not (p > pLo And p < pHi) Then p = If(pLo > 0, (pLo + pHi) / 2, pHi / 10)
            Next
            herr = "[SATT error 2] no convergence at " & T & " K"
            Return 2
        End Function

        ''' <summary>Saturation temperature and densities at p (p below pc).</summary>
        Friend Function SatP(ByVal p As Double, ByRef T As Double, ByRef Dl As Double, ByRef Dv As Double, ByRef herr As String) As Integer
            If Double.IsNaN(p) OrElse p <= 0 OrElse p >= Pc Then
                herr = "[SATP error 1] pressure " & p & " kPa outside the two-phase range (0 to " & Pc & " kPa)"
                Return 1
            End If
            Dim TLo As Double = 0.1 * Tc, THi As Double = Tc
            T = Tc / (1 - Math.Log(p / Pc) / (5.373 * (1 + Acf)))
            For Iter = 1 To 100
                If Not (T > TLo And T < THi) Then T = (TLo + THi) / 2
                Dim ps, Slope As Double, Dummy As String = ""
                If SatTFull(T, ps, Dl, Dv, Slope, Dummy) <> 0 Then
                    THi = T : T = 0 : Continue For
                End If
                Dim f As Double = Math.Log(ps / p)
                If Math.Abs(f) < 0.0000000001 Then Return 0
                If f > 0 Then THi = T Else TLo = T
                T -= f / Slope
            Next
            herr = "[SATP error 2] no convergence at " & p & " kPa"
            Return 2
        End Function
#End Region

#Region "Flashes"
        ''' <summary>State at T and p; the root of lower Gibbs energy when the cubic has two.</summary>
        Friend Function TP(ByVal T As Double, ByVal p As Double, ByVal St As FluidState, ByRef herr As String) As Integer
            If Double.IsNaN(T) OrElse Double.IsNaN(p) OrElse T <= 0 OrElse p <= 0 Then
                herr = "[TPFLSH error 1] T and p must be positive" : Return 1
            End If
            Dim Ad, Bd As Double
            Dim Z = Roots(T, p, Ad, Bd)
            If Z.Count = 0 Then herr = "[TPFLSH error 2] no density at " & T & " K, " & p & " kPa" : Return 2
            Dim Zs As Double = Z(0)
            If Z.Count > 1 AndAlso LnPhi(Z(Z.Count - 1), Ad, Bd) < LnPhi(Z(0), Ad, Bd) Then Zs = Z(Z.Count - 1)
            Therm(T, p / (Zs * R * T), St)
            St.p = p
            If T >= Tc Then
                St.q = 999
            Else
                St.q = If(R * T * Zs / p < 0.3074013 * R * Tc / Pc, -998, 998)
            End If
            St.Dl = If(St.q = -998, St.D, 0) : St.Dv = If(St.q = 998, St.D, 0)
            Return 0
        End Function

        ''' <summary>Two-phase state at T and vapour fraction q (0 to 1).</summary>
        Friend Function TQ(ByVal T As Double, ByVal q As Double, ByVal St As FluidState, ByRef herr As String) As Integer
            If Not (q >= 0 And q <= 1) Then herr = "[TQFLSH error 1] quality " & q & " outside 0 to 1" : Return 1
            Dim p, Dl, Dv As Double
            Dim ierr As Integer = SatT(T, p, Dl, Dv, herr)
            If ierr <> 0 Then Return ierr
            Mix(T, p, Dl, Dv, q, St)
            Return 0
        End Function

        ''' <summary>Two-phase state at p and vapour fraction q (0 to 1).</summary>
        Friend Function PQ(ByVal p As Double, ByVal q As Double, ByVal St As FluidState, ByRef herr As String) As Integer
            If Not (q >= 0 And q <= 1) Then herr = "[PQFLSH error 1] quality " & q & " outside 0 to 1" : Return 1
            Dim T, Dl, Dv As Double
            Dim ierr As Integer = SatP(p, T, Dl, Dv, herr)
            If ierr <> 0 Then Return ierr
            Mix(T, p, Dl, Dv, q, St)
            Return 0
        End Function

        Private Sub Mix(ByVal T As Double, ByVal p As Double, ByVal Dl As Double, ByVal Dv As Double, ByVal q As Double, ByVal St As FluidState)
            Dim L As New FluidState, V As New FluidState
            Therm(T, Dl, L) : Therm(T, Dv, V)
            If q = 0 Then
                Therm(T, Dl, St)
            ElseIf q = 1 Then
                Therm(T, Dv, St)
            Else
                St.T = T : St.D = 1 / ((1 - q) / Dl + q / Dv)
                St.e = L.e + q * (V.e - L.e) : St.h = L.h + q * (V.h - L.h) : St.s = L.s + q * (V.s - L.s)
                St.Cv = Undefined : St.Cp = Undefined : St.w = Undefined : St.hjt = Undefined
            End If
            St.p = p : St.q = q : St.Dl = Dl : St.Dv = Dv
        End Sub
#End Region

    End Class

End Namespace
