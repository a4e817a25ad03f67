Imports Xunit

''' <summary>comPRprop as a caller uses it: GetRefData first, then the property routines.</summary>
<Collection("forms")>
Public Class LibraryTests

    Private ReadOnly prop As New clsPRprop.comPRprop
    ''' <summary>
    ''' These are filled by GetRefData. Densities are molar, so D·MolW gives kg/m3: for example,
    ''' about 12.69 × 102.03 ≈ 1294.8.
    ''' </summary>
    Private Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW As Double

    ''' <summary>
    ''' Every routine works on the fluid loaded last, so Load must run before any property call.
    ''' </summary>
    Private Sub Load(ByVal name As String)
        prop.GetRefData(name, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
    End Sub

    ''' <summary>
    ''' The band is symmetric and InRange includes both ends, so a tolerance of 0 requires exact
    ''' equality.
    ''' </summary>
    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double, ByVal tolerance As Double)
        Assert.InRange(actual, expected - tolerance, expected + tolerance)
    End Sub

    <Fact>
    Sub GetRefData_loads_each_refrigerant()
        Dim names() As String = {"R32", "R125", "R134a", "R143a", "R152a", "R290", "R600a", "R744", "R1234yf", "R404A", "R407C", "R410A", "R507A"}
        ' This array runs parallel to names: mol(i) is the molar mass in g/mol expected for
        ' names(i).
        Dim mol() As Double = {52.02, 120.02, 102.03, 84.04, 66.05, 44.1, 58.12, 44.01, 114.04, 97.6, 86.2, 72.58, 98.86}
        For i As Integer = 0 To names.Length - 1
            Load(names(i))
            Near(mol(i), MolW, 0.1)
            Assert.True(Trnmin < TcM And TcM < Trnmax, names(i))
            Assert.True(0 < Prnmin And Prnmin < PcM And PcM < Prnmax, names(i))
            Assert.True(0 < DcM And DcM < Drnmax, names(i))
        Next
    End Sub

    <Fact>
    Sub Saturation_of_a_pure_fluid_and_the_glide_of_a_blend()
        Dim T As Double = 273.15, P, P2, T2, D, D2 As Double
        Load("R134a")
        prop.FPbbl_T(T, P, D)
        ' P is in kPa. R134a boils at 292.8 kPa at 0 ℃.
        Near(292.8, P, 0.05)
        Near(1294.8, D * MolW, 0.1)
        prop.FP_TD(T, D, P2)
        Near(P, P2, P * 0.0000001)
        prop.FPdew_T(T, P2, D2)
        ' For a pure fluid the bubble and dew pressures coincide, here to 0.01 kPa.
        Near(P, P2, 0.01)
        Near(14.43, D2 * MolW, 0.01)
        prop.FTbbl_P(P, T2, D)
        Near(T, T2, 0.001)
        prop.FTdew_P(P, T2, D)
        Near(T, T2, 0.001)
        prop.FDbbl_T(T, D)
        ' FDbbl_T is allowed 13 kg/m3, far wider than the 0.1 kg/m3 allowed for the density that
        ' FPbbl_T returns.
        Near(1294.8, D * MolW, 13)
        prop.FDdew_T(T, D)
        Near(14.43, D * MolW, 0.3)
        ' FTdew_P starts from its own fit, whatever density the caller passes in.
        D = 1
        prop.FTdew_P(0.9 * PcM, T2, D)
        prop.FPdew_T(T2, P2, D2)
        ' The density returned at 90% of PcM must equal the dew density at the temperature found,
        ' whatever D held on entry.
        Near(D2, D, D2 * 0.0001)

        Load("R407C")
        prop.FPbbl_T(T, P, D)
        prop.FPdew_T(T, P2, D2)
        ' R407C's glide makes the bubble pressure exceed the dew pressure at the same temperature
        ' by more than 50 kPa.
        Assert.True(P - P2 > 50)
        prop.FTbbl_P(P2, T2, D)
        prop.FTdew_P(P, T, D)
        ' Crossing pressures across the glide gives a dew temperature above 0 ℃ at the bubble
        ' pressure, and a bubble temperature below 0 ℃ at the dew pressure.
        Assert.True(T - 273.15 > 3 And 273.15 - T2 > 3)
        ' Inside the glide FD_PT interpolates between the saturated densities at T.
        prop.FPbbl_T(273.15, P, D)
        prop.FPdew_T(273.15, P2, D2)
        Dim Dm As Double
        ' This pressure is 90% of the way from Pdew to Pbbl, so the density is expected nearer the
        ' liquid value, above the mean of the two.
        prop.FD_PT(P2 + 0.9 * (P - P2), 273.15, Dm)
        Assert.InRange(Dm, 0.5 * (D + D2), D)
    End Sub

    <Fact>
    Sub States_from_pairs_round_trip_below_and_above_the_critical_point()
        Load("R134a")
        ' The points are compressed liquid, vapour, and a state above both critical values.
        ' R134a's critical temperature is 374.21 K.
        For Each pt As Double() In {New Double() {3000, 340}, New Double() {200, 300}, New Double() {5000, 400}}
            Dim P As Double = pt(0), T As Double = pt(1), D, H, S, T2, D2, X As Double
            prop.FD_PT(P, T, D)
            prop.FH_TD(T, D, H)
            prop.FS_TD(T, D, S)
            prop.FT_PD(P, D, T2, X)
            Near(T, T2, 0.001)
            prop.FD_TH(T, H, D2, X)
            Near(D, D2, D * 0.00001)
            prop.FD_TS(T, S, D2, X)
            Near(D, D2, D * 0.00001)
            ' FTD_PH and FTD_PS invert pressure with enthalpy or entropy. Both must return the
            ' starting state within 0.001 K.
            prop.FTD_PH(P, H, T2, D2)
            Near(T, T2, 0.001)
            Near(D, D2, D * 0.00001)
            prop.FTD_PS(P, S, T2, D2)
            Near(T, T2, 0.001)
            Near(D, D2, D * 0.00001)
        Next
    End Sub

    <Fact>
    Sub Properties_at_T_and_D_match_the_reference_state_and_each_other()
        Load("R134a")
        Dim T As Double = 273.15, P, Dl, Dv, Hl, Hv, Sl, Sv, Gl, Gv, Fl, Fv, U, HE, Cv, Cp, W, Kappa As Double
        prop.FPbbl_T(T, P, Dl)
        prop.FPdew_T(T, P, Dv)
        prop.FH_TD(T, Dl, Hl) : prop.FH_TD(T, Dv, Hv)
        prop.FS_TD(T, Dl, Sl) : prop.FS_TD(T, Dv, Sv)
        ' This is the usual reference state. Saturated liquid at 0 ℃ has h = 200 kJ/kg and s = 1
        ' kJ/(kg·K).
        Near(200, Hl, 0.005) : Near(398.6, Hv, 0.01)
        Near(1, Sl, 0.00005) : Near(1.7271, Sv, 0.0001)
        prop.FG_TD(T, Dl, Gl) : prop.FG_TD(T, Dv, Gv)
        ' The phases are in equilibrium, so the Gibbs energy and fugacity of liquid and vapour
        ' must agree, and G must equal H − T·S.
        Near(Gl, Gv, 0.01)
        Near(Hl - T * Sl, Gl, 0.01)
        prop.FFug_TD(T, Dl, Fl) : prop.FFug_TD(T, Dv, Fv)
        Near(Fl, Fv, Fl * 0.0001)
        Assert.InRange(Fv, 0.9 * P, P)
        prop.FU_TD(T, Dv, U)
        ' P in kPa divided by ρ in kg/m3 gives kJ/kg. For example, 292.8 / 14.43 ≈ 20.3 kJ/kg
        ' separates H and U in the vapour.
        Near(Hv - P / (Dv * MolW), U, 0.001)
        prop.FHE_TD(T, Dv, HE)
        Near(Gv - P / (Dv * MolW), HE, 0.001)
        prop.FCp_TD(T, Dl, Cp)
        Near(1.341, Cp, 0.001)

        ' cv and cp against differences of U at fixed density and of H at fixed pressure.
        Dim dT As Double = 0.01, a, b, Da, Db As Double
        prop.FCv_TD(T, Dv, Cv)
        prop.FU_TD(T + dT, Dv, a) : prop.FU_TD(T - dT, Dv, b)
        Near((a - b) / (2 * dT), Cv, 0.0005)
        prop.FCp_TD(T, Dv, Cp)
        ' Both densities are taken at 200 kPa, so the enthalpy difference is at constant pressure.
        ' Dv is then reset to that state, so cp is evaluated where the difference was taken.
        prop.FD_PT(200, T + dT, Da) : prop.FD_PT(200, T - dT, Db)
        prop.FH_TD(T + dT, Da, a) : prop.FH_TD(T - dT, Db, b)
        prop.FD_PT(200, T, Dv)
        prop.FCp_TD(T, Dv, Cp)
        Near((a - b) / (2 * dT), Cp, 0.0005)

        ' w² = cp/cv·(∂P/∂ρ)_T
        prop.FW_TD(T, Dv, W)
        prop.FCv_TD(T, Dv, Cv)
        prop.FP_TD(T, Dv * 1.0001, a) : prop.FP_TD(T, Dv * 0.9999, b)
        ' A kPa change over a kg/m3 change is kJ/kg. Multiplying by 1000 gives m²/s², so the
        ' square root is w in m/s.
        Near(Math.Sqrt(Cp / Cv * (a - b) / (0.0002 * Dv * MolW) * 1000), W, 0.01)
        prop.FKappa_TD(T, Dv, Kappa)
        Assert.InRange(Kappa, 1.0, 2.0)

        ' J is (∂P/∂D)_T / RT; K and K2 are the same derivative taken two ways.
        Dim J, K, K2, P1, P2, Tau, Del, FFr, DFrd, D2Frdd, TFrT As Double
        prop.FJK_TD(T, Dl, J, K, K2)
        prop.FP_TD(T, Dl * 1.0001, P1) : prop.FP_TD(T, Dl * 0.9999, P2)
        ' R = 8.314462 J/(mol·K). P in kPa over D in mol/L gives J/mol, so J comes out
        ' dimensionless.
        Near((P1 - P2) / (0.0002 * Dl) / (8.314462 * T), J, J * 0.001)
        Near(K, K2, Math.Abs(K2) * 0.0001)
        prop.FFr_TD(T, Dv, Tau, Del, FFr, DFrd, D2Frdd, TFrT)
        prop.FP_TD(T, Dv, P1)
        ' The residual derivative DFrd must reproduce pressure through P = D·R·T·(1 + DFrd).
        Near(Dv * 8.314462 * T * (1 + DFrd), P1, P1 * 0.0001)
        ' K2 through the exponential terms of R125 and the non-analytic terms of R744.
        Load("R125")
        prop.FJK_TD(320, 8, J, K, K2)
        Near(K, K2, Math.Abs(K2) * 0.0001)
        Load("R744")
        prop.FJK_TD(300, 20, J, K, K2)
        Near(K, K2, Math.Abs(K2) * 0.0001)
    End Sub

    <Fact>
    Sub Transport_properties_of_saturated_liquid_and_vapour()
        Load("R134a")
        Dim T As Double = 273.15, P, Dl, Dv, ThC, Vis As Double
        prop.FPbbl_T(T, P, Dl)
        prop.FPdew_T(T, P, Dv)
        ' The expected values fit units of W/(m·K) for conductivity and mPa·s for viscosity.
        prop.FThC_TD(T, Dl, ThC) : Near(0.092, ThC, 0.003)
        prop.FVis_TD(T, Dl, Vis) : Near(0.267, Vis, 0.01)
        prop.FThC_TD(T, Dv, ThC) : Near(0.0115, ThC, 0.001)
        prop.FVis_TD(T, Dv, Vis) : Near(0.0107, Vis, 0.0005)
    End Sub

    <Fact>
    Sub Two_phase_routines_agree_on_one_quality()
        For Each name As String In {"R134a", "R407C"}
            Load(name)
            Dim P As Double = 500, Tb, Td, Db, Dd, Hb, Hd, H, XQ, T, D, S, X2, P2, T2, D2, H2, S2 As Double
            Dim a1, a2, a3, a4, a5, a6, a7, a8 As Double
            prop.FTbbl_P(P, Tb, Db) : prop.FTdew_P(P, Td, Dd)
            prop.FH_TD(Tb, Db, Hb) : prop.FH_TD(Td, Dd, Hd)
            ' The enthalpy is 30% of the way from bubble to dew. A blend's ends lie at different
            ' temperatures, so only a range around 0.3 is required.
            H = Hb + 0.3 * (Hd - Hb)
            ' a1 to a8 receive outputs that are not checked here, and each call overwrites them.
            prop.FVLeq_PH(P, H, XQ, T, D, S, a1, a2, a3, a4, a5, a6, a7, a8)
            Assert.InRange(XQ, 0.2, 0.4)
            prop.FVLeq_PS(P, S, X2, T2, D2, H2, a1, a2, a3, a4, a5, a6, a7, a8)
            Near(XQ, X2, 0.001) : Near(H, H2, 0.05)
            prop.FVLeq_PD(P, D, X2, T2, H2, S2, a1, a2, a3, a4, a5, a6, a7, a8)
            Near(XQ, X2, 0.001)
            prop.FVLeq_PT(P, T, X2, D2, H2, S2, a1, a2, a3, a4, a5, a6, a7, a8)
            ' For a pure fluid, P and T inside the dome do not fix the quality, so FVLeq_PT is
            ' checked only for the blend.
            If name = "R407C" Then Near(XQ, X2, 0.001)
            prop.FVLeq_TH(T, H, X2, P2, D2, S2, a1, a2, a3, a4, a5, a6, a7, a8)
            Near(XQ, X2, 0.001) : Near(P, P2, 0.5)
            prop.FVLeq_TS(T, S, X2, P2, D2, H2, a1, a2, a3, a4, a5, a6, a7, a8)
            Near(XQ, X2, 0.001)
            prop.FVLeq_TD(T, D, X2, P2, H2, S2, a1, a2, a3, a4, a5, a6, a7, a8)
            Near(XQ, X2, 0.001)
        Next
    End Sub

    <Fact>
    Sub FRData_names_a_pure_fluid_and_a_blend()
        ' The array holds 13 strings. r(0) is the CAS number, or "-999" for a blend; r(1) lists
        ' the components; and r(7) is the critical temperature in K.
        Dim r(12) As String
        Load("R134a")
        prop.FRData(r)
        Assert.Equal("811-97-2", r(0))
        Near(374.21, CDbl(r(7)), 0.01)
        Load("R407C")
        prop.FRData(r)
        Assert.Equal("-999", r(0))
        Assert.Contains("R32", r(1))
    End Sub

    <Fact>
    Sub PH_and_PS_states_above_the_critical_pressure()
        Dim T, D, S As Double
        Load("R134a")
        ' 4227.87 kPa is above R134a's critical pressure. The state is expected at 379.85 K and
        ' 3.0105 mol/L.
        prop.FTD_PH(4227.87, 428.04, T, D)
        Near(379.85, T, 0.01)
        Near(3.0105, D, 0.001)
        For Each name As String In {"R134a", "R125", "R290"}
            Load(name)
            ' The pressure is 5% above PcM, with one state 3 K above TcM and, further on, one 3 K
            ' below it.
            Dim P As Double = 1.05 * PcM, T1 As Double = TcM + 3, D1, H As Double
            prop.FD_PT(P, T1, D1)
            prop.FS_TD(T1, D1, S)
            prop.FTD_PS(P, S, T, D)
            Near(T1, T, 0.001)
            Near(D1, D, D1 * 0.0001)
            prop.FD_PT(P, T1 - 6, D1)
            prop.FH_TD(T1 - 6, D1, H)
            prop.FTD_PH(P, H, T, D)
            Near(T1 - 6, T, 0.001)
            prop.FTD_PH2(P, H, T, D)
            ' FTD_PH2 solves the same state with a looser temperature tolerance, 0.01 K against
            ' 0.001 K.
            Near(T1 - 6, T, 0.01)
            Near(D1, D, D1 * 0.0001)
        Next
        ' Near the critical point FTD_PH takes its Newton branch, which starts from HcM.
        Load("R407C")
        Dim Pn As Double = 1.0004 * PcM, Tn As Double = TcM, Dn, Hn As Double
        prop.FD_PT(Pn, Tn, Dn)
        prop.FH_TD(Tn, Dn, Hn)
        prop.FTD_PH(Pn, Hn, T, D)
        Near(Tn, T, 0.001)
    End Sub

End Class
