' Stand-in for the Windows DLLs behind module Refrop9: the thermophysical-property library and the cycle
' engine (CYCLEDHX_V1, DETECTSUB), which can't run here. See README.md.
Namespace CYCLE_D_HX

    Public Module Refrop9

        Public Sub SETUPdll(ByRef nc As Integer, ByRef hfld As String, ByRef hfmix As String, ByRef hrf As String, ByRef ierr As Integer, ByRef herr As String,
                            ByRef ln1 As Integer, ByRef ln2 As Integer, ByRef ln3 As Integer, ByRef ln4 As Integer)
        End Sub

        Public Sub SETREFdll(ByRef hrf As String, ByRef ixflag As Integer, ByRef x0 As Double, ByRef h0 As Double, ByRef s0 As Double, ByRef t0 As Double, ByRef p0 As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln1 As Integer, ByRef ln2 As Integer)
        End Sub

        Public Sub SATSPLNdll(ByRef x As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub CRITPdll(ByRef x As Double, ByRef tc As Double, ByRef pc As Double, ByRef dc As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub WMOLdll(ByRef x As Double, ByRef wm As Double)
        End Sub

        Public Sub SATTdll(ByRef t As Double, ByRef x As Double, ByRef kph As Integer, ByRef p As Double, ByRef Dl As Double, ByRef Dv As Double,
                           ByRef xliq As Double, ByRef xvap As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub SATPdll(ByRef p As Double, ByRef x As Double, ByRef kph As Integer, ByRef t As Double, ByRef Dl As Double, ByRef Dv As Double,
                           ByRef xliq As Double, ByRef xvap As Double, ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub THERMdll(ByRef t As Double, ByRef D As Double, ByRef x As Double, ByRef p As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double,
                            ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double, ByRef hjt As Double)
        End Sub

        Public Sub TQFLSHdll(ByRef t As Double, ByRef q As Double, ByRef x As Double, ByRef kq As Integer, ByRef p As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub PQFLSHdll(ByRef p As Double, ByRef q As Double, ByRef x As Double, ByRef kq As Integer, ByRef t As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
        End Sub

        Public Sub TPFLSHdll(ByRef t As Double, ByRef p As Double, ByRef x As Double, ByRef D As Double, ByRef Dl As Double, ByRef Dv As Double,
                             ByRef xliq As Double, ByRef xvap As Double, ByRef q As Double, ByRef e As Double, ByRef h As Double, ByRef s As Double, ByRef Cv As Double, ByRef Cp As Double, ByRef w As Double,
                             ByRef ierr As Integer, ByRef herr As String, ByRef ln As Integer)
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
