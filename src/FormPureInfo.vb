''' <summary>
''' Shows one fluid's fixed properties (critical temperature, pressure and density, molar mass,
''' normal boiling point, names and CAS number) in the unit system named by BordConditions.Unit. The
''' caller must assign FluidFeature before the form loads, because Load reads it once, converts the
''' numbers and writes them into labels. The unit suffixes come from DataTableUnits, row 0, 1 or 2,
''' chosen by the same Select that picks the conversions.
''' </summary>
Public Class FormPureInfo

    Friend FluidFeature As FluidFeatureSTR
    Private Sub FormPureInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Pc As Double = FluidFeature.pc
        Dim Tc As Double = FluidFeature.tc
        ' Critical density is multiplied by wm before display, so with dc 5 and wm 20 the label
        ' shows 100 before any conversion.
        Dim Dc As Double = FluidFeature.dc * FluidFeature.wm
        Dim Wm As Double = FluidFeature.wm
        Dim tnbpt As Double = FluidFeature.tnbpt
        Dim pressurestructure, temperaturestructure, densitystructure, masastructure As String

        ' An unrecognised unit string falls through to Case Else, which uses row 0 labels and
        ' converts nothing.
        Select Case BordConditions.Unit
            Case "SI with K"
                pressurestructure = DataTableUnits.Rows(0)("Pressure").ToString()
                temperaturestructure = DataTableUnits.Rows(0)("Temperature").ToString()
                densitystructure = DataTableUnits.Rows(0)("Density").ToString()
                masastructure = DataTableUnits.Rows(0)("MolecularMass").ToString()
            Case "SI with °C"
                pressurestructure = DataTableUnits.Rows(1)("Pressure").ToString()
                temperaturestructure = DataTableUnits.Rows(1)("Temperature").ToString()
                densitystructure = DataTableUnits.Rows(1)("Density").ToString()
                masastructure = DataTableUnits.Rows(1)("MolecularMass").ToString()

                ' Only the two temperatures change for °C; pressure, density and mass keep the
                ' same values as in the Kelvin case.
                Tc = ConvertUnit.TKtoTC(Tc)
                tnbpt = ConvertUnit.TKtoTC(tnbpt)

            Case "I-P Inch-Pund"
                pressurestructure = DataTableUnits.Rows(2)("Pressure").ToString()
                temperaturestructure = DataTableUnits.Rows(2)("Temperature").ToString()
                densitystructure = DataTableUnits.Rows(2)("Density").ToString()
                masastructure = DataTableUnits.Rows(2)("MolecularMass").ToString()

                ' Wm is never converted here, only given the row 2 mass label.
                Pc = ConvertUnit.KPAtoPSI(Pc)
                Tc = ConvertUnit.TKtoTE(Tc)
                Dc = ConvertUnit.DSItoDE(Dc)
                tnbpt = ConvertUnit.TKtoTE(tnbpt)
            Case Else
                pressurestructure = DataTableUnits.Rows(0)("Pressure").ToString()
                temperaturestructure = DataTableUnits.Rows(0)("Temperature").ToString()
                densitystructure = DataTableUnits.Rows(0)("Density").ToString()
                masastructure = DataTableUnits.Rows(0)("MolecularMass").ToString()
        End Select

        lblFluid.Text = FluidFeature.fluid
        ' Rounding to two decimals happens after conversion, so the shown digits belong to the
        ' converted value.
        lblCritTemp.Text = Math.Round(Tc, 2).ToString() + " " + temperaturestructure
        lblCritPress.Text = Math.Round(Pc, 2).ToString() + " " + pressurestructure
        lblCritDens.Text = Math.Round(Dc, 2).ToString() + " " + densitystructure
        lblChemName.Text = FluidFeature.chemname
        lblFullName.Text = FluidFeature.fullname
        lblCAS.Text = FluidFeature.cas
        lblWm.Text = Math.Round(Wm, 2).ToString() + " " + masastructure
        lblNBP.Text = Math.Round(tnbpt, 2).ToString() + " " + temperaturestructure
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub
End Class
