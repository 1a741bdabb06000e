''' <summary>
''' Wraps property calls through Refrop9 for one fluid or mixture and keeps the results of the
''' latest call in private fields. CAllRefpropSetUp must run first: it loads the fluid files, sets
''' the reference state, and caches the critical point and molar mass. The saturation and flash
''' methods then pass the shared composition x to the library and overwrite the subset of fields
''' each call returns. The read-only properties expose those fields, deriving mass-basis values from
''' the molar mass.
''' </summary>
Public Class RefpropClass

    Private val_FluidsFolder As String
    Private val_hrf_Int As Integer
    ''' <summary>
    ''' VB bounds are upper indices, so hfld holds 10000 chars and herr and hfmix 255 each, matching
    ''' the lengths 10000 and 255 passed to SETUPdll; val_hrf holds the three-letter reference-state
    ''' code.
    ''' </summary>
    Private hfld(9999), herr(254), hfmix(254), val_hrf(2) As Char
    Private val_ierr As Integer
    Private kq As Integer
    Private Const MaxComps As Integer = 20
    Private kr As Integer
    Private nroot As Integer
    Private ix As Integer
    Private t0ref, h0ref, x0ref, s0ref, p0ref As Double
    Public x(MaxComps - 1), xmm(MaxComps - 1) As Double
    Private xliq(MaxComps - 1), xvap(MaxComps - 1) As Double
    Private val_tc, val_pc, val_dc, val_t, val_p, val_d, val_Dl, val_Dv, val_q, val_Wm, e, val_h, val_s, val_Cv, val_Cp, w, z, hjt, a, g, xkappa, beta, dPdD, d2PdD2, dPdT, dDdT, dDdP, d2PT2, d2PdTD, spare3, spare4 As Double

    Public Sub New()
        val_hrf_Int = BordConditions.RefState
        val_FluidsFolder = ApplicationFolder
    End Sub
    Public ReadOnly Property hrf As Char()
        Get
            Return val_hrf
        End Get
    End Property
    Public ReadOnly Property FluidsFolder As String
        Get
            Return val_FluidsFolder
        End Get
    End Property
    Public ReadOnly Property ierr() As Integer
        Get
            Return val_ierr
        End Get
    End Property
    Public ReadOnly Property tc() As Double
        Get
            Return val_tc
        End Get
    End Property
    Public ReadOnly Property pc() As Double
        Get
            Return val_pc
        End Get
    End Property
    Public ReadOnly Property dc_MolarBasis() As Double
        Get
            Return val_dc
        End Get
    End Property
    ''' <summary>
    ''' Mass-basis densities multiply by molar mass, e.g. d = 10 with Wm = 100 gives 1000; Wm stays
    ''' 0 until setup runs.
    ''' </summary>
    Public ReadOnly Property dc_MassBasis() As Double
        Get
            Return val_dc * val_Wm
        End Get
    End Property
    Public ReadOnly Property wm() As Double
        Get
            Return val_Wm
        End Get
    End Property
    Public ReadOnly Property t() As Double
        Get
            Return val_t
        End Get
    End Property
    Public ReadOnly Property p() As Double
        Get
            Return val_p
        End Get
    End Property
    Public ReadOnly Property DMolarBasis() As Double
        Get
            Return val_d
        End Get
    End Property
    Public ReadOnly Property DMassBasis() As Double
        Get
            Return val_d * val_Wm
        End Get
    End Property
    Public ReadOnly Property DlMolarBasis() As Double
        Get
            Return val_Dl
        End Get
    End Property
    Public ReadOnly Property DvMolarBasis() As Double
        Get
            Return val_Dv
        End Get
    End Property
    Public ReadOnly Property DlMassBasis() As Double
        Get
            Return val_Dl * val_Wm
        End Get
    End Property
    Public ReadOnly Property DvMassBasis() As Double
        Get
            Return val_Dv * val_Wm
        End Get
    End Property
    Public ReadOnly Property q() As Double
        Get
            Return val_q
        End Get
    End Property
    Public ReadOnly Property hMolarBasis() As Double
        Get
            Return val_h
        End Get
    End Property
    ''' <summary>
    ''' Mass-basis energies and heat capacities divide by molar mass instead, e.g. h = 20000 with Wm
    ''' = 100 gives 200; with Wm still 0 they return Infinity or NaN.
    ''' </summary>
    Public ReadOnly Property hMassBasis() As Double
        Get
            Return val_h / val_Wm
        End Get
    End Property
    Public ReadOnly Property sMolarBasis() As Double
        Get
            Return val_s
        End Get
    End Property
    Public ReadOnly Property sMassBasis() As Double
        Get
            Return val_s / val_Wm
        End Get
    End Property
    Public ReadOnly Property CvMolarBasis() As Double
        Get
            Return val_Cv
        End Get
    End Property
    Public ReadOnly Property CvMassBasis() As Double
        Get
            Return val_Cv / val_Wm
        End Get
    End Property
    Public ReadOnly Property CpMolarBasis() As Double
        Get
            Return val_Cp
        End Get
    End Property
    Public ReadOnly Property CpMassBasis() As Double
        Get
            Return val_Cp / val_Wm
        End Get
    End Property
    Public Sub CAllRefpropSetUp(ByVal TypeRefrigerant As Integer, ByVal FluidMixFeature As GlobalModule.FluidFeatureSTR)
        Dim hfl, hmx As String
        Dim habpr(2) As Char
        Dim hfld1, hfm, hmixx As String
        Dim nc As Integer
        hfl = ""
        hmx = ""
        ' Codes 1 to 3 select NBP, ASH and IIR; 0 and any other code fall back to "DEF".
        If val_hrf_Int = 0 Then
            val_hrf = "DEF"
        ElseIf val_hrf_Int = 1 Then
            val_hrf = "NBP"
        ElseIf val_hrf_Int = 2 Then
            val_hrf = "ASH"
        ElseIf val_hrf_Int = 3 Then
            val_hrf = "IIR"
        Else
            val_hrf = "DEF"
        End If
        ' Right checks for a trailing backslash, so both "C:\App" and "C:\App\" yield
        ' "C:\App\fluids\" followed by the file name.
        If TypeRefrigerant = 0 Then
            If Right(val_FluidsFolder, 1) = "\" Then
                hfl = val_FluidsFolder & "fluids\" & FluidMixFeature.FileName
            Else
                hfl = val_FluidsFolder & "\fluids\" & FluidMixFeature.FileName
            End If
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            If FluidMixFeature.nc = 2 Then
                hfl = "fluids\" & FluidMixFeature.comp(0) & "|fluids\" & FluidMixFeature.comp(1) & "|"
            ElseIf FluidMixFeature.nc = 3 Then
                hfl = "fluids\" & FluidMixFeature.comp(0) & "|fluids\" & FluidMixFeature.comp(1) & "|fluids\" & FluidMixFeature.comp(2) & "|"
            ElseIf FluidMixFeature.nc = 4 Then
                hfl = "fluids\" & FluidMixFeature.comp(0) & "|fluids\" & FluidMixFeature.comp(1) & "|fluids\" & FluidMixFeature.comp(2) & "|fluids\" & FluidMixFeature.comp(3) & "|"
            ElseIf FluidMixFeature.nc = 5 Then
                hfl = "fluids\" & FluidMixFeature.comp(0) & "|fluids\" & FluidMixFeature.comp(1) & "|fluids\" & FluidMixFeature.comp(2) & "|fluids\" & FluidMixFeature.comp(3) & "|fluids\" & FluidMixFeature.comp(4) & "|"
            End If

            hmx = "fluids\hmx.bnc"
            ' Only mixtures copy their mole fractions into x; an X longer than MaxComps (20) makes
            ' Array.Copy throw outside the Try.
            Array.Copy(FluidMixFeature.X, x, FluidMixFeature.X.Length)
        End If

        ' Setting the current directory lets the relative "fluids\..." names resolve against the
        ' fluids folder.
        My.Computer.FileSystem.CurrentDirectory = FluidsFolder
        nc = FluidMixFeature.nc

        Array.ConstrainedCopy(CType(hfl, Char()), 0, hfld, 0, hfl.Length)
        Array.ConstrainedCopy(CType(hmx, Char()), 0, hfmix, 0, hmx.Length)
        Try
            ' Assigning the Char buffers to strings converts the whole buffer, so the strings
            ' passed keep the full buffer length, with unused positions as null chars.
            hfld1 = hfld
            hfm = hfmix

            Refrop9.SETUPdll(nc, hfld1, hfm, _
                             val_hrf, _
                             val_ierr, herr, _
                             10000, 255, 3, 255)
            If FluidMixFeature.nc > 1 Then
                hmixx = val_hrf
                Refrop9.SETREFdll(hmixx, 2, FluidMixFeature.X(0), _
                                  h0ref, s0ref, t0ref, p0ref, val_ierr, herr, 3, _
                                  255)
            End If

            ' The critical point and molar mass are computed once here and cached for tc, pc, dc
            ' and every mass-basis property.
            Refrop9.SATSPLNdll(x(0), val_ierr, herr, 255)
            Refrop9.CRITPdll(x(0), val_tc, val_pc, val_dc, val_ierr, herr, 255)
            Refrop9.WMOLdll(x(0), val_Wm)
        Catch ex As Exception
            MsgBox("An exception occurred during Refprop Setup, please restart the program and try again.")
        End Try

    End Sub

    Public Sub SatT(ByVal t As Double, ByVal Bub_Dew As String)

        My.Computer.FileSystem.CurrentDirectory = val_FluidsFolder
        val_t = t
        Dim pCalc As Double
        ' Phase flag 2 goes with "Dew" and 1 with "Bub"; any other text skips SATTdll, so THERMdll
        ' runs with the new t but with Dl and Dv left from an earlier call.
        If Bub_Dew = "Dew" Then
            Refrop9.SATTdll(val_t, x(0), 2, val_p, val_Dl, val_Dv, xliq(0), xvap(0), val_ierr, herr, 255)
        ElseIf Bub_Dew = "Bub" Then
            Refrop9.SATTdll(val_t, x(0), 1, val_p, val_Dl, val_Dv, xliq(0), xvap(0), val_ierr, herr, 255)
        End If
        ' h, s, Cv and Cp are evaluated at Dv for the dew point and at Dl otherwise; pCalc is
        ' discarded, so p keeps the saturation pressure.
        Refrop9.THERMdll(val_t, If(Bub_Dew = "Dew", val_Dv, val_Dl), x(0), pCalc, e, val_h, val_s, val_Cv, val_Cp, w, hjt)

    End Sub

    Public Sub SatP(ByVal p As Double)

        My.Computer.FileSystem.CurrentDirectory = val_FluidsFolder
        val_p = p
        ' The phase flag is always 2, the value SatT uses for "Dew"; THERMdll then evaluates at Dl
        ' and receives val_p in the pressure slot that SatT routes to the discarded pCalc.
        Refrop9.SATPdll(val_p, x(0), 2, val_t, val_Dl, val_Dv, xliq(0), xvap(0), val_ierr, herr, 255)
        Refrop9.THERMdll(val_t, val_Dl, x(0), val_p, e, val_h, val_s, val_Cv, val_Cp, w, hjt)
    End Sub

    Public Sub TQFLSH(ByVal t As Double, ByVal q As Double)
        My.Computer.FileSystem.CurrentDirectory = val_FluidsFolder
        val_t = t
        val_q = q
        Refrop9.TQFLSHdll(val_t, val_q, x(0), 2, val_p, val_d, val_Dl, val_Dv, xliq(0), xvap(0), e, val_h, val_s, val_Cv, val_Cp, w, val_ierr, herr, 255)

    End Sub

    Public Sub PQFLSH(ByVal p As Double, ByVal q As Double)
        My.Computer.FileSystem.CurrentDirectory = val_FluidsFolder
        val_p = p
        val_q = q
        Refrop9.PQFLSHdll(val_p, val_q, x(0), 2, val_t, val_d, val_Dl, val_Dv, xliq(0), xvap(0), e, val_h, val_s, val_Cv, val_Cp, w, val_ierr, herr, 255)
    End Sub

    Public Sub TPFLSH(ByVal t As Double, ByVal p As Double)
        My.Computer.FileSystem.CurrentDirectory = val_FluidsFolder
        val_t = t
        val_p = p
        ' Here val_q is filled by the call, so after TPFLSH q reflects the given t and p, whereas
        ' TQFLSH and PQFLSH store it from their caller.
        Refrop9.TPFLSHdll(val_t, val_p, x(0), val_d, val_Dl, val_Dv, xliq(0), xvap(0), val_q, e, val_h, val_s, val_Cv, val_Cp, w, val_ierr, herr, 255)
    End Sub
End Class
