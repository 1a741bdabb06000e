' Stand-in for the cycle engine of the Windows DLL behind Refrop9.CYCLEDHX_V1 and Refrop9.DETECTSUB (the
' program's cycle calculation, which can't run here). Written from its callers (frmInput.CallDllFortran,
' PostData, FrmWait, CycleOutFrm0-3, SummaryResults, LineSizingResults): it reads the packed inputs,
' computes the cycle through the property entry points of module Refrop9 and leaves the state points, the
' reference heat-exchanger values and the report files the program reads. See README.md.
'
' Model: steady cycle, refrigerant-side saturation temperatures found from the heat-transfer-fluid
' temperatures and either UA (Q = UA * LMTD, refrigerant at the mean of its inlet and outlet saturation
' temperatures) or an imposed mean temperature difference; isentropic compressor efficiency; isenthalpic
' valves; adiabatic lines whose drop is given as a saturation-temperature drop. A volumetric efficiency gives its
' compressor's displacement (in simulate mode the low-pressure one sets the flow). The high-pressure compressor of
' the three-stage cycle compresses in two stages of its own (1st- and 2nd-stage efficiencies), split at the
' geometric mean pressure with nothing injected between them.
' Not modelled (no effect here): the heat exchangers' flow arrangement, smooth or enhanced tubes, and the
' circuit optimisation in simulate mode.
' Return code: 0 finished, 1 failed (messages in ERREF.txt), 2 stopped by DETECTSUB.
' State points (array index; the schematics show index + 1):
'   0 suction side after the LLSL-HX, 1 compressor suction, 2 compressor discharge, 3 condenser inlet,
'   4/5 condenser saturated vapour/liquid, 6 condenser exit, 7 expansion-valve inlet, 8 evaporator inlet,
'   9 evaporator saturated vapour, 10 evaporator exit.
'   Two-stage economizer: 11 low-stage discharge, 12 high-stage suction, 17 flash-tank inlet,
'   18 flash-tank liquid, 19 flash-tank vapour.
'   Two-stage with intercooling: 11 high-stage suction, 12 subcooler vapour exit, 13 low-stage discharge,
'   17 subcooler injection inlet (7 is the main liquid after the subcooler).
'   Three-stage economizer: 11 stage-1 discharge, 12 low flash-tank vapour, 13 stage-2 suction,
'   14 stage-2 discharge, 15 stage-3 suction, 16 high flash-tank vapour, 17 high flash-tank inlet,
'   18 high flash-tank liquid, 19 second valve inlet, 20 low flash-tank inlet, 21 low flash-tank liquid;
'   points 11-22 of this cycle leave per mole (PostData divides them by the molar mass).
' RefDataOut: 0/1 evaporator/condenser mass flux kg/(m2 s), 2/3 evaporator refrigerant-/HTF-side
' thermal resistance K/W, 4/5 the same for the condenser, 6/9 evaporator/condenser friction parameter
' kg/(m s), 7/8 condenser/evaporator temperature glide K (0: a blend is pseudo-pure in PropertyModel.vb).
' Reference files in the user folder (impose + establish reference writes them, simulate reads them):
'   DUA.dat  evaporator UA W/K, condenser UA W/K, evaporator area m2, condenser area m2
'   DPD.dat  evaporator drop kPa, condenser drop kPa
'   CompCoeff.dat  compressor displacement m3/s (or map multiplier), 0 (a line nothing reads), compressor
'                  option of the reference run (1 efficiencies, 2 map; frmInput reads it)
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Runtime.CompilerServices

