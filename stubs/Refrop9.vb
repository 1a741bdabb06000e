' Stand-in for the Windows DLLs behind module Refrop9: the thermophysical-property library and the cycle
' engine (CYCLEDHX_V1, DETECTSUB), which can't run here. See README.md.
Imports System.Runtime.CompilerServices

Namespace CYCLE_D_HX

    Public Module Refrop9

        ' The property entry points below work on the fluid of the last SETUPdll through PropertyModel.vb;
        ' one lock serialises them (the cycle runs on a background thread). None throws: errors give
        ' ierr <> 0 and a message in herr.
        Private ReadOnly Gate As New Object
        Private Components() As FluidFile
        Private RefState As String = "DEF"
        Private Model As PropertyModel
        Private ModelX() As Double

        ''' <summary>Strings arrive padded with NULs.</summary>
        Private Function Clean(ByVal Text As String) As String
            If Text Is Nothing Then Return ""
            Return Text.Replace(ControlChars.NullChar, " ").Trim()
        End Function

        ''' <summary>
        ''' The model for composition x (an array passed as its first element; a pure fluid is x = 1
        ''' whatever x holds), rebuilt when the composition changes.
        ''' </summary>
        Private Function ModelFor(ByRef x As Double, ByRef ierr As Integer, ByRef herr As String) As PropertyModel
            If Components Is Nothing Then ierr = 100 : herr = "[error 100] no fluid set up" : Return Nothing
            Dim Xs(Components.Length - 1) As Double
            If Xs.Length = 1 Then
                Xs(0) = 1
            Else
                For i = 0 To Xs.Length - 1
                    Xs(i) = Unsafe.Add(x, i)
                Next
                If Xs.Any(Function(v) Not (v >= 0)) OrElse Xs.Sum() <= 0 Then ierr = 103 : herr = "[error 103] bad composition" : Return Nothing
            End If
            If Model Is Nothing OrElse Not Xs.SequenceEqual(ModelX) Then
                Model = New PropertyModel(Components, Xs)
                ModelX = Xs
                Model.SetReference(RefState, "")
            End If
            ierr = 0
            Return Model
        End Function

        ''' <summary>Writes the composition into an array passed as its first element (xliq, xvap).</summary>
        Private Sub PutComposition(ByRef Target As Double)
            For i = 0 To ModelX.Length - 1
                Unsafe.Add(Target, i) = ModelX(i)
            Next
        End Sub

        ''' <summary>Fills the flash outputs from a state.</summary>
        Private Sub PutState(ByVal St As FluidState, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double, ByRef xliq As Double, ByRef xvap As Double,
                             ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double)
            D = St.D : Dl = St.Dl : Dv = St.Dv : e = St.e : h = St.h : s = St.s : Cv = St.Cv : Cp = St.Cp : w = St.w
            PutComposition(xliq) : PutComposition(xvap)
        End Sub

        ''' <summary>
        ''' Loads nc fluid files: hfld is "fluids\A|fluids\B|" (folders stripped; looked for in fluids\
        ''' under the current directory, the program folder and the user folder) or a path. hfmix is not
        ''' used. hrf: DEF (IIR when the fluid has a saturated liquid at 0 °C, else NBP), NBP, ASH or IIR.
        ''' </summary>
        Public Sub SETUPdll(ByRef nc As Integer, ByRef hfld As String, ByRef hfmix As String, ByRef hrf As String, ByRef ierr As Integer, ByRef herr As String,
                            ByRef ln1 As Integer, ByRef ln2 As Integer, ByRef ln3 As Integer, ByRef ln4 As Integer)
            SyncLock Gate
                Try
                    Components = Nothing : Model = Nothing
                    RefState = Clean(hrf)
                    Dim Names = Clean(hfld).Split("|"c).Select(Function(n) n.Trim()).Where(Function(n) n <> "").ToArray()
                    If nc < 1 Or nc > 20 Or Names.Length < nc Then ierr = 101 : herr = "[SETUP error 101] " & nc & " components asked, " & Names.Length & " given" : Exit Sub
                    Dim Loaded(nc - 1) As FluidFile
                    For i = 0 To nc - 1
                        Loaded(i) = FluidFile.Read(Names(i), herr)
                        If Loaded(i) Is Nothing Then ierr = 101 : Exit Sub
                    Next
                    Components = Loaded
                    ierr = 0 : herr = ""
                    If nc = 1 Then
                        Model = New PropertyModel(Components, {1.0})
                        ModelX = {1.0}
                        ierr = Model.SetReference(RefState, herr)
                    End If
                Catch ex As Exception
                    ierr = 999 : herr = "[SETUP error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>Sets the reference state of a blend (applied at the composition of each later call); x0 is not read.</summary>
        Public Sub SETREFdll(ByRef hrf As String, ByRef ixflag As Integer, ByRef x0 As Double, ByRef h0 As Double, ByRef s0 As Double, ByRef t0 As Double, ByRef p0 As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln1 As Integer, ByRef ln2 As Integer)
            SyncLock Gate
                RefState = Clean(hrf) : Model = Nothing
                If {"DEF", "NBP", "ASH", "IIR"}.Contains(UCase(RefState)) Then
                    ierr = 0 : herr = ""
                Else
                    ierr = 22 : herr = "[SETREF error 22] unknown reference state " & RefState
                End If
            End SyncLock
        End Sub

        ''' <summary>Checks that the fluid and composition are usable (no splines are needed).</summary>
        Public Sub SATSPLNdll(ByRef x As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    ModelFor(x, ierr, herr)
                Catch ex As Exception
                    ierr = 999 : herr = "[SATSPL error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        Public Sub CRITPdll(ByRef x As Double, ByRef tc As Double, ByRef pc As Double, ByRef dc As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M IsNot Nothing Then tc = M.Tc : pc = M.Pc : dc = M.Dc
                Catch ex As Exception
                    ierr = 999 : herr = "[CRITP error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>Molar mass, g/mol; 0 when no fluid is set up.</summary>
        Public Sub WMOLdll(ByRef x As Double, ByRef wm As Double)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, 0, "")
                    wm = If(M Is Nothing, 0, M.Wm)
                Catch ex As Exception
                    wm = 0
                End Try
            End SyncLock
        End Sub

        ''' <summary>Saturation at t; kph (1 bubble, 2 dew) makes no difference for a pseudo-pure fluid.</summary>
        Public Sub SATTdll(ByRef t As Double, ByRef x As Double, ByRef kph As Integer, ByRef p As Double, ByRef Dl As Double, ByRef Dv As Double,
                           ByRef xliq As Double, ByRef xvap As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M Is Nothing Then Exit Sub
                    ierr = M.SatT(t, p, Dl, Dv, herr)
                    PutComposition(xliq) : PutComposition(xvap)
                Catch ex As Exception
                    ierr = 999 : herr = "[SATT error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        Public Sub SATPdll(ByRef p As Double, ByRef x As Double, ByRef kph As Integer, ByRef t As Double, ByRef Dl As Double, ByRef Dv As Double,
                           ByRef xliq As Double, ByRef xvap As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M Is Nothing Then Exit Sub
                    ierr = M.SatP(p, t, Dl, Dv, herr)
                    PutComposition(xliq) : PutComposition(xvap)
                Catch ex As Exception
                    ierr = 999 : herr = "[SATP error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>Properties at t and D; outputs are left alone when no fluid is set up or D is not positive.</summary>
        Public Sub THERMdll(ByRef t As Double, ByRef D As Double, ByRef x As Double, ByRef p As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double,
                            ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double, ByRef hjt As Double)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, 0, "")
                    If M Is Nothing Or Not (D > 0 And t > 0) Then Exit Sub
                    Dim St As New FluidState
                    M.Therm(t, D, St)
                    p = St.p : e = St.e : h = St.h : s = St.s : Cv = St.Cv : Cp = St.Cp : w = St.w : hjt = St.hjt
                Catch ex As Exception
                End Try
            End SyncLock
        End Sub

        ''' <summary>State at t and quality q (kq 1 molar, 2 mass: the same for a pseudo-pure fluid).</summary>
        Public Sub TQFLSHdll(ByRef t As Double, ByRef q As Double, ByRef x As Double, ByRef kq As Integer, ByRef p As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M Is Nothing Then Exit Sub
                    Dim St As New FluidState
                    ierr = M.TQ(t, q, St, herr)
                    If ierr = 0 Then p = St.p : PutState(St, D, Dl, Dv, xliq, xvap, e, h, s, Cv, Cp, w)
                Catch ex As Exception
                    ierr = 999 : herr = "[TQFLSH error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        Public Sub PQFLSHdll(ByRef p As Double, ByRef q As Double, ByRef x As Double, ByRef kq As Integer, ByRef t As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M Is Nothing Then Exit Sub
                    Dim St As New FluidState
                    ierr = M.PQ(p, q, St, herr)
                    If ierr = 0 Then t = St.T : PutState(St, D, Dl, Dv, xliq, xvap, e, h, s, Cv, Cp, w)
                Catch ex As Exception
                    ierr = 999 : herr = "[PQFLSH error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        ''' <summary>State at t and p; q is -998 (liquid), 998 (vapour) or 999 (supercritical).</summary>
        Public Sub TPFLSHdll(ByRef t As Double, ByRef p As Double, ByRef x As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef q As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
            SyncLock Gate
                Try
                    Dim M = ModelFor(x, ierr, herr)
                    If M Is Nothing Then Exit Sub
                    Dim St As New FluidState
                    ierr = M.TP(t, p, St, herr)
                    If ierr = 0 Then q = St.q : PutState(St, D, Dl, Dv, xliq, xvap, e, h, s, Cv, Cp, w)
                Catch ex As Exception
                    ierr = 999 : herr = "[TPFLSH error 999] " & ex.Message
                End Try
            End SyncLock
        End Sub

        Public Sub CYCLEDHX_V1(ByRef ReturnCode As Integer, ByRef IntegerInput As Integer, ByRef Hidden As Double, ByRef SizeComposition As Integer,
                               ByRef tout As Double, ByRef hout As Double, ByRef vOut As Double, ByRef pout As Double, ByRef sout As Double, ByRef RefDataOut As Double,
                               ByRef File1 As String, ByRef File2 As String, ByRef File3 As String, ByRef File4 As String, ByRef File5 As String, ByRef RefState As String,
                               ByRef CompressorDescription As String, ByRef FluidName As String, ByRef ApplicationPath As String, ByRef UserPath As String, ByRef RunDate As String)
            CycleEngine.Run(ReturnCode, IntegerInput, Hidden, SizeComposition, tout, hout, vOut, pout, sout, RefDataOut, {File1, File2, File3, File4, File5}, RefState, CompressorDescription, FluidName, ApplicationPath, UserPath, RunDate)
        End Sub

        Public Sub DETECTSUB(ByRef icontrol As Integer)
            CycleEngine.RequestStop(icontrol)
        End Sub

    End Module

End Namespace
