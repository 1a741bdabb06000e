Imports System.Reflection

''' <summary>
''' Job 3: the refrigerant of an analysis (pure fluid, predefined mixture, new mixture) through the
''' dialogs that frmInput opens, the property library behind them (RefpropClass) and the fluid data.
''' </summary>
Public Class FluidTests

    ''' <summary>Runs Act once on the first visible form of type T (a modal dialog opened after this call).</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal Act As Action(Of T))
        Dim Waiter As New Timer With {.Interval = 100}
        AddHandler Waiter.Tick, Sub()
                                    Dim F = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                    If F Is Nothing Then Return
                                    Waiter.Stop()
                                    Act(F)
                                End Sub
        Waiter.Start()
    End Sub

    ''' <summary>File > New analysis in a main window shown as the program shows it; Act gets the analysis.</summary>
    Private Shared Sub InNewAnalysis(ByVal Act As Action(Of frmInput))
        WithMessages(Sub()
                         Dim Main As New FormMain
                         Main.Show()
                         Pump()
                         Main.NewToolStripMenuItem.PerformClick()
                         Pump()
                         Try
                             Act(Main.MdiChildren.OfType(Of frmInput).Single())
                         Finally
                             Main.Close()
                         End Try
                     End Sub)
    End Sub

    ''' <summary>Selects the list row whose Column holds Value (lists are bound to a DataView).</summary>
    Private Shared Sub SelectRow(ByVal List As ListBox, ByVal Column As String, ByVal Value As String)
        List.SelectedValue = CType(List.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CStr(r(Column)) = Value)(List.ValueMember)
    End Sub

    ''' <summary>Types Value into a cell of the composition grid as a user does (CellEndEdit runs).</summary>
    Private Shared Sub TypeCell(ByVal Grid As DataGridView, ByVal Col As Integer, ByVal Row As Integer, ByVal Value As Double)
        Grid.CurrentCell = Grid(Col, Row)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = CStr(Value)
        Grid.EndEdit()
    End Sub

    ''' <summary>With formDefine open next: picks Files, OK, then Act on the FormMixComp it opens.</summary>
    Private Shared Sub OnDefine(ByVal Files() As String, ByVal Act As Action(Of FormMixComp))
        OnDialog(Of formDefine)(Sub(D)
                                    For Each FileName In Files
                                        SelectRow(D.lstAvailable, "NameFluidoFile", FileName)
                                        D.cmdAdd.PerformClick()
                                    Next
                                    OnDialog(Act)
                                    D.cmdOk.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub PureFluidChosenForAnalysisShowsItsCriticalPointAndInfo()
        Dim InfoTc As String = ""
        InNewAnalysis(Sub(Analysis)
                          OnDialog(Of FormPure)(Sub(P)
                                                    SelectRow(P.lstPure, "NameFluidoFile", "R134A.FLD")
                                                    OnDialog(Of FormPureInfo)(Sub(I)
                                                                                  InfoTc = I.lblCritTemp.Text
                                                                                  I.cmdOk.PerformClick()
                                                                              End Sub)
                                                    P.cmdInfo.PerformClick()
                                                    P.cmdOk.PerformClick()
                                                End Sub)
                          Analysis.cmdPureFluid.PerformClick()
                          Assert.Equal("R134a", Analysis.REfNameLBL.Text)
                          Assert.Equal(CStr(Math.Round(ConvertTc(374.21), 2)), Analysis.CritTLBL.Text)
                          Assert.StartsWith(CStr(Math.Round(ConvertTc(374.21), 2)), InfoTc)

                          ' Saturated R134a through RefpropClass (IIR): known 293 kPa and 199 kJ/kg at 0 °C, 1017 kPa at 40 °C.
                          Dim Saved As Integer = BordConditions.RefState
                          BordConditions.RefState = 3
                          Dim Props As New RefpropClass
                          BordConditions.RefState = Saved
                          Props.CAllRefpropSetUp(0, Analysis.PureFluidFeatureLocalIstance.FluidFeature)
                          Assert.Equal(374.21, Props.tc, 2)
                          Props.TQFLSH(273.15, 0)
                          Assert.InRange(Props.p, 290, 296)
                          Assert.Equal(200, Props.hMassBasis, 1)
                          Assert.Equal(1, Props.sMassBasis, 3)
                          Dim hLiquid As Double = Props.hMassBasis
                          Props.TQFLSH(273.15, 1)
                          Assert.InRange(Props.hMassBasis - hLiquid, 195, 204)
                          Props.SatT(313.15, "Bub")
                          Assert.InRange(Props.p, 1005, 1030)
                      End Sub)
    End Sub

    ''' <summary>The critical temperature as frmInput shows it in the current units.</summary>
    Private Shared Function ConvertTc(ByVal Tk As Double) As Double
        Select Case BordConditions.Unit
            Case "SI with °C" : Return ConvertUnit.TKtoTC(Tk)
            Case "I-P Inch-Pund" : Return ConvertUnit.TKtoTE(Tk)
        End Select
        Return Tk
    End Function

End Class