Namespace CYCLE_D_HX

    ''' <summary>
    ''' One calculation run per instance; DETECTSUB reaches the running one through the shared stop flag.
    ''' </summary>
    Friend Class CycleEngine

        Private Shared StopFlag As Integer

        Private Structure StatePoint
            Dim T As Double
            Dim p As Double
            Dim h As Double
            Dim s As Double
            Dim v As Double
            Dim q As Double
        End Structure

        Private Class EngineFailure
            Inherits Exception
            Sub New(ByVal Message As String)
                MyBase.New(Message)
            End Sub
        End Class

        ''' <summary>Thrown where the heat-exchanger iteration sees the stop that DETECTSUB asked for.</summary>
        Private Class RunStopped
            Inherits Exception
        End Class

        ' Inputs
        Private ii(29) As Integer
        Private hd(119) As Double
        Private UnitSystem, CycleType, TransMode, SimMode As Integer
        Private FluidName, RefState, UserFolder, RunDate, CompressorName As String
        ' Fluid
        Private nc As Integer
        Private x(19) As Double
        Private wm, Tcrit, Pcrit As Double
        ' Solution
        Private Pt(22) As StatePoint
        Private Te, Tc, PGasCooler, ParamA, ParamB As Double
        Private pInt, pInt2 As Double
        Private mEvap, mCond, mInj, Qevap, Qcond, Qmotor, Wshaft, Wel As Double
        Private Displacement, DisplacementHigh, MapMultiplier, DpEvap, DpCond, LmtdEvap, LmtdCond, UAevap, UAcond As Double
        Private Messages As New List(Of String)
        ' Reference (simulate mode)
        Private RefUAe, RefUAc, RefAe, RefAc, RefDpE, RefDpC, RefDisp As Double

        Friend Shared Sub RequestStop(ByVal icontrol As Integer)
            If icontrol = 1 Then Interlocked.Exchange(StopFlag, 1)
        End Sub

        Private Shared ReadOnly Property Stopping As Boolean
            Get
                Return Volatile.Read(StopFlag) = 1
            End Get
        End Property

        Private Shared Function Item(Of T)(ByRef First As T, ByVal i As Integer) As T
            Return Unsafe.Add(First, i)
        End Function

        ''' <summary>
        ''' Entry point behind CYCLEDHX_V1: reads the packed inputs, runs the cycle, writes the outputs and files.
        ''' </summary>
        Friend Shared Sub Run(ByRef ReturnCode As Integer, ByRef IntegerInput As Integer, ByRef Hidden As Double, ByRef SizeComposition As Integer,
                              ByRef tout As Double, ByRef hout As Double, ByRef vOut As Double, ByRef pout As Double, ByRef sout As Double, ByRef RefDataOut As Double,
                              ByVal Files() As String, ByVal RefState As String, ByVal CompressorDescription As String, ByVal FluidName As String,
                              ByVal ApplicationPath As String, ByVal UserPath As String, ByVal RunDate As String)
            Interlocked.Exchange(StopFlag, 0)
            Dim Engine As New CycleEngine
            For i As Integer = 0 To 29
                Engine.ii(i) = Item(IntegerInput, i)
            Next
            For i As Integer = 0 To 119
                Engine.hd(i) = Item(Hidden, i)
            Next
            Engine.RefState = Clean(RefState)
            Engine.FluidName = Clean(FluidName)
            Engine.CompressorName = Clean(CompressorDescription)
            Engine.UserFolder = Clean(UserPath)
            Engine.RunDate = Clean(RunDate)
            If Engine.UserFolder = "" Then Engine.UserFolder = Directory.GetCurrentDirectory()

            Dim T(22), p(22), h(22), s(22), v(22), RefOut(9) As Double
            ReturnCode = Engine.Calculate(Files, T, p, h, s, v, RefOut)
            For i As Integer = 0 To 22
                Unsafe.Add(tout, i) = T(i)
                Unsafe.Add(pout, i) = p(i)
                Unsafe.Add(hout, i) = h(i)
                Unsafe.Add(sout, i) = s(i)
                Unsafe.Add(vOut, i) = v(i)
            Next
            For i As Integer = 0 To 9
                Unsafe.Add(RefDataOut, i) = RefOut(i)
            Next
        End Sub

        Private Shared Function Clean(ByVal Text As String) As String
            If Text Is Nothing Then Return ""
            Return Text.Replace(ChrW(0), "").Trim()
        End Function

        Private Function Calculate(ByVal Files() As String, ByVal T() As Double, ByVal p() As Double, ByVal h() As Double, ByVal s() As Double, ByVal v() As Double, ByVal RefOut() As Double) As Integer
            Dim Code As Integer = 1
            Try
                UnitSystem = ii(0)
                TransMode = ii(2)
                SimMode = ii(16)
                CycleType = If(ii(8) = 3, 3, If(ii(8) = 2, 1, If(ii(7) = 3, 2, 0)))
                SetupFluid(Files)
                If SimMode = 3 Then ReadReference()
                Solve()
                FillOutputs(T, p, h, s, v, RefOut)
                WriteReports()
                If SimMode = 2 Then WriteReference()
                Code = 0
            Catch ex As RunStopped
                ' The reports and reference files of the last finished run stay. The callers still read the state
                ' points (PostData shows its "unrealistic input" message for empty ones) and ERREF.txt (content
                ' asks to view diagnostics): they get the cycle where the iteration stood, and no message.
                FillOutputs(T, p, h, s, v, RefOut)
                Messages.Clear()
                Code = 2
            Catch ex As EngineFailure
                Messages.Add(ex.Message)
            Catch ex As Exception
                Messages.Add("The cycle calculation failed: " & ex.Message)
            End Try
            If Code = 1 Then
                Array.Clear(T, 0, T.Length) : Array.Clear(p, 0, p.Length) : Array.Clear(h, 0, h.Length)
                Array.Clear(s, 0, s.Length) : Array.Clear(v, 0, v.Length) : Array.Clear(RefOut, 0, RefOut.Length)
            End If
            Try
                File.WriteAllLines(Path.Combine(UserFolder, "ERREF.txt"), Messages.ToArray(), New UTF8Encoding(False))
            Catch ex As Exception
            End Try
            Return Code
        End Function

#Region "Units of the inputs"
        Private Function UserT(ByVal Value As Double) As Double
            If UnitSystem = 0 Then Return (Value - 32) * 5 / 9 + 273.15
            Return Value + hd(9) + 273.15
        End Function

        Private Function UserDT(ByVal Value As Double) As Double
            Return If(UnitSystem = 0, Value / 1.8, Value)
        End Function

        Private Function UserP(ByVal Value As Double) As Double
            Return If(UnitSystem = 0, Value * 6.8947, Value)
        End Function

        Private Function UserUA(ByVal Value As Double) As Double
            Return If(UnitSystem = 0, Value * 0.527527926, Value)
        End Function

        Private Function UserArea(ByVal Value As Double) As Double
            Return If(UnitSystem = 0, Value * 0.09290304, Value)
        End Function

        Private Function UserDiameter(ByVal Value As Double) As Double
            Return If(UnitSystem = 0, Value * 0.0254, Value)
        End Function
#End Region

#Region "Fluid properties (through the property entry points of Refrop9)"
        Private Sub SetupFluid(ByVal Files() As String)
            Dim ierr As Integer, herr As String = New String(" "c, 255)
            Dim Names As New List(Of String)
            nc = Math.Max(1, ii(4))
            For i As Integer = 0 To Math.Min(nc, Files.Length) - 1
                Dim Name As String = Clean(Files(i))
                If Name = "" Or Name = "." Then Continue For
                Names.Add(If(Path.IsPathRooted(Name), Name, "fluids\" & Name))
            Next
            If Names.Count = 0 Then Throw New EngineFailure("No refrigerant file was given.")
            nc = Names.Count
            Dim hmx As String = "fluids\hmx.bnc"
            Dim hrf As String = If(RefState = "", "DEF", RefState)
            Dim One(19) As Double
            One(0) = 1.0
            Array.Clear(x, 0, x.Length)
            If nc = 1 Then
                x(0) = 1.0
            Else
                ' Mass fractions (Hidden 0-4) to mole fractions with each component's molar mass.
                Dim Sum As Double = 0
                For i As Integer = 0 To nc - 1
                    Dim Wmi As Double
                    SETUPdll(1, Names(i) & "|", hmx, hrf, ierr, herr, 10000, 255, 3, 255)
                    If ierr > 0 Then Throw New EngineFailure("The refrigerant file " & Names(i) & " could not be loaded: " & Clean(herr))
                    WMOLdll(One(0), Wmi)
                    x(i) = hd(i) / Wmi
                    Sum += x(i)
                Next
                If Sum <= 0 Then Throw New EngineFailure("The mixture composition is empty.")
                For i As Integer = 0 To nc - 1
                    x(i) /= Sum
                Next
            End If
            SETUPdll(nc, String.Join("|", Names) & "|", hmx, hrf, ierr, herr, 10000, 255, 3, 255)
            If ierr > 0 Then Throw New EngineFailure("The refrigerant could not be loaded: " & Clean(herr))
            If nc > 1 Then
                Dim h0, s0, t0, p0 As Double
                SETREFdll(hrf, 2, x(0), h0, s0, t0, p0, ierr, herr, 3, 255)
            End If
            Dim dc As Double
            WMOLdll(x(0), wm)
            CRITPdll(x(0), Tcrit, Pcrit, dc, ierr, herr, 255)
            If wm <= 0 Or Tcrit <= 0 Or Pcrit <= 0 Then Throw New EngineFailure("The properties of the refrigerant could not be set up.")
        End Sub

        Private Function MakeState(ByVal T As Double, ByVal p As Double, ByVal D As Double, ByVal hMol As Double, ByVal sMol As Double, ByVal q As Double) As StatePoint
            Dim St As StatePoint
            St.T = T : St.p = p : St.q = q
            St.h = hMol / wm : St.s = sMol / wm
            St.v = If(D > 0, 1.0 / (D * wm), 0)
            Return St
        End Function

        Private Function TP(ByVal T As Double, ByVal p As Double) As StatePoint
            Dim D, Dl, Dv, q, e, h, s, cv, cp, w As Double, ierr As Integer, herr As String = New String(" "c, 255)
            Dim xl(19), xv(19) As Double
            TPFLSHdll(T, p, x(0), D, Dl, Dv, xl(0), xv(0), q, e, h, s, cv, cp, w, ierr, herr, 255)
            If ierr > 0 Or Double.IsNaN(h) Then Throw New EngineFailure(String.Format("No state found at T = {0:F2} K, p = {1:F2} kPa: {2}", T, p, Clean(herr)))
            Return MakeState(T, p, D, h, s, q)
        End Function

        ''' <summary>Saturated liquid (kph 1) or vapour (kph 2) at temperature T.</summary>
        Private Function SatT(ByVal T As Double, ByVal kph As Integer) As StatePoint
            Dim p, Dl, Dv, pp, e, h, s, cv, cp, w, hjt As Double, ierr As Integer, herr As String = New String(" "c, 255)
            Dim xl(19), xv(19) As Double
            If T >= Tcrit Then Throw New EngineFailure(String.Format("The saturation temperature {0:F2} K is not below the critical temperature {1:F2} K.", T, Tcrit))
            SATTdll(T, x(0), kph, p, Dl, Dv, xl(0), xv(0), ierr, herr, 255)
            If ierr > 0 Or p <= 0 Then Throw New EngineFailure(String.Format("No saturation state at T = {0:F2} K: {1}", T, Clean(herr)))
            Dim D As Double = If(kph = 1, Dl, Dv)
            THERMdll(T, D, x(0), pp, e, h, s, cv, cp, w, hjt)
            Return MakeState(T, p, D, h, s, If(kph = 1, 0, 1))
        End Function

        Private Function SatP(ByVal p As Double, ByVal kph As Integer) As StatePoint
            Dim T, Dl, Dv, pp, e, h, s, cv, cp, w, hjt As Double, ierr As Integer, herr As String = New String(" "c, 255)
            Dim xl(19), xv(19) As Double
            If p >= Pcrit Then Throw New EngineFailure(String.Format("The saturation pressure {0:F1} kPa is not below the critical pressure {1:F1} kPa.", p, Pcrit))
            SATPdll(p, x(0), kph, T, Dl, Dv, xl(0), xv(0), ierr, herr, 255)
            If ierr > 0 Or T <= 0 Then Throw New EngineFailure(String.Format("No saturation state at p = {0:F2} kPa: {1}", p, Clean(herr)))
            Dim D As Double = If(kph = 1, Dl, Dv)
            THERMdll(T, D, x(0), pp, e, h, s, cv, cp, w, hjt)
            Return MakeState(T, p, D, h, s, If(kph = 1, 0, 1))
        End Function

        Private Function PQ(ByVal p As Double, ByVal q As Double) As StatePoint
            Dim T, D, Dl, Dv, e, h, s, cv, cp, w As Double, ierr As Integer, herr As String = New String(" "c, 255)
            Dim xl(19), xv(19) As Double
            PQFLSHdll(p, q, x(0), 1, T, D, Dl, Dv, xl(0), xv(0), e, h, s, cv, cp, w, ierr, herr, 255)
            If ierr > 0 Then Throw New EngineFailure(String.Format("No two-phase state at p = {0:F2} kPa, q = {1:F3}: {2}", p, q, Clean(herr)))
            Return MakeState(T, p, D, h, s, q)
        End Function

        ''' <summary>State at pressure p with enthalpy (Entropy False) or entropy (Entropy True) equal to Target.</summary>
        Private Function PX(ByVal p As Double, ByVal Target As Double, ByVal Entropy As Boolean) As StatePoint
            Dim Lo, Hi As Double
            If p < Pcrit * 0.999 Then
                Dim L As StatePoint = SatP(p, 1), V As StatePoint = SatP(p, 2)
                Dim xL As Double = If(Entropy, L.s, L.h), xV As Double = If(Entropy, V.s, V.h)
                If Target >= xL And Target <= xV Then
                    ' Two-phase: quality by secant from the lever rule.
                    Dim q0 As Double = (Target - xL) / (xV - xL), q1 As Double
                    Dim S0 As StatePoint = PQ(p, q0)
                    Dim f0 As Double = If(Entropy, S0.s, S0.h) - Target
                    If Math.Abs(f0) < 0.000001 Then Return S0
                    q1 = Math.Min(1, Math.Max(0, q0 - f0 / (xV - xL)))
                    For k As Integer = 1 To 20
                        Dim S1 As StatePoint = PQ(p, q1)
                        Dim f1 As Double = If(Entropy, S1.s, S1.h) - Target
                        If Math.Abs(f1) < 0.000001 Or Math.Abs(f1 - f0) < 0.000000000001 Then Return S1
                        Dim q2 As Double = Math.Min(1, Math.Max(0, q1 - f1 * (q1 - q0) / (f1 - f0)))
                        q0 = q1 : f0 = f1 : q1 = q2
                    Next
                    Return PQ(p, q1)
                ElseIf Target > xV Then
                    Lo = V.T : Hi = V.T + 50
                    Do While If(Entropy, TP(Hi, p).s, TP(Hi, p).h) < Target And Hi < 2000
                        Lo = Hi : Hi += 100
                    Loop
                Else
                    Hi = L.T : Lo = Math.Max(L.T - 100, 0.45 * Tcrit)
                End If
            Else
                Lo = 0.45 * Tcrit : Hi = Tcrit + 100
                Do While If(Entropy, TP(Hi, p).s, TP(Hi, p).h) < Target And Hi < 2000
                    Lo = Hi : Hi += 100
                Loop
            End If
            ' Single phase: false position (Illinois) on T.
            Dim SLo As StatePoint = TP(Lo, p), SHi As StatePoint = TP(Hi, p)
            Dim fLo As Double = If(Entropy, SLo.s, SLo.h) - Target, fHi As Double = If(Entropy, SHi.s, SHi.h) - Target
            If fLo > 0 Then Return SLo
            If fHi < 0 Then Return SHi
            Dim Side As Integer = 0, Best As StatePoint = SLo
            For k As Integer = 1 To 100
                Dim Tn As Double = (Lo * fHi - Hi * fLo) / (fHi - fLo)
                Dim Sn As StatePoint = TP(Tn, p)
                Dim fn As Double = If(Entropy, Sn.s, Sn.h) - Target
                Best = Sn
                If Math.Abs(fn) < 0.0000001 * Math.Max(1, Math.Abs(Target)) Or Hi - Lo < 0.000001 Then Exit For
                If fn < 0 Then
                    Lo = Tn : fLo = fn
                    If Side = -1 Then fHi /= 2
                    Side = -1
                Else
                    Hi = Tn : fHi = fn
                    If Side = 1 Then fLo /= 2
                    Side = 1
                End If
            Next
            Return Best
        End Function

        Private Function PH(ByVal p As Double, ByVal h As Double) As StatePoint
            Return PX(p, h, False)
        End Function

        Private Function Compress(ByVal Inlet As StatePoint, ByVal pOut As Double, ByVal Eff As Double, ByVal ElEff As Double) As StatePoint
            Dim Ideal As StatePoint = PX(pOut, Inlet.s, True)
            Dim h As Double = Inlet.h + (Ideal.h - Inlet.h) / Eff
            ' Motor waste heat allocated to the suction gas ends up in the discharge gas.
            If ii(12) = 1 Then h = Inlet.h + (Ideal.h - Inlet.h) / (Eff * ElEff)
            Return PH(pOut, h)
        End Function
#End Region

#Region "Cycle"
        Private Sub Solve()
            Dim Tei As Double = UserT(hd(36)), Teo As Double = UserT(hd(37))
            Dim Tci As Double = UserT(hd(43)), Tco As Double = UserT(hd(44))
            If Tei <= Teo Then Throw New EngineFailure("The evaporator heat-transfer-fluid outlet temperature must be below its inlet temperature.")
            If TransMode < 4 And Tci >= Tco Then Throw New EngineFailure("The condenser heat-transfer-fluid outlet temperature must be above its inlet temperature.")
            If TransMode < 4 And Tco <= Tei Then Throw New EngineFailure("The condenser heat-transfer-fluid temperatures must be above the evaporator ones.")
            If ii(3) = 1 And CycleType = 0 And (hd(5) <= 0 Or hd(5) > 1 Or hd(7) <= 0) Then Throw New EngineFailure("The compressor efficiencies must lie between 0 and 1.")
            If ii(3) = 2 And hd(100) = 0 And hd(110) = 0 Then Throw New EngineFailure("The compressor map has no coefficients.")
            If SimMode <> 3 And ii(6) = 1 And hd(8) <= 0 Then Throw New EngineFailure("The capacity must be positive.")
            If SimMode <> 3 And ii(19) = 1 Then
                UAevap = UserUA(hd(38)) : UAcond = UserUA(hd(45))
                If UAevap <= 0 Or (TransMode < 4 And UAcond <= 0) Then Throw New EngineFailure("The heat-exchanger UA values must be positive.")
            End If

            Dim Optimize As Boolean = False
            ParamA = 0.5 : ParamB = 0.5
            If TransMode = 5 Then Optimize = True
            If CycleType = 1 And hd(22) <= 0 Then Optimize = True
            If CycleType = 3 And ii(11) = 2 Then Optimize = True
            If TransMode = 4 Then
                PGasCooler = hd(11)
                If PGasCooler <= Pcrit Then Messages.Add(String.Format("The imposed gas-cooler pressure {0:F1} kPa is not above the critical pressure {1:F1} kPa.", PGasCooler, Pcrit))
            End If
            If Optimize Then
                ParamA = Golden(Function(a As Double) TryCop(a, ParamB), 0.03, 0.97)
                If CycleType = 3 Then
                    ParamB = Golden(Function(b As Double) TryCop(ParamA, b), 0.03, 0.97)
                    ParamA = Golden(Function(a As Double) TryCop(a, ParamB), 0.03, 0.97)
                End If
            End If
            Balance(ParamA, ParamB)
        End Sub

        Private Function TryCop(ByVal a As Double, ByVal b As Double) As Double
            Try
                Balance(a, b)
                Return Qnet() / Wtotal()
            Catch ex As EngineFailure
                Return Double.NegativeInfinity
            End Try
        End Function

        Private Shared Function Golden(ByVal f As Func(Of Double, Double), ByVal a As Double, ByVal b As Double) As Double
            Dim r As Double = (Math.Sqrt(5) - 1) / 2
            Dim c As Double = b - r * (b - a), d As Double = a + r * (b - a)
            Dim fc As Double = f(c), fd As Double = f(d)
            For k As Integer = 1 To 30
                If Stopping Or b - a < 0.002 Then Exit For
                If fc >= fd Then
                    b = d : d = c : fd = fc : c = b - r * (b - a) : fc = f(c)
                Else
                    a = c : c = d : fc = fd : d = a + r * (b - a) : fd = f(d)
                End If
            Next
            Return (a + b) / 2
        End Function

        ''' <summary>
        ''' Finds the evaporator and condenser dew temperatures that satisfy both heat-exchanger balances.
        ''' a and b place the gas-cooler or intermediate pressures (0..1) when these are optimised.
        ''' </summary>
        Private Sub Balance(ByVal a As Double, ByVal b As Double)
            Dim Tei As Double = UserT(hd(36)), Teo As Double = UserT(hd(37))
            Dim Tci As Double = UserT(hd(43)), Tco As Double = UserT(hd(44))
            Dim Trans As Boolean = TransMode >= 4
            Te = Teo - 5 : Tc = If(Trans, Tcrit - 10, Tco + 5)
            If TransMode = 5 Then PGasCooler = Pcrit * (1.01 + 0.8 * a)
            Dim Relax As Double = If(SimMode = 3, 0.5, 1.0)
            Dim Converged As Boolean = False
            For It As Integer = 1 To 300
                EvalCycle(a, b)
                LmtdEvap = If(UAevap > 0, Qevap * 1000 / UAevap, UserDT(hd(38)))
                If LmtdEvap <= 0 Then Throw New EngineFailure("The evaporator UA or temperature difference must be positive.")
                Dim TrE As Double = MeanRefT(Tei, Teo, LmtdEvap)
                Dim dE As Double = TrE - (Pt(8).T + Pt(9).T) / 2
                Dim dC As Double = 0
                If Not Trans Then
                    LmtdCond = If(UAcond > 0, Qcond * 1000 / UAcond, UserDT(hd(45)))
                    If LmtdCond <= 0 Then Throw New EngineFailure("The condenser UA or temperature difference must be positive.")
                    dC = MeanRefT(Tci, Tco, LmtdCond) - (Pt(4).T + Pt(5).T) / 2
                End If
                Te += Relax * dE
                Tc += Relax * dC
                If Tc >= Tcrit - 0.2 Then Throw New EngineFailure(String.Format("The condensing temperature needed ({0:F2} K) reaches the critical temperature of the refrigerant ({1:F2} K); use a gas cooler (transcritical cycle) or lower the condenser temperatures.", Tc, Tcrit))
                If Te >= Tc Then Throw New EngineFailure("The evaporating temperature needed is above the condensing temperature.")
                If Math.Abs(dE) < 0.00001 And Math.Abs(dC) < 0.00001 Then
                    Converged = True
                    Exit For
                End If
                If Stopping Then Exit For
            Next
            EvalCycle(a, b)
            If Stopping Then Throw New RunStopped()
            If Not Converged Then Throw New EngineFailure("The heat-exchanger balances did not converge.")
        End Sub

        ''' <summary>Refrigerant temperature that gives the mean temperature difference Lmtd with a fluid going from Tin to Tout.</summary>
        Private Shared Function MeanRefT(ByVal Tin As Double, ByVal Tout As Double, ByVal Lmtd As Double) As Double
            Dim r As Double = Math.Exp(Math.Abs(Tout - Tin) / Lmtd)
            Return (r * Tout - Tin) / (r - 1)
        End Function

        Private Function Qnet() As Double
            Return If(ii(12) = 2, Qevap - Qmotor, Qevap)
        End Function

        Private Function Wtotal() As Double
            Return Wel + hd(14) + hd(15) + hd(16)
        End Function

        Private Function Eff(ByVal i As Integer) As Double
            If hd(i) <= 0 Or hd(i) > 1 Then Throw New EngineFailure("The compressor efficiencies must lie between 0 and 1.")
            Return hd(i)
        End Function

        ''' <summary>All state points, flows and powers at the current Te and Tc.</summary>
        Private Sub EvalCycle(ByVal a As Double, ByVal b As Double)
            Dim Trans As Boolean = TransMode >= 4
            Array.Clear(Pt, 0, Pt.Length)
            Dim Sh As Double = hd(10), Sc As Double = If(Trans, 0, hd(12))
            Dim DropT As Boolean = ii(13) <> 2

            ' Evaporator
            Pt(9) = SatT(Te, 2)
            Dim p9 As Double = Pt(9).p
            DpEvap = If(DropT, If(UserDT(hd(19)) > 0, SatT(Te + UserDT(hd(19)), 2).p - p9, 0), UserP(hd(19)))
            If SimMode = 3 Then DpEvap = RefDpE
            Dim p8 As Double = p9 + DpEvap
            Pt(10) = If(Sh > 0.000001, TP(Te + Sh, p9), Pt(9))

            ' Condenser or gas cooler
            Dim p4 As Double
            If Trans Then
                p4 = PGasCooler
                Pt(6) = TP(hd(12) + 273.15, p4)
            Else
                Pt(4) = SatT(Tc, 2)
                p4 = Pt(4).p
                DpCond = If(DropT, If(UserDT(hd(20)) > 0, p4 - SatT(Tc - UserDT(hd(20)), 2).p, 0), UserP(hd(20)))
                If SimMode = 3 Then DpCond = RefDpC
                Pt(5) = SatP(p4 - DpCond, 1)
                Pt(6) = If(Sc > 0.000001, TP(Pt(5).T - Sc, Pt(5).p), Pt(5))
            End If
            Dim p3 As Double = p4
            Dim p2 As Double = If(hd(18) > 0 And Not Trans, SatT(Tc + hd(18), 2).p, p3)
            Dim p1 As Double = If(hd(17) > 0, SatT(Te - hd(17), 2).p, p9)
            Dim pe As Double = p1, pc As Double = p2

            ' Liquid-line/suction-line heat exchanger (single stage only)
            Dim Eps As Double = If(CycleType = 0, hd(13), 0)
            If Eps > 0 Then
                Pt(0) = TP(Pt(10).T + Eps * (Pt(6).T - Pt(10).T), p9)
                Pt(7) = PH(Pt(6).p, Pt(6).h - (Pt(0).h - Pt(10).h))
            Else
                Pt(0) = Pt(10)
                Pt(7) = Pt(6)
            End If
            Pt(1) = If(p1 < p9, PH(p1, Pt(0).h), Pt(0))

            Dim ElLow As Double = If(ii(3) = 1, Eff(If(CycleType = 0, 7, 27)), 1)
            Dim ElHigh As Double = ElLow
            Dim Shaft As Double
            mInj = 0
            Select Case CycleType
                Case 0
                    Pt(8) = PH(p8, Pt(7).h)
                    FlowsAndCompression(Pt(1), p2, If(ii(3) = 1, Eff(5), 1), ElLow)
                    mCond = mEvap
                    Shaft = mEvap * (Pt(2).h - Pt(1).h)
                Case 1
                    pInt = IntermediatePressure(hd(22), pe, pc, a)
                    Pt(17) = PH(pInt, Pt(7).h)
                    Pt(18) = SatP(pInt, 1) : Pt(19) = SatP(pInt, 2)
                    Pt(8) = PH(p8, Pt(18).h)
                    Dim xFlash As Double = (Pt(17).h - Pt(18).h) / (Pt(19).h - Pt(18).h)
                    MassFlow(Pt(1), Pt(8), Eff(26))
                    mCond = mEvap / (1 - xFlash)
                    Pt(11) = Compress(Pt(1), pInt, Eff(24), ElLow)
                    Pt(12) = PH(pInt, (mEvap * Pt(11).h + (mCond - mEvap) * Pt(19).h) / mCond)
                    Pt(2) = Compress(Pt(12), p2, Eff(25), ElLow)
                    Shaft = mEvap * (Pt(11).h - Pt(1).h) + mCond * (Pt(2).h - Pt(12).h)
                Case 2
                    pInt = IntermediatePressure(hd(22), pe, pc, 0.5)
                    Pt(17) = PH(pInt, Pt(6).h)
                    Pt(12) = SatP(pInt, 2)
                    Pt(7) = If(Pt(6).T > Pt(17).T + 0.01, TP(Pt(17).T, Pt(6).p), Pt(6))
                    Pt(8) = PH(p8, Pt(7).h)
                    MassFlow(Pt(1), Pt(8), Eff(26))
                    mInj = mEvap * (Pt(6).h - Pt(7).h) / (Pt(12).h - Pt(17).h)
                    mCond = mEvap + mInj
                    ElHigh = Eff(31)
                    Pt(13) = Compress(Pt(1), pInt, Eff(24), ElLow)
                    Pt(11) = PH(pInt, (mEvap * Pt(13).h + mInj * Pt(12).h) / mCond)
                    Pt(2) = Compress(Pt(11), p2, Eff(28), ElHigh)
                    DisplacementHigh = mCond * Pt(11).v / Eff(30)
                    Shaft = mEvap * (Pt(13).h - Pt(1).h) + mCond * (Pt(2).h - Pt(11).h)
                Case Else
                    Dim Geo As Boolean = ii(11) <> 2
                    pInt2 = If(hd(22) > 0, hd(22), pe * Math.Pow(pc / pe, If(Geo, 2 / 3.0, 0.05 + 0.9 * b)))
                    pInt = If(hd(23) > 0, hd(23), pe * Math.Pow(pInt2 / pe, If(Geo, 0.5, 0.05 + 0.9 * a)))
                    If Not (pe < pInt And pInt < pInt2 And pInt2 < pc) Then Throw New EngineFailure(String.Format("The intermediate pressures ({0:F1} and {1:F1} kPa) must lie in order between the evaporator ({2:F1} kPa) and condenser ({3:F1} kPa) pressures.", pInt, pInt2, pe, pc))
                    Pt(17) = PH(pInt2, Pt(7).h)
                    Pt(18) = SatP(pInt2, 1) : Pt(16) = SatP(pInt2, 2)
                    Pt(19) = Pt(18)
                    Pt(20) = PH(pInt, Pt(18).h)
                    Pt(21) = SatP(pInt, 1) : Pt(12) = SatP(pInt, 2)
                    Pt(8) = PH(p8, Pt(21).h)
                    Dim xHigh As Double = (Pt(17).h - Pt(18).h) / (Pt(16).h - Pt(18).h)
                    Dim xLow As Double = (Pt(20).h - Pt(21).h) / (Pt(12).h - Pt(21).h)
                    MassFlow(Pt(1), Pt(8), Eff(26))
                    Dim mMid As Double = mEvap / (1 - xLow)
                    mCond = mMid / (1 - xHigh)
                    ElHigh = Eff(31)
                    Pt(11) = Compress(Pt(1), pInt, Eff(24), ElLow)
                    Pt(13) = PH(pInt, (mEvap * Pt(11).h + (mMid - mEvap) * Pt(12).h) / mMid)
                    Pt(14) = Compress(Pt(13), pInt2, Eff(25), ElLow)
                    Pt(15) = PH(pInt2, (mMid * Pt(14).h + (mCond - mMid) * Pt(16).h) / mCond)
                    Pt(2) = Compress(Compress(Pt(15), Math.Sqrt(pInt2 * p2), Eff(28), ElHigh), p2, Eff(29), ElHigh)
                    DisplacementHigh = mCond * Pt(15).v / Eff(30)
                    Shaft = mEvap * (Pt(11).h - Pt(1).h) + mMid * (Pt(14).h - Pt(13).h)
                    Dim ShaftHigh As Double = mCond * (Pt(2).h - Pt(15).h)
                    Wel = Shaft / ElLow + ShaftHigh / ElHigh
                    Shaft += ShaftHigh
            End Select
            If CycleType = 1 Then Wel = Shaft / ElLow
            If CycleType = 2 Then Wel = mEvap * (Pt(13).h - Pt(1).h) / ElLow + mCond * (Pt(2).h - Pt(11).h) / ElHigh
            If ii(12) = 1 And ii(3) = 1 Then Wel = Shaft ' the motor losses are already in the gas
            If CycleType = 0 And ii(3) = 2 Then Shaft = Wel
            Wshaft = Shaft
            Qmotor = If(ii(3) = 1 And ii(12) <> 1, Wel - Shaft, 0)

            Pt(3) = If(p3 < p2, PH(p3, Pt(2).h), Pt(2))
            If Trans Then
                Pt(4) = Pt(3)
                Pt(5) = Pt(6)
            End If
            Qevap = mEvap * (Pt(10).h - Pt(8).h)
            Qcond = mCond * (Pt(3).h - Pt(6).h) + If(ii(12) = 3, Qmotor, 0)
            If Pt(10).h < Pt(8).h Then Throw New EngineFailure("The evaporator inlet enthalpy is above its exit enthalpy.")
        End Sub

        ''' <summary>Evaporator flow from the imposed capacity or, in simulate mode, from the reference displacement.</summary>
        Private Sub MassFlow(ByVal Suction As StatePoint, ByVal EvapIn As StatePoint, ByVal VolEff As Double)
            Dim dh As Double = Pt(10).h - EvapIn.h
            If dh <= 0 Then Throw New EngineFailure("The evaporator inlet enthalpy is above its exit enthalpy.")
            If SimMode = 3 Then
                mEvap = RefDisp * VolEff / Suction.v
            Else
                mEvap = hd(8) / dh
            End If
            Displacement = mEvap * Suction.v / VolEff
        End Sub

        Private Function IntermediatePressure(ByVal Imposed As Double, ByVal pe As Double, ByVal pc As Double, ByVal a As Double) As Double
            Dim p As Double = If(Imposed > 0, Imposed, pe * Math.Pow(pc / pe, a))
            If p <= pe Or p >= pc Then Throw New EngineFailure(String.Format("The intermediate pressure {0:F1} kPa must lie between the evaporator ({1:F1} kPa) and condenser ({2:F1} kPa) pressures.", p, pe, pc))
            If p >= Pcrit Then Throw New EngineFailure("The intermediate pressure must be below the critical pressure.")
            Return p
        End Function

        ''' <summary>Single stage: mass flow, discharge state and electric power from efficiencies or from the compressor map.</summary>
        Private Sub FlowsAndCompression(ByVal Suction As StatePoint, ByVal p2 As Double, ByVal IsEff As Double, ByVal ElEff As Double)
            If ii(3) = 1 Then
                MassFlow(Suction, Pt(8), Eff(6))
                Pt(2) = Compress(Suction, p2, IsEff, ElEff)
                Wel = mEvap * (Pt(2).h - Suction.h) / ElEff
                Exit Sub
            End If
            ' Compressor map: polynomial of the suction and discharge dew temperatures (or pressures).
            Dim SI As Boolean = ii(20) = 1
            Dim Ts As Double = SatP(Suction.p, 2).T - 273.15, Td As Double = SatP(Math.Min(p2, Pcrit * 0.999), 2).T - 273.15
            Dim S As Double = If(SI, Ts, Ts * 1.8 + 32), D As Double = If(SI, Td, Td * 1.8 + 32)
            If ii(5) = 2 Then
                S = If(SI, Suction.p, Suction.p / 6.8947) : D = If(SI, p2, p2 / 6.8947)
            End If
            Dim Flow As Double = MapValue(100, S, D), Power As Double = MapValue(110, S, D)
            Dim ShRated As Double = If(SI, hd(70), hd(70) / 1.8), ScRated As Double = If(SI, hd(71), hd(71) / 1.8)
            Dim Rated As StatePoint = TP(SatP(Suction.p, 2).T + Math.Max(ShRated, 0.01), Suction.p)
            Dim mMap As Double
            If ii(5) = 1 Then
                mMap = If(SI, Flow, Flow / 7936.64)
            Else
                Dim Liquid As StatePoint = If(ScRated > 0.000001, TP(Pt(5).T - ScRated, Pt(5).p), Pt(5))
                mMap = If(SI, Flow, Flow * 0.29307107) / (Rated.h - Liquid.h)
            End If
            mMap *= Rated.v / Suction.v
            If mMap <= 0 Or Power <= 0 Then Throw New EngineFailure("The compressor map gives no flow or power at these conditions.")
            Dim dh As Double = Pt(10).h - Pt(8).h
            If dh <= 0 Then Throw New EngineFailure("The evaporator inlet enthalpy is above its exit enthalpy.")
            If SimMode = 3 Then
                MapMultiplier = RefDisp
            ElseIf ii(6) = 2 Then
                MapMultiplier = hd(8)
            Else
                MapMultiplier = hd(8) / dh / mMap
            End If
            mEvap = MapMultiplier * mMap
            Wel = MapMultiplier * Power
            Displacement = mEvap * Suction.v
            Pt(2) = PH(p2, Suction.h + Wel / mEvap)
        End Sub

        Private Function MapValue(ByVal First As Integer, ByVal S As Double, ByVal D As Double) As Double
            Dim c(9) As Double
            For i As Integer = 0 To 9
                c(i) = hd(First + i)
            Next
            If ii(5) = 2 Then Return c(0) + c(1) * S + c(2) * D + c(3) * S * S + c(4) * S * D + c(5) * D * D
            Dim v As Double = c(0) + c(1) * S + c(2) * D + c(3) * S * S + c(4) * S * D + c(5) * D * D + c(6) * S ^ 3 + c(7) * D * S * S + c(8) * S * D * D
            If ii(5) = 1 Then v += c(9) * D ^ 3
            Return v
        End Function
#End Region

#Region "Heat-exchanger reference values and reference files"
        Private Sub HxValues(ByVal RefOut() As Double)
            Dim Ae As Double = UserArea(hd(40)), De As Double = UserDiameter(hd(41)), Ne As Double = Math.Max(1, hd(42))
            Dim Ac As Double = UserArea(hd(47)), Dc As Double = UserDiameter(hd(48)), Nc As Double = Math.Max(1, hd(49))
            Dim UAe As Double = Qevap * 1000 / LmtdEvap
            Dim UAc As Double = If(LmtdCond > 0, Qcond * 1000 / LmtdCond, 0)
            HxSide(RefOut, 0, 2, 3, 6, mEvap, UAe, Ae, De, Ne, DpEvap, (Pt(8).v + Pt(10).v) / 2)
            If TransMode < 4 Then HxSide(RefOut, 1, 4, 5, 9, mCond, UAc, Ac, Dc, Nc, DpCond, (Pt(3).v + Pt(6).v) / 2)
        End Sub

        ''' <summary>
        ''' Mass flux per circuit, refrigerant-side resistance from a flux correlation (alpha = 20 G^0.8 d^-0.2 W/(m2 K)),
        ''' the HTF side as the rest of 1/UA, and the drop as an effective viscosity dp d^2 / (32 L u).
        ''' </summary>
        Private Shared Sub HxSide(ByVal RefOut() As Double, ByVal iFlux As Integer, ByVal iRef As Integer, ByVal iHtf As Integer, ByVal iFric As Integer,
                                  ByVal m As Double, ByVal UA As Double, ByVal Area As Double, ByVal Diam As Double, ByVal Circuits As Double, ByVal Dp As Double, ByVal vMean As Double)
            If Area <= 0 Or Diam <= 0 Or UA <= 0 Then Exit Sub
            Dim G As Double = m / (Circuits * Math.PI * Diam * Diam / 4)
            Dim Alpha As Double = 20 * Math.Pow(G, 0.8) * Math.Pow(Diam, -0.2)
            Dim RRef As Double = 1 / (Alpha * Area)
            Dim Length As Double = Area / (Math.PI * Diam * Circuits)
            RefOut(iFlux) = G
            RefOut(iRef) = RRef
            RefOut(iHtf) = Math.Max(0, 1 / UA - RRef)
            RefOut(iFric) = Dp * 1000 * Diam * Diam / (32 * Length * G * vMean)
        End Sub

        Private Function RefFile(ByVal Name As String) As String
            Return Path.Combine(UserFolder, Name)
        End Function

        Private Shared Function ReadNumbers(ByVal FileName As String, ByVal Count As Integer) As Double()
            Dim Values(Count - 1) As Double
            If File.Exists(FileName) Then
                Dim Lines() As String = File.ReadAllLines(FileName)
                For i As Integer = 0 To Math.Min(Count, Lines.Length) - 1
                    Double.TryParse(Lines(i).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Values(i))
                Next
            End If
            Return Values
        End Function

        Private Sub ReadReference()
            Dim UA() As Double = ReadNumbers(RefFile("DUA.dat"), 4), Dp() As Double = ReadNumbers(RefFile("DPD.dat"), 2)
            Dim Comp() As Double = ReadNumbers(RefFile("CompCoeff.dat"), 3)
            If UA(0) <= 0 Or Comp(0) <= 0 Then Throw New EngineFailure("No reference run was found: run an Impose case with Establish Reference first.")
            If CInt(Comp(2)) <> ii(3) Then Throw New EngineFailure("The reference run used the other compressor option (efficiencies or map); run a new reference.")
            RefUAe = UA(0) : RefUAc = UA(1) : RefAe = UA(2) : RefAc = UA(3)
            RefDpE = Dp(0) : RefDpC = Dp(1)
            RefDisp = Comp(0)
            ' The present heat-transfer areas scale the reference UA.
            Dim Ae As Double = UserArea(hd(40)), Ac As Double = UserArea(hd(47))
            UAevap = RefUAe * If(RefAe > 0 And Ae > 0, Ae / RefAe, 1)
            UAcond = RefUAc * If(RefAc > 0 And Ac > 0, Ac / RefAc, 1)
            If TransMode < 4 And UAcond <= 0 Then Throw New EngineFailure("The reference run has no condenser UA.")
        End Sub

        Private Sub WriteReference()
            Dim Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Dim UAc As Double = If(LmtdCond > 0, Qcond * 1000 / LmtdCond, 0)
            File.WriteAllLines(RefFile("DUA.dat"), {(Qevap * 1000 / LmtdEvap).ToString("R", Inv), UAc.ToString("R", Inv),
                                                   UserArea(hd(40)).ToString("R", Inv), UserArea(hd(47)).ToString("R", Inv)})
            File.WriteAllLines(RefFile("DPD.dat"), {DpEvap.ToString("R", Inv), DpCond.ToString("R", Inv)})
            File.WriteAllLines(RefFile("CompCoeff.dat"), {If(ii(3) = 2, MapMultiplier, Displacement).ToString("R", Inv), "0", ii(3).ToString(Inv)})
        End Sub
#End Region

#Region "Outputs"
        Private Function Shown() As Integer()
            Select Case CycleType
                Case 0 : Return {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
                Case 1 : Return {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 17, 18, 19}
                Case 2 : Return {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 17}
                Case Else : Return {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21}
            End Select
        End Function

        Private Sub FillOutputs(ByVal T() As Double, ByVal p() As Double, ByVal h() As Double, ByVal s() As Double, ByVal v() As Double, ByVal RefOut() As Double)
            For Each i As Integer In Shown()
                Dim PerMole As Double = If(CycleType = 3 And i > 10, wm, 1)
                T(i) = Pt(i).T : p(i) = Pt(i).p
                h(i) = Pt(i).h * PerMole : s(i) = Pt(i).s * PerMole : v(i) = Pt(i).v * PerMole
            Next
            HxValues(RefOut)
            RefOut(7) = 0 : RefOut(8) = 0 ' the glides PostData reads for a blend: none, a blend is pseudo-pure here
        End Sub

        Private Function CycleName() As String
            Select Case CycleType
                Case 0 : Return If(hd(13) > 0, "Single stage with liquid-line/suction-line heat exchanger", "Single stage")
                Case 1 : Return "Two-stage economizer (flash tank)"
                Case 2 : Return "Two-stage compression with intercooling"
                Case Else : Return "Three-stage economizer"
            End Select
        End Function

        ''' <summary>Writes dotput_SIK/SIC/ENG.txt (summary) and line_SIC/ENG.txt (line sizing).</summary>
        Private Sub WriteReports()
            Dim Names() As String = {"dotput_SIK.txt", "dotput_SIC.txt", "dotput_ENG.txt"}
            For u As Integer = 0 To 2
                File.WriteAllText(RefFile(Names(u)), Summary(u), New UTF8Encoding(False))
            Next
            File.WriteAllText(RefFile("line_SIC.txt"), Lines(1), New UTF8Encoding(False))
            File.WriteAllText(RefFile("line_ENG.txt"), Lines(2), New UTF8Encoding(False))
        End Sub

        ' Unit system u: 0 SI with K, 1 SI with °C, 2 I-P.
        Private Shared Function FT(ByVal u As Integer, ByVal TK As Double) As String
            Select Case u
                Case 0 : Return String.Format("{0,10:F2} K", TK)
                Case 1 : Return String.Format("{0,10:F2} °C", TK - 273.15)
                Case Else : Return String.Format("{0,10:F2} °F", (TK - 273.15) * 1.8 + 32)
            End Select
        End Function

        Private Shared Function FDT(ByVal u As Integer, ByVal dT As Double) As String
            Return If(u = 2, String.Format("{0,10:F2} °F", dT * 1.8), String.Format("{0,10:F2} K", dT))
        End Function

        Private Shared Function FP(ByVal u As Integer, ByVal p As Double) As String
            Return If(u = 2, String.Format("{0,10:F2} psi", p / 6.8947), String.Format("{0,10:F2} kPa", p))
        End Function

        Private Shared Function FQ(ByVal u As Integer, ByVal kW As Double) As String
            Return If(u = 2, String.Format("{0,10:F3} kBtu/h", kW / 0.29307107), String.Format("{0,10:F3} kW", kW))
        End Function

        Private Shared Function FM(ByVal u As Integer, ByVal kgs As Double) As String
            Return If(u = 2, String.Format("{0,10:F2} lb/h", kgs * 7936.64), String.Format("{0,10:F5} kg/s", kgs))
        End Function

        Private Shared Function FV(ByVal u As Integer, ByVal m3s As Double) As String
            Return If(u = 2, String.Format("{0,10:F3} ft³/min", m3s * 2118.88), String.Format("{0,10:F3} m³/h", m3s * 3600))
        End Function

        Private Shared Function FUA(ByVal u As Integer, ByVal WK As Double) As String
            Return If(u = 2, String.Format("{0,10:F2} Btu/(h °F)", WK / 0.527527926), String.Format("{0,10:F2} W/K", WK))
        End Function

        Private Function Summary(ByVal u As Integer) As String
            Dim sb As New StringBuilder
            Dim UnitName() As String = {"SI with K", "SI with °C", "I-P"}
            sb.AppendLine("CYCLE SIMULATION SUMMARY       " & RunDate)
            sb.AppendLine()
            sb.AppendLine("Refrigerant:            " & FluidName & If(nc > 1, "  (" & String.Join(" / ", x.Take(nc).Select(Function(v) v.ToString("F4"))) & " mole fractions)", ""))
            sb.AppendLine("Reference state:        " & RefState)
            sb.AppendLine("Cycle:                  " & CycleName() & If(TransMode >= 4, ", transcritical", ""))
            sb.AppendLine("Mode:                   " & If(SimMode = 3, "Simulate from the reference run", If(SimMode = 2, "Impose and establish reference", "Impose")))
            sb.AppendLine("Compressor:             " & If(ii(3) = 2, "map " & CompressorName, "efficiencies"))
            sb.AppendLine("Units:                  " & UnitName(u))
            sb.AppendLine()
            sb.AppendLine("PERFORMANCE")
            sb.AppendLine("  Cooling capacity              " & FQ(u, Qnet()))
            sb.AppendLine("  Heat rejected                 " & FQ(u, Qcond))
            sb.AppendLine("  Compressor power input        " & FQ(u, Wel))
            sb.AppendLine("  Fans and controls power       " & FQ(u, hd(14) + hd(15) + hd(16)))
            sb.AppendLine(String.Format("  COP (compressor only)         {0,10:F3}", Qnet() / Wel))
            sb.AppendLine(String.Format("  COP (with fans and controls)  {0,10:F3}", Qnet() / Wtotal()))
            sb.AppendLine("  Refrigerant mass flow, evap.  " & FM(u, mEvap))
            sb.AppendLine("  Refrigerant mass flow, cond.  " & FM(u, mCond))
            sb.AppendLine("  Compressor displacement       " & FV(u, Displacement))
            If CycleType >= 2 Then sb.AppendLine("  High-pressure displacement    " & FV(u, DisplacementHigh))
            sb.AppendLine(String.Format("  Pressure ratio                {0,10:F3}", Pt(2).p / Pt(1).p))
            If CycleType > 0 Then sb.AppendLine("  Intermediate pressure         " & FP(u, pInt))
            If CycleType = 3 Then sb.AppendLine("  High intermediate pressure    " & FP(u, pInt2))
            If TransMode >= 4 Then sb.AppendLine("  Gas-cooler pressure           " & FP(u, PGasCooler))
            sb.AppendLine()
            sb.AppendLine("EVAPORATOR")
            sb.AppendLine("  HTF inlet / outlet            " & FT(u, UserT(hd(36))) & " / " & FT(u, UserT(hd(37))).Trim())
            sb.AppendLine("  Refrigerant inlet / exit      " & FT(u, Pt(8).T) & " / " & FT(u, Pt(10).T).Trim())
            sb.AppendLine("  Saturation (dew) temperature  " & FT(u, Pt(9).T))
            sb.AppendLine("  Pressure drop                 " & FP(u, Pt(8).p - Pt(9).p))
            sb.AppendLine("  Superheat                     " & FDT(u, hd(10)))
            sb.AppendLine("  LMTD                          " & FDT(u, LmtdEvap))
            sb.AppendLine("  UA                            " & FUA(u, Qevap * 1000 / LmtdEvap))
            sb.AppendLine()
            If TransMode >= 4 Then
                sb.AppendLine("GAS COOLER")
                sb.AppendLine("  Refrigerant inlet / exit      " & FT(u, Pt(3).T) & " / " & FT(u, Pt(6).T).Trim())
                sb.AppendLine("  Pressure                      " & FP(u, Pt(6).p))
            Else
                sb.AppendLine("CONDENSER")
                sb.AppendLine("  HTF inlet / outlet            " & FT(u, UserT(hd(43))) & " / " & FT(u, UserT(hd(44))).Trim())
                sb.AppendLine("  Refrigerant inlet / exit      " & FT(u, Pt(3).T) & " / " & FT(u, Pt(6).T).Trim())
                sb.AppendLine("  Saturation (dew) temperature  " & FT(u, Pt(4).T))
                sb.AppendLine("  Pressure drop                 " & FP(u, Pt(4).p - Pt(5).p))
                sb.AppendLine("  Subcooling                    " & FDT(u, hd(12)))
                sb.AppendLine("  LMTD                          " & FDT(u, LmtdCond))
                sb.AppendLine("  UA                            " & FUA(u, Qcond * 1000 / LmtdCond))
            End If
            sb.AppendLine()
            sb.AppendLine("STATE POINTS")
            Dim Hdr() As String = If(u = 2, {"°F", "psi", "Btu/lb", "Btu/(lb °F)", "ft³/lb"}, {If(u = 0, "K", "°C"), "kPa", "kJ/kg", "kJ/(kg K)", "m³/kg"})
            sb.AppendLine(String.Format("  {0,5} {1,10} {2,10} {3,10} {4,12} {5,10} {6,8}", "Point", "T", "p", "h", "s", "v", "Quality"))
            sb.AppendLine(String.Format("  {0,5} {1,10} {2,10} {3,10} {4,12} {5,10}", "", Hdr(0), Hdr(1), Hdr(2), Hdr(3), Hdr(4)))
            For Each i As Integer In Shown()
                Dim St As StatePoint = Pt(i)
                Dim Tv As Double = If(u = 0, St.T, If(u = 1, St.T - 273.15, (St.T - 273.15) * 1.8 + 32))
                Dim Pv As Double = If(u = 2, St.p / 6.8947, St.p)
                Dim Hv As Double = If(u = 2, St.h * 0.43021, St.h), Sv As Double = If(u = 2, St.s * 0.23901, St.s)
                Dim Vv As Double = If(u = 2, St.v / 0.06243, St.v)
                Dim Qs As String = If(St.q > 0 And St.q < 1, St.q.ToString("F3"), "")
                sb.AppendLine(String.Format("  {0,5} {1,10:F2} {2,10:F2} {3,10:F2} {4,12:F4} {5,10:F5} {6,8}", i + 1, Tv, Pv, Hv, Sv, Vv, Qs))
            Next
            Return sb.ToString()
        End Function

        Private Function Lines(ByVal u As Integer) As String
            Dim sb As New StringBuilder
            sb.AppendLine("LINE SIZING INFORMATION       " & RunDate)
            sb.AppendLine("Refrigerant: " & FluidName & "     Cycle: " & CycleName())
            sb.AppendLine("Inside diameters for the usual design velocities: suction 10, discharge 15, liquid 1 " & If(u = 2, "(m/s; 32.8, 49.2, 3.28 ft/s)", "m/s"))
            sb.AppendLine()
            LineBlock(sb, u, "SUCTION LINE (evaporator exit to compressor suction)", Pt(0), Pt(1), mEvap, 10, hd(17))
            LineBlock(sb, u, "DISCHARGE LINE (compressor discharge to condenser inlet)", Pt(2), Pt(3), mCond, 15, hd(18))
            LineBlock(sb, u, "LIQUID LINE (condenser exit to expansion valve)", Pt(6), Pt(7), mCond, 1, 0)
            Return sb.ToString()
        End Function

        Private Shared Sub LineBlock(ByVal sb As StringBuilder, ByVal u As Integer, ByVal Title As String, ByVal Inlet As StatePoint, ByVal Outlet As StatePoint, ByVal m As Double, ByVal Velocity As Double, ByVal SatDrop As Double)
            Dim Vol As Double = m * Inlet.v
            Dim Diam As Double = Math.Sqrt(4 * Vol / (Math.PI * Velocity))
            sb.AppendLine(Title)
            sb.AppendLine("  Inlet temperature / pressure    " & FT(u, Inlet.T) & "  " & FP(u, Inlet.p))
            sb.AppendLine("  Outlet temperature / pressure   " & FT(u, Outlet.T) & "  " & FP(u, Outlet.p))
            sb.AppendLine("  Saturation temperature drop     " & FDT(u, SatDrop))
            sb.AppendLine("  Mass flow rate                  " & FM(u, m))
            If u = 2 Then
                sb.AppendLine(String.Format("  Density                         {0,10:F3} lb/ft³", 1 / Inlet.v / 16.019))
                sb.AppendLine(String.Format("  Volume flow rate                {0,10:F3} ft³/min", Vol * 2118.88))
                sb.AppendLine(String.Format("  Inside diameter                 {0,10:F3} in", Diam / 0.0254))
            Else
                sb.AppendLine(String.Format("  Density                         {0,10:F3} kg/m³", 1 / Inlet.v))
                sb.AppendLine(String.Format("  Volume flow rate                {0,10:F3} m³/h", Vol * 3600))
                sb.AppendLine(String.Format("  Inside diameter                 {0,10:F2} mm", Diam * 1000))
            End If
            sb.AppendLine()
        End Sub
#End Region

    End Class

End Namespace
