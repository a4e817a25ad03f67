' Loads the fixed reference data for pentafluoroethane into the shared variables of mdlRefData. It
' fills identity strings, critical and limit constants, residual equation-of-state coefficient
' tables, ideal-gas Cp0 terms, saturation ancillary coefficients, and thermal conductivity and
' viscosity coefficients. Each table is paired with a count that tells later code how many rows to
' read. Order matters in three places: MolW must be set before the densities that divide by it,
' cPbbl must be filled before it is copied into cPdew, and cVisRcp(1) must be set before
' cVisRcp(2) is computed from it.
Partial Module mdlRefData
    ''' <summary>
    ''' Only assigns shared values, so calling it replaces whatever fluid data were loaded before.
    ''' The shared arrays must already be dimensioned for the largest index written here, such as
    ''' row 9 of cPbbl or column 8 of cFr2, or the assignment throws.
    ''' </summary>
    Public Sub DR125()
        'ペンタフルオロエタン [C2HF5, R-125 ] 
        sCASNo = "354-33-6" : sName = "pentafluoroethane" : sCName = "CHF2CF3"
        sTWA = "1000" : sGWP = "3500" : sFlam = "不燃"
        MolW = 120.0214
        Ttrip = 172.52 : Tb0 = 225.06 : Tc = 339.173 : Pc = 3617.7 : Dc = 4.779
        Omega = 0.3052 : DipM = 1.563
        ' Dividing a mass density by MolW gives molar density in the same units as Dc: 1691.1 /
        ' 120.0214 ≈ 14.09 is the density cap. This is why MolW is assigned on the line above.
        Trnmax = 500.0 : Trnmin = 172.52 : Prnmax = 60000.0 : Drnmax = 1691.1 / MolW
        ' The reducing temperature and density equal Tc and Dc, so reduced values are 1 at the
        ' critical point.
        Tred = 339.173 : Dred = 4.779 : Ri = 8.314472
        'EOS_residual
        nFr(0) = 5 : nFr(1) = 10 : nFr(2) = 3 : nFr(3) = 0
        'BWR:n,N
        cFr0(0, 0) = 5.28076 : cFr0(0, 1) = 0.669 : cFr0(0, 2) = 1
        cFr0(1, 0) = -8.67658 : cFr0(1, 1) = 1.05 : cFr0(1, 2) = 1
        cFr0(2, 0) = 0.7501127 : cFr0(2, 1) = 2.75 : cFr0(2, 2) = 1
        cFr0(3, 0) = 0.7590023 : cFr0(3, 1) = 0.956 : cFr0(3, 2) = 2
        cFr0(4, 0) = 0.01451899 : cFr0(4, 1) = 1 : cFr0(4, 2) = 4
        'Non-Analytic:n,T,d,e
        cFr1(0, 0) = 4.777189 : cFr1(0, 1) = 2 : cFr1(0, 2) = 1 : cFr1(0, 3) = 1
        cFr1(1, 0) = -3.330988 : cFr1(1, 1) = 2.75 : cFr1(1, 2) = 1 : cFr1(1, 3) = 1
        cFr1(2, 0) = 3.775673 : cFr1(2, 1) = 2.38 : cFr1(2, 2) = 2 : cFr1(2, 3) = 1
        cFr1(3, 0) = -2.290919 : cFr1(3, 1) = 3.37 : cFr1(3, 2) = 2 : cFr1(3, 3) = 1
        cFr1(4, 0) = 0.8888268 : cFr1(4, 1) = 3.47 : cFr1(4, 2) = 3 : cFr1(4, 3) = 1
        cFr1(5, 0) = -0.6234864 : cFr1(5, 1) = 2.63 : cFr1(5, 2) = 4 : cFr1(5, 3) = 1
        cFr1(6, 0) = -0.04127263 : cFr1(6, 1) = 3.45 : cFr1(6, 2) = 5 : cFr1(6, 3) = 1
        cFr1(7, 0) = -0.08455389 : cFr1(7, 1) = 0.72 : cFr1(7, 2) = 1 : cFr1(7, 3) = 2
        cFr1(8, 0) = -0.1308752 : cFr1(8, 1) = 4.23 : cFr1(8, 2) = 5 : cFr1(8, 3) = 2
        cFr1(9, 0) = 0.008344962 : cFr1(9, 1) = 0.2 : cFr1(9, 2) = 1 : cFr1(9, 3) = 3
        'Analytic:n,T,i,j,g,gam,eps,b,A:n,m,d,e,ea,ee,eg
        cFr2(0, 0) = -1.532005 : cFr2(0, 1) = 4.5 : cFr2(0, 2) = 2 : cFr2(0, 3) = 2 : cFr2(0, 4) = 1 : cFr2(0, 5) = 1.7 : cFr2(0, 6) = 1 : cFr2(0, 7) = 0 : cFr2(0, 8) = 0
        cFr2(1, 0) = -0.05883649 : cFr2(1, 1) = 29 : cFr2(1, 2) = 3 : cFr2(1, 3) = 3 : cFr2(1, 4) = 1 : cFr2(1, 5) = 7 : cFr2(1, 6) = 1 : cFr2(1, 7) = 0 : cFr2(1, 8) = 0
        cFr2(2, 0) = 0.02296658 : cFr2(2, 1) = 24 : cFr2(2, 2) = 5 : cFr2(2, 3) = 3 : cFr2(2, 4) = 1 : cFr2(2, 5) = 6 : cFr2(2, 6) = 1 : cFr2(2, 7) = 0 : cFr2(2, 8) = 0

        'EOS_ideal
        Tredcp0 = 1.0 : Rcp0 = 8.314472
        'Cp0/R:n,A,v
        nCp0 = 4
        cCp0(0, 0) = 3.063 : cCp0(0, 1) = 0.1 : cCp0(0, 2) = 0.0
        cCp0(1, 0) = 2.303 : cCp0(1, 1) = 0.0 : cCp0(1, 2) = 314.0
        cCp0(2, 0) = 5.086 : cCp0(2, 1) = 0.0 : cCp0(2, 2) = 756.0
        cCp0(3, 0) = 7.3 : cCp0(3, 1) = 0.0 : cCp0(3, 2) = 1707.0
        'Cp0::Yoko:A,v
        cF0(0, 0) = -999.0 : cF0(1, 0) = -999.0

        'Saturation
        'Pr_ancillary(kPa)
        Predap = 3618.276 : Tredap = 339.17728 : Dredap = 573.39486 / MolW
        'bbl:n,t
        nPbbl = 10
        cPbbl(0, 0) = 0.00060421464 : cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -0.0089345961 : cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = -7.0520502 : cPbbl(2, 1) = 1.0
        cPbbl(3, 0) = -3.2662585 : cPbbl(3, 1) = 1.25
        cPbbl(4, 0) = 8.8913554 : cPbbl(4, 1) = 1.5
        cPbbl(5, 0) = -11.305374 : cPbbl(5, 1) = 2.0
        cPbbl(6, 0) = 31.322425 : cPbbl(6, 1) = 3.0
        cPbbl(7, 0) = -110.03539 : cPbbl(7, 1) = 3.75
        cPbbl(8, 0) = 194.10326 : cPbbl(8, 1) = 4.25
        cPbbl(9, 0) = -114.28903 : cPbbl(9, 1) = 4.5
        ' Dew pressure reuses the bubble coefficients row by row, so this copy must come after
        ' cPbbl is filled. Because Double values are copied, a later change to cPbbl does not
        ' reach cPdew.
        nPdew = nPbbl : For i As Integer = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0) : cPdew(i, 1) = cPbbl(i, 1)
        Next
        'Dbbl:n,t
        nDbbl = 10
        cDbbl(0, 0) = -2.0341852 : cDbbl(0, 1) = 1.0
        cDbbl(1, 0) = 32.874361 : cDbbl(1, 1) = 1.5
        cDbbl(2, 0) = -83.305635 : cDbbl(2, 1) = 2.0
        cDbbl(3, 0) = 249.00547 : cDbbl(3, 1) = 3.0
        cDbbl(4, 0) = -757.14602 : cDbbl(4, 1) = 4.0
        cDbbl(5, 0) = 1794.2826 : cDbbl(5, 1) = 5.0
        cDbbl(6, 0) = -3936.8985 : cDbbl(6, 1) = 6.0
        cDbbl(7, 0) = 3184.4414 : cDbbl(7, 1) = 6.5
        cDbbl(8, 0) = -666.73074 : cDbbl(8, 1) = 8.0
        cDbbl(9, 0) = 188.75894 : cDbbl(9, 1) = 9.0
        'Ddew:n,t
        nDdew = 10
        cDdew(0, 0) = 9.865137 : cDdew(0, 1) = 0.5
        cDdew(1, 0) = -178.41343 : cDdew(1, 1) = 0.9
        cDdew(2, 0) = 258.34692 : cDdew(2, 1) = 1.0
        cDdew(3, 0) = -276.01681 : cDdew(3, 1) = 1.5
        cDdew(4, 0) = 622.98555 : cDdew(4, 1) = 2.0
        cDdew(5, 0) = -1042.5204 : cDdew(5, 1) = 2.5
        cDdew(6, 0) = 1128.9997 : cDdew(6, 1) = 3.0
        cDdew(7, 0) = -674.21876 : cDdew(7, 1) = 3.5
        cDdew(8, 0) = 187.50397 : cDdew(8, 1) = 4.0
        cDdew(9, 0) = 65.725519 : cDdew(9, 1) = 7.5
        'Thermal Conductivity
        'Reducing parameters(W/K)(W/mK)
        TredThC = 339.173 : DredThC = 4.779
        'TC0:n,A
        nThC0 = 3
        cThC0(0) = -0.0046082 : cThC0(1) = 0.0168688 : cThC0(2) = 0.00488345
        'CR:n,t,d
        nThCR = 10
        cThCR(0, 0) = -0.0072941 : cThCR(0, 1) = 0.0 : cThCR(0, 2) = 1.0
        cThCR(1, 0) = 0.0110497 : cThCR(1, 1) = 1.0 : cThCR(1, 2) = 1.0
        cThCR(2, 0) = 0.0416339 : cThCR(2, 1) = 0.0 : cThCR(2, 2) = 2.0
        cThCR(3, 0) = -0.0289236 : cThCR(3, 1) = 1.0 : cThCR(3, 2) = 2.0
        cThCR(4, 0) = -0.0311487 : cThCR(4, 1) = 0.0 : cThCR(4, 2) = 3.0
        cThCR(5, 0) = 0.0278399 : cThCR(5, 1) = 1.0 : cThCR(5, 2) = 3.0
        cThCR(6, 0) = 0.0112682 : cThCR(6, 1) = 0.0 : cThCR(6, 2) = 4.0
        cThCR(7, 0) = -0.01211 : cThCR(7, 1) = 1.0 : cThCR(7, 2) = 4.0
        cThCR(8, 0) = -0.00138322 : cThCR(8, 1) = 0.0 : cThCR(8, 2) = 5.0
        cThCR(9, 0) = 0.00211196 : cThCR(9, 1) = 1.0 : cThCR(9, 2) = 5.0
        'CK
        ThCCqd = 1.7139e+9 : ThCCxi0 = 1.94e-10 : ThCCGamma = 0.0496 : ThCCR0 = 1.03
        'Viscosity
        'Reducing parameters(K)(kg/m3)(uPa s)
        TredVis = 339.173 : DredVis = 4.779
        'Gas:V0:n,A
        nVis0 = 5
        cVis0(0) = 0.00019222358
        cVis0(1) = 0.012121146
        cVis0(2) = 0.0067397597
        cVis0(3) = -0.005746938
        cVis0(4) = 0.0013476767
        'VisR::cp:U=1.89 m^-3/2 m^11/2 kg-1/2 mol-1/2(Perkins_et_al._2013)
        'VisR1::cv::dD(p/T)/dTdmu_B:Cv=9.00195E-13 kg mol m-1 s-1 K-1(Perkins_et_al._2013)::Gamma=Cp/Cv=3.462(Perkins_et_al._2013)
        cVisRcp(0) = 0.14124554 : 'D^2_eq/(uPa s mol2 kg-2 Pa2 K-1) divided by R^2[J2 K-2 mol-2]
        cVisRcp(1) = 3.033797
        cVisRcp(2) = 0.098638 * cVisRcp(1)
        cVisRcp(3) = 0.0
        'VisR0
        nVisR = 7
        cVisR(0, 0) = 0.003281121764 : cVisR(0, 1) = 0 : cVisR(0, 2) = 1
        cVisR(1, 0) = 0.02210922721 : cVisR(1, 1) = -1 : cVisR(1, 2) = 1
        cVisR(2, 0) = -0.03542347765 : cVisR(2, 1) = -2 : cVisR(2, 2) = 1
        cVisR(3, 0) = 0.01517461289 : cVisR(3, 1) = -3 : cVisR(3, 2) = 1
        cVisR(4, 0) = -0.002821332317 : cVisR(4, 1) = -4 : cVisR(4, 2) = 1
        cVisR(5, 0) = 0.005658306578 : cVisR(5, 1) = -2 : cVisR(5, 2) = 2
        cVisR(6, 0) = -0.005088809983 : cVisR(6, 1) = -1 : cVisR(6, 2) = 3

    End Sub

End Module
