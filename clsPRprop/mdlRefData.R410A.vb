' Loads one fixed parameter set for the R32/125 blend into variables that DR410A assigns but does
' not declare, so the values outlast the call. The set covers name and safety strings, critical
' and range constants, equation coefficient tables with their term counts, and conductivity and
' viscosity constants. Apart from dividing mass densities by MolW, nothing is computed, so MolW
' has to be assigned before those divisions. Each count variable sits beside the table it sizes
' and, in every case here, equals the number of rows filled. A call overwrites whatever these
' variables held before.
Partial Module mdlRefData

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its whole effect is the assignments below, so
    ''' calling it again just rewrites the same values.
    ''' </summary>
    Public Sub DR410A()

        ' These descriptive fields are Strings. Numeric-looking entries such as "1000" and "2090"
        ' must be converted before any arithmetic is done with them.
        sCASNo = "-999" 'CAS No
        sName = "R32/125" 'Substance Name
        sCName = "50/50" 'Chemical Name or Synonym
        sTWA = "1000" 'Threshold Limit Value
        sGWP = "2090" 'Global Warming Potential
        sFlam = "不燃" 'Flammability

        ' MolW is assigned before every line that divides by it. Moving it below Dc, Drnmax, Dred,
        ' Dredap, DredThC or DredVis would make those divide by whatever MolW held before.
        MolW = 72.58541424 'Molecular Weight
        Ttrip = 150 'Triple Point Temperature [K]
        Tb0 = 221.707 'Normal Boiling Point [K]
        Tc = 344.51 'Critical Temperature [K]
        Pc = 4902.6 'Critical Pressure [kPa]
        ' 459.5 is a mass density in kg/m3, which equals g/l, so dividing by MolW in g/mol gives
        ' mol/l: 459.5 / 72.58541424 ≈ 6.3305 mol/l. Dred, Dredap, DredThC and DredVis use the
        ' same expression and hold the same number.
        Dc = 459.5 / MolW 'Critical Density [mol/l]
        Omega = 0.29462144 'Acentric Factor
        DipM = 0 'Dipole Moment [Debye]

        ' Trnmin 172.52 K lies above Ttrip 150 K and below Tb0 221.707 K. The # suffix makes 500
        ' and 60000 Double literals.
        Trnmax = 500# : Trnmin = 172.52
        Prnmax = 60000#
        ' Same kg/m3 to mol/l conversion as Dc: 1496 / 72.58541424 ≈ 20.61 mol/l, about 3.26 times
        ' Dc.
        Drnmax = 1496 / MolW

        ' Tred is 344.55 K, while Tc, Tredap and TredThC are 344.51 K. These are distinct values,
        ' and swapping one for another shifts every reduced temperature slightly.
        Tred = 344.55 'Reducing Temperature [K]
        Dred = 459.5 / MolW 'Reducing Density [mol/l]
        ' Ri and Rcp0 are assigned the same gas constant but are kept as two separate variables,
        ' so changing one does not change the other.
        Ri = 8.314471302 'Gas Constant [J/mol-K]

        ' nFr(0) = 6 matches cFr0 rows 0 to 5, and nFr(1) = 19 matches cFr1 rows 0 to 18. The
        ' zeros in nFr(2) and nFr(3) give those groups no terms. Keep each count equal to the rows
        ' filled when editing a table.
        nFr(0) = 6 : nFr(1) = 19 : nFr(2) = 0 : nFr(3) = 0

        'n, t, d
        cFr0(0, 0) = 0.9741769144 : cFr0(0, 1) = 0.47 : cFr0(0, 2) = 1
        cFr0(1, 0) = -1.565495882 : cFr0(1, 1) = 1.19 : cFr0(1, 2) = 1
        cFr0(2, 0) = 1.055548699 : cFr0(2, 1) = 2.97 : cFr0(2, 2) = 1
        cFr0(3, 0) = 0.2143981124 : cFr0(3, 1) = 0.44 : cFr0(3, 2) = 2
        cFr0(4, 0) = -0.1000847772 : cFr0(4, 1) = 3.01 : cFr0(4, 2) = 2
        cFr0(5, 0) = 0.00211567507 : cFr0(5, 1) = 0.25 : cFr0(5, 2) = 5

        'n, t, d, Alpha, Beta, Gamma, Epsilon
        cFr1(0, 0) = -1.868791085 : cFr1(0, 1) = 2.13 : cFr1(0, 2) = 1 : cFr1(0, 3) = 1
        ' Each cFr1 row fills columns 0 to 3 only. Column 3 is non-decreasing down the table (1
        ' for rows 0 to 5, 2 for 6 to 12, 3 for 13 to 17, 5 for row 18). The t column goes
        ' negative in rows 3 and 11.
        cFr1(1, 0) = -1.544277749 : cFr1(1, 1) = 1.69 : cFr1(1, 2) = 2 : cFr1(1, 3) = 1
        cFr1(2, 0) = -0.691750181 : cFr1(2, 1) = 3.0 : cFr1(2, 2) = 3 : cFr1(2, 3) = 1
        cFr1(3, 0) = 0.01965918426 : cFr1(3, 1) = -0.42 : cFr1(3, 2) = 5 : cFr1(3, 3) = 1
        cFr1(4, 0) = -0.1461944511 : cFr1(4, 1) = 0.93 : cFr1(4, 2) = 5 : cFr1(4, 3) = 1
        cFr1(5, 0) = -0.07974392471 : cFr1(5, 1) = 3.0 : cFr1(5, 2) = 5 : cFr1(5, 3) = 1
        cFr1(6, 0) = 0.4504195024 : cFr1(6, 1) = 1.35 : cFr1(6, 2) = 1 : cFr1(6, 3) = 2
        cFr1(7, 0) = -0.4197364836 : cFr1(7, 1) = 4.65 : cFr1(7, 2) = 1 : cFr1(7, 3) = 2
        cFr1(8, 0) = 0.002084048819 : cFr1(8, 1) = 10.15 : cFr1(8, 2) = 4 : cFr1(8, 3) = 2
        cFr1(9, 0) = 0.07222215137 : cFr1(9, 1) = 1.09 : cFr1(9, 2) = 4 : cFr1(9, 3) = 2
        cFr1(10, 0) = -0.1164433826 : cFr1(10, 1) = 5.54 : cFr1(10, 2) = 4 : cFr1(10, 3) = 2
        cFr1(11, 0) = -0.00402238727 : cFr1(11, 1) = -0.47 : cFr1(11, 2) = 6 : cFr1(11, 3) = 2
        cFr1(12, 0) = -0.002937112656 : cFr1(12, 1) = 6.18 : cFr1(12, 2) = 8 : cFr1(12, 3) = 2
        cFr1(13, 0) = -0.01185696179 : cFr1(13, 1) = 0.79 : cFr1(13, 2) = 2 : cFr1(13, 3) = 3
        cFr1(14, 0) = -0.00507513729 : cFr1(14, 1) = 17.1 : cFr1(14, 2) = 2 : cFr1(14, 3) = 3
        cFr1(15, 0) = -0.01574985083 : cFr1(15, 1) = 25.0 : cFr1(15, 2) = 4 : cFr1(15, 3) = 3
        cFr1(16, 0) = 0.02346858245 : cFr1(16, 1) = 13.2 : cFr1(16, 2) = 5 : cFr1(16, 3) = 3
        cFr1(17, 0) = -0.01383892944 : cFr1(17, 1) = 7.57 : cFr1(17, 2) = 6 : cFr1(17, 3) = 3
        cFr1(18, 0) = -0.0003275257656 : cFr1(18, 1) = 8.06 : cFr1(18, 2) = 5 : cFr1(18, 3) = 5

        ' Tredcp0 353.7085379 K differs from both Tc and Tred, so this table is reduced by its own
        ' temperature.
        Tredcp0 = 353.7085379 'Reducing Temperature [K]
        Rcp0 = 8.314471302 'Gas Constant [J/mol-K]
        ' nCp0 = 7 matches cCp0 rows 0 to 6. Column 1 climbs through the integers 0 to 6, and
        ' column 2 is 0 in every row.
        nCp0 = 7

        cCp0(0, 0) = 2.5545408 : cCp0(0, 1) = 0 : cCp0(0, 2) = 0
        cCp0(1, 0) = 11.129044 : cCp0(1, 1) = 1 : cCp0(1, 2) = 0
        cCp0(2, 0) = -21.493046 : cCp0(2, 1) = 2 : cCp0(2, 2) = 0
        cCp0(3, 0) = 31.847199 : cCp0(3, 1) = 3 : cCp0(3, 2) = 0
        cCp0(4, 0) = -23.491289 : cCp0(4, 1) = 4 : cCp0(4, 2) = 0
        cCp0(5, 0) = 8.4260285 : cCp0(5, 1) = 5 : cCp0(5, 2) = 0
        cCp0(6, 0) = -1.1897145 : cCp0(6, 1) = 6 : cCp0(6, 2) = 0
        'fcp0
        cF0(0, 0) = -999 : cF0(1, 0) = -999

        ' Predap 4902.5446 kPa is close to, but not equal to, Pc 4902.6 kPa. Tredap and Dredap
        ' repeat Tc and Dc.
        Predap = 4902.5446
        Tredap = 344.51
        Dredap = 459.5 / MolW

        ' Each of the four tables on these lines holds 10 pairs: a coefficient in column 0 and an
        ' exponent in column 1, with exponents rising along the line. nPbbl and its three siblings
        ' equal that pair count.
        nPbbl = 10 : cPbbl(0, 0) = 0.1302375 : cPbbl(0, 1) = 0.25 : cPbbl(1, 0) = -1.6695659 : cPbbl(1, 1) = 0.5 : cPbbl(2, 0) = 8.1722594 : cPbbl(2, 1) = 0.75 : cPbbl(3, 0) = -23.537428 : cPbbl(3, 1) = 1 : cPbbl(4, 0) = 39.367568 : cPbbl(4, 1) = 1.5 : cPbbl(5, 0) = -128.60597 : cPbbl(5, 1) = 2 : cPbbl(6, 0) = 134.07603 : cPbbl(6, 1) = 2.25 : cPbbl(7, 0) = -75.203362 : cPbbl(7, 1) = 3 : cPbbl(8, 0) = 58.218543 : cPbbl(8, 1) = 3.5 : cPbbl(9, 0) = -21.621893 : cPbbl(9, 1) = 4
        ' The cPdew exponents climb in quarter and half steps up to 2.5, then jump to 6 and 21 for
        ' the last two pairs.
        nPdew = 10 : cPdew(0, 0) = 0.32169952 : cPdew(0, 1) = 0.25 : cPdew(1, 0) = -4.7688431 : cPdew(1, 1) = 0.5 : cPdew(2, 0) = 29.13417 : cPdew(2, 1) = 0.75 : cPdew(3, 0) = -100.57417 : cPdew(3, 1) = 1 : cPdew(4, 0) = 160.42325 : cPdew(4, 1) = 1.25 : cPdew(5, 0) = -125.93877 : cPdew(5, 1) = 1.5 : cPdew(6, 0) = 52.52977 : cPdew(6, 1) = 2 : cPdew(7, 0) = -20.346354 : cPdew(7, 1) = 2.5 : cPdew(8, 0) = -2.0794323 : cPdew(8, 1) = 6 : cPdew(9, 0) = -99.95094 : cPdew(9, 1) = 21

        ' The cDbbl exponents are 0.3, then the integers 1 to 8, then 10, with 9 absent.
        nDbbl = 10 : cDbbl(0, 0) = -1.8695102 : cDbbl(0, 1) = 0.3 : cDbbl(1, 0) = 19.294629 : cDbbl(1, 1) = 1 : cDbbl(2, 0) = -132.1438 : cDbbl(2, 1) = 2 : cDbbl(3, 0) = 686.53273 : cDbbl(3, 1) = 3 : cDbbl(4, 0) = -2283.9757 : cDbbl(4, 1) = 4 : cDbbl(5, 0) = 4891.3862 : cDbbl(5, 1) = 5 : cDbbl(6, 0) = -6599.7128 : cDbbl(6, 1) = 6 : cDbbl(7, 0) = 5241.2903 : cDbbl(7, 1) = 7 : cDbbl(8, 0) = -1980.4959 : cDbbl(8, 1) = 8 : cDbbl(9, 0) = 163.35334 : cDbbl(9, 1) = 10
        nDdew = 10 : cDdew(0, 0) = -1.615894 : cDdew(0, 1) = 0.2 : cDdew(1, 0) = 4.2607197 : cDdew(1, 1) = 0.3 : cDdew(2, 0) = -1.8349493 : cDdew(2, 1) = 1 : cDdew(3, 0) = 57.059887 : cDdew(3, 1) = 1.5 : cDdew(4, 0) = -238.11518 : cDdew(4, 1) = 2 : cDdew(5, 0) = 568.48648 : cDdew(5, 1) = 2.5 : cDdew(6, 0) = -617.61397 : cDdew(6, 1) = 3 : cDdew(7, 0) = 548.65962 : cDdew(7, 1) = 4 : cDdew(8, 0) = -511.4383 : cDdew(8, 1) = 5 : cDdew(9, 0) = 288.24691 : cDdew(9, 1) = 6

        ' cXQ rows are a coefficient plus two exponents. Column 1 is 0 for rows 0 to 4, where
        ' column 2 steps by 0.5 from 0 to 2. Column 1 is 1 for rows 5 to 7, where column 2 steps
        ' by 1 from 1 to 3.
        nXQ = 8 : cXQ(0, 0) = -0.041757752 : cXQ(0, 1) = 0 : cXQ(0, 2) = 0 : cXQ(1, 0) = 0.23261714 : cXQ(1, 1) = 0 : cXQ(1, 2) = 0.5 : cXQ(2, 0) = -0.078472033 : cXQ(2, 1) = 0 : cXQ(2, 2) = 1 : cXQ(3, 0) = 0.012978916 : cXQ(3, 1) = 0 : cXQ(3, 2) = 1.5 : cXQ(4, 0) = -0.00041941703 : cXQ(4, 1) = 0 : cXQ(4, 2) = 2 : cXQ(5, 0) = -0.019604695 : cXQ(5, 1) = 1 : cXQ(5, 2) = 1 : cXQ(6, 0) = 0.0029735852 : cXQ(6, 1) = 1 : cXQ(6, 2) = 2 : cXQ(7, 0) = -0.00022096198 : cXQ(7, 1) = 1 : cXQ(7, 2) = 3

        ' In cHsl, column 1 is 1 for rows 0 to 5 with column 2 from 0 to 5, then 2 for rows 6 and
        ' 7 with column 2 at 1 and 2. cHsv on the next line follows the same split but steps
        ' column 2 by 0.5 up to 2.5.
        nHsl = 8 : cHsl(0, 0) = 1.6430002 : cHsl(0, 1) = 1 : cHsl(0, 2) = 0 : cHsl(1, 0) = 6.7610788 : cHsl(1, 1) = 1 : cHsl(1, 2) = 1 : cHsl(2, 0) = -3.7454522 : cHsl(2, 1) = 1 : cHsl(2, 2) = 2 : cHsl(3, 0) = 1.2275644 : cHsl(3, 1) = 1 : cHsl(3, 2) = 3 : cHsl(4, 0) = -0.19976936 : cHsl(4, 1) = 1 : cHsl(4, 2) = 4 : cHsl(5, 0) = 0.013149124 : cHsl(5, 1) = 1 : cHsl(5, 2) = 5 : cHsl(6, 0) = -0.26614068 : cHsl(6, 1) = 2 : cHsl(6, 2) = 1 : cHsl(7, 0) = 0.018343801 : cHsl(7, 1) = 2 : cHsl(7, 2) = 2
        nHsv = 8 : cHsv(0, 0) = 0.84028562 : cHsv(0, 1) = 1 : cHsv(0, 2) = 0 : cHsv(1, 0) = -5.2142813 : cHsv(1, 1) = 1 : cHsv(1, 2) = 0.5 : cHsv(2, 0) = 4.5160648 : cHsv(2, 1) = 1 : cHsv(2, 2) = 1 : cHsv(3, 0) = -1.1149201 : cHsv(3, 1) = 1 : cHsv(3, 2) = 1.5 : cHsv(4, 0) = -0.1530083 : cHsv(4, 1) = 1 : cHsv(4, 2) = 2 : cHsv(5, 0) = 0.06473371 : cHsv(5, 1) = 1 : cHsv(5, 2) = 2.5 : cHsv(6, 0) = -0.038784404 : cHsv(6, 1) = 2 : cHsv(6, 2) = 1 : cHsv(7, 0) = 0.0056932327 : cHsv(7, 1) = 2 : cHsv(7, 2) = 2

        'BWR cSsl: n, t, d
        nSsl = 8 : cSsl(0, 0) = 0.0065910893 : cSsl(0, 1) = 1 : cSsl(0, 2) = 0 : cSsl(1, 0) = 0.027632908 : cSsl(1, 1) = 1 : cSsl(1, 2) = 1 : cSsl(2, 0) = -0.015820035 : cSsl(2, 1) = 1 : cSsl(2, 2) = 2 : cSsl(3, 0) = 0.00531466 : cSsl(3, 1) = 1 : cSsl(3, 2) = 3 : cSsl(4, 0) = -0.00088112269 : cSsl(4, 1) = 1 : cSsl(4, 2) = 4 : cSsl(5, 0) = 0.000058761675 : cSsl(5, 1) = 1 : cSsl(5, 2) = 5 : cSsl(6, 0) = -0.0011467229 : cSsl(6, 1) = 2 : cSsl(6, 2) = 1 : cSsl(7, 0) = 0.000081531021 : cSsl(7, 1) = 2 : cSsl(7, 2) = 2
        'BWR cSsv: n, t, d
        nSsv = 8 : cSsv(0, 0) = 0.0045958921 : cSsv(0, 1) = 1 : cSsv(0, 2) = 0 : cSsv(1, 0) = -0.032298405 : cSsv(1, 1) = 1 : cSsv(1, 2) = 0.5 : cSsv(2, 0) = 0.030062272 : cSsv(2, 1) = 1 : cSsv(2, 2) = 1 : cSsv(3, 0) = -0.010592025 : cSsv(3, 1) = 1 : cSsv(3, 2) = 1.5 : cSsv(4, 0) = 0.0015752436 : cSsv(4, 1) = 1 : cSsv(4, 2) = 2 : cSsv(5, 0) = -0.00016431955 : cSsv(5, 1) = 2 : cSsv(5, 2) = 0 : cSsv(6, 0) = -0.00024854681 : cSsv(6, 1) = 2 : cSsv(6, 2) = 1 : cSsv(7, 0) = 0.000065407672 : cSsv(7, 1) = 2 : cSsv(7, 2) = 2

        'BWR cDsl: n, t, d
        nDsl = 10 : cDsl(0, 0) = -0.0081776106 : cDsl(0, 1) = 1 : cDsl(0, 2) = 0 : cDsl(1, 0) = 0.023275327 : cDsl(1, 1) = 1 : cDsl(1, 2) = 0.5 : cDsl(2, 0) = -0.01255667 : cDsl(2, 1) = 1 : cDsl(2, 2) = 1 : cDsl(3, 0) = 0.0026239038 : cDsl(3, 1) = 1 : cDsl(3, 2) = 1.5 : cDsl(4, 0) = 0.00014065231 : cDsl(4, 1) = 2 : cDsl(4, 2) = 0 : cDsl(5, 0) = -0.00033877514 : cDsl(5, 1) = 2 : cDsl(5, 2) = 0.5 : cDsl(6, 0) = -0.000059505827 : cDsl(6, 1) = 2 : cDsl(6, 2) = 1 : cDsl(7, 0) = -0.000017117353 : cDsl(7, 1) = 3 : cDsl(7, 2) = 0 : cDsl(8, 0) = 0.0000034982163 : cDsl(8, 1) = 3 : cDsl(8, 2) = 0.5 : cDsl(9, 0) = 0.000024477518 : cDsl(9, 1) = 3 : cDsl(9, 2) = 1
        'BWR cDsv: n, t, d
        nDsv = 10 : cDsv(0, 0) = -0.0076294409 : cDsv(0, 1) = 1 : cDsv(0, 2) = 0 : cDsv(1, 0) = -0.019887577 : cDsv(1, 1) = 1 : cDsv(1, 2) = 0.5 : cDsv(2, 0) = 0.009122112 : cDsv(2, 1) = 1 : cDsv(2, 2) = 1 : cDsv(3, 0) = 0.00062993199 : cDsv(3, 1) = 2 : cDsv(3, 2) = 0 : cDsv(4, 0) = -0.0013949221 : cDsv(4, 1) = 2 : cDsv(4, 2) = 0.5 : cDsv(5, 0) = 0.00026936697 : cDsv(5, 1) = 2 : cDsv(5, 2) = 1 : cDsv(6, 0) = -0.00016981649 : cDsv(6, 1) = 3 : cDsv(6, 2) = 0 : cDsv(7, 0) = 0.00016072165 : cDsv(7, 1) = 3 : cDsv(7, 2) = 0.5 : cDsv(8, 0) = -0.000082344846 : cDsv(8, 1) = 3 : cDsv(8, 2) = 1 : cDsv(9, 0) = -0.00081324783 : cDsv(9, 1) = 1 : cDsv(9, 2) = 2

        ' cCpsl and cCpsv both have 7 rows. Column 1 is 1 for rows 0 to 4, with column 2 in
        ' quarter steps from 0 to 1. It is 2 for rows 5 and 6, with column 2 at 0 and 0.5.
        nCpsl = 7 : cCpsl(0, 0) = 0.32486013 : cCpsl(0, 1) = 1 : cCpsl(0, 2) = 0 : cCpsl(1, 0) = -1.0256126 : cCpsl(1, 1) = 1 : cCpsl(1, 2) = 0.25 : cCpsl(2, 0) = 1.1850064 : cCpsl(2, 1) = 1 : cCpsl(2, 2) = 0.5 : cCpsl(3, 0) = -0.60486366 : cCpsl(3, 1) = 1 : cCpsl(3, 2) = 0.75 : cCpsl(4, 0) = 0.11317508 : cCpsl(4, 1) = 1 : cCpsl(4, 2) = 1 : cCpsl(5, 0) = -0.00025178141 : cCpsl(5, 1) = 2 : cCpsl(5, 2) = 0 : cCpsl(6, 0) = 0.00061659604 : cCpsl(6, 1) = 2 : cCpsl(6, 2) = 0.5
        nCpsv = 7 : cCpsv(0, 0) = -0.22054455 : cCpsv(0, 1) = 1 : cCpsv(0, 2) = 0 : cCpsv(1, 0) = 0.55971208 : cCpsv(1, 1) = 1 : cCpsv(1, 2) = 0.25 : cCpsv(2, 0) = -0.4553969 : cCpsv(2, 1) = 1 : cCpsv(2, 2) = 0.5 : cCpsv(3, 0) = 0.12530318 : cCpsv(3, 1) = 1 : cCpsv(3, 2) = 0.75 : cCpsv(4, 0) = -0.0020140384 : cCpsv(4, 1) = 1 : cCpsv(4, 2) = 1 : cCpsv(5, 0) = 0.0000060009279 : cCpsv(5, 1) = 2 : cCpsv(5, 2) = 0 : cCpsv(6, 0) = 0.00019189457 : cCpsv(6, 1) = 2 : cCpsv(6, 2) = 0.5

        TredThC = 344.51
        DredThC = 459.5 / MolW

        ' nThC0 = 5 matches the five entries cThC0(0) to cThC0(4).
        nThC0 = 5
        cThC0(0) = -0.0020922492 : cThC0(1) = 0.015426913 : cThC0(2) = -0.0047581543 : cThC0(3) = 0.011301349 : cThC0(4) = -0.0027848321

        ' nThCR = 10 matches cThCR rows 0 to 9. Column 1 alternates 0 and 1, while column 2 takes
        ' each value 1 to 5 twice, so the rows come in pairs.
        nThCR = 10
        cThCR(0, 0) = -0.01759255 : cThCR(0, 1) = 0 : cThCR(0, 2) = 1 : cThCR(1, 0) = 0.033191995 : cThCR(1, 1) = 1 : cThCR(1, 2) = 1 : cThCR(2, 0) = 0.110513 : cThCR(2, 1) = 0 : cThCR(2, 2) = 2 : cThCR(3, 0) = -0.10051332 : cThCR(3, 1) = 1 : cThCR(3, 2) = 2 : cThCR(4, 0) = -0.084276249 : cThCR(4, 1) = 0 : cThCR(4, 2) = 3 : cThCR(5, 0) = 0.079702676 : cThCR(5, 1) = 1 : cThCR(5, 2) = 3 : cThCR(6, 0) = 0.027000846 : cThCR(6, 1) = 0 : cThCR(6, 2) = 4 : cThCR(7, 0) = -0.025863487 : cThCR(7, 1) = 1 : cThCR(7, 2) = 4 : cThCR(8, 0) = -0.0030305184 : cThCR(8, 1) = 0 : cThCR(8, 2) = 5 : cThCR(9, 0) = 0.0031867573 : cThCR(9, 1) = 1 : cThCR(9, 2) = 5

        ' These are written in plain decimal: 2000000000# is 2E9 as a Double, and 0.000000000194
        ' is 1.94E-10. One zero too many or too few changes either value by a factor of ten.
        ThCCqd = 2000000000#
        ThCCxi0 = 0.000000000194
        ThCCGamma = 0.0496
        ThCCR0 = 1.03

        TredVis = 344.51
        DredVis = 459.5 / MolW

        ' nVis0 = 5 matches cVis0(0) to cVis0(4).
        nVis0 = 5
        cVis0(0) = 0.00087810705 : cVis0(1) = 0.0094383764 : cVis0(2) = 0.010722085 : cVis0(3) = -0.0079527763 : cVis0(4) = 0.0018334724

        ' cVisRcp has four entries and no count variable. Its last two entries are set to 0.
        cVisRcp(0) = 1.941473408 : cVisRcp(1) = 4.7753 : cVisRcp(2) = 0 : cVisRcp(3) = 0

        ' nVisR = 15 matches cVisR rows 0 to 14. Column 1 cycles through 0, -1 and -2, and column
        ' 2 holds each value 1 to 5 three times, so the rows form a 5-by-3 grid ordered by column
        ' 2.
        nVisR = 15
        cVisR(0, 0) = 0.0836273779581 : cVisR(0, 1) = 0 : cVisR(0, 2) = 1
        cVisR(1, 0) = -0.147557663343 : cVisR(1, 1) = -1 : cVisR(1, 2) = 1
        cVisR(2, 0) = 0.0626029690201 : cVisR(2, 1) = -2 : cVisR(2, 2) = 1
        cVisR(3, 0) = -0.278390324453 : cVisR(3, 1) = 0 : cVisR(3, 2) = 2
        cVisR(4, 0) = 0.391805893235 : cVisR(4, 1) = -1 : cVisR(4, 2) = 2
        cVisR(5, 0) = -0.162985570895 : cVisR(5, 1) = -2 : cVisR(5, 2) = 2
        cVisR(6, 0) = 0.17986205806 : cVisR(6, 1) = 0 : cVisR(6, 2) = 3
        cVisR(7, 0) = -0.384815118468 : cVisR(7, 1) = -1 : cVisR(7, 2) = 3
        cVisR(8, 0) = 0.157618181982 : cVisR(8, 1) = -2 : cVisR(8, 2) = 3
        cVisR(9, 0) = -0.0831442985949 : cVisR(9, 1) = 0 : cVisR(9, 2) = 4
        cVisR(10, 0) = 0.157700986684 : cVisR(10, 1) = -1 : cVisR(10, 2) = 4
        cVisR(11, 0) = -0.0607625455097 : cVisR(11, 1) = -2 : cVisR(11, 2) = 4
        cVisR(12, 0) = 0.0109312277169 : cVisR(12, 1) = 0 : cVisR(12, 2) = 5
        cVisR(13, 0) = -0.024643456894 : cVisR(13, 1) = -1 : cVisR(13, 2) = 5
        cVisR(14, 0) = 0.00892440212019 : cVisR(14, 1) = -2 : cVisR(14, 2) = 5

    End Sub

End Module
