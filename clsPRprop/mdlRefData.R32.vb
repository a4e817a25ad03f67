' DR32 loads a complete set of property constants for difluoromethane into module-level variables,
' overwriting whatever fluid was loaded before. It only assigns values, so any routine that reads
' these variables sees difluoromethane data only after DR32 has run. Each coefficient table is
' paired with a count variable (nFr, nCp0, nPbbl, nDbbl, nDdew, nThC0, nThCR, nVis0, nVisR) that
' equals the number of rows filled. Saturation coefficients are written before the dew-pressure
' table because that table is copied from the bubble-pressure one. Dredap is computed from MolW,
' so MolW must be assigned first.
Partial Module mdlRefData

    'DR32
    Public Sub DR32()

        ' Identity strings are kept as text, not numbers.
        sCASNo = "75-10-5"
        sName = "difluoromethane"
        sCName = "CH2F2"

        'Safety Info
        sTWA = "1000"
        ' Safety values are also strings, and the flammability entry holds a lower-upper range as
        ' text.
        sGWP = "675"
        sFlam = "13.3-29.3"

        'Fluid constants
        MolW = 52.024
        ' Trnmin below repeats this triple-point value, so the lowest allowed temperature is
        ' exactly the triple point.
        Ttrip = 136.34
        Tb0 = 221.499
        Tc = 351.255
        Pc = 5782
        Dc = 8.1500846
        Omega = 0.2769
        DipM = 1.978

        'Range Data
        Trnmax = 500
        Trnmin = 136.34
        Prnmax = 70000
        Drnmax = 27.4734

        ' The reducing temperature and density are set equal to Tc and Dc, and Ri matches Rcp0
        ' below.
        Tred = 351.255
        Dred = 8.1500846
        Ri = 8.314471

        ' nFr(0) must equal the 8 rows filled in cFr0 and nFr(1) the 11 rows in cFr1. The two zero
        ' counts leave the other term groups empty, so their tables are not filled for this fluid.
        nFr(0) = 8
        nFr(1) = 11
        nFr(2) = 0
        nFr(3) = 0

        ' Each cFr0 row holds a coefficient followed by two further numeric columns.
        cFr0(0, 0) = 1.046634 : cFr0(0, 1) = 0.25 : cFr0(0, 2) = 1
        cFr0(1, 0) = -0.5451165 : cFr0(1, 1) = 1 : cFr0(1, 2) = 2
        cFr0(2, 0) = -0.002448595 : cFr0(2, 1) = -0.25 : cFr0(2, 2) = 5
        cFr0(3, 0) = -0.04877002 : cFr0(3, 1) = -1 : cFr0(3, 2) = 1
        cFr0(4, 0) = 0.03520158 : cFr0(4, 1) = 2 : cFr0(4, 2) = 1
        cFr0(5, 0) = 0.00162275 : cFr0(5, 1) = 2 : cFr0(5, 2) = 3
        cFr0(6, 0) = 0.00002377225 : cFr0(6, 1) = 0.75 : cFr0(6, 2) = 8
        cFr0(7, 0) = 0.029149 : cFr0(7, 1) = 0.25 : cFr0(7, 2) = 4

        ' cFr1 rows carry a fourth column beyond the three used by cFr0.
        cFr1(0, 0) = 0.003386203 : cFr1(0, 1) = 18 : cFr1(0, 2) = 4 : cFr1(0, 3) = 4
        cFr1(1, 0) = -0.004202444 : cFr1(1, 1) = 26 : cFr1(1, 2) = 4 : cFr1(1, 3) = 3
        cFr1(2, 0) = 0.0004782025 : cFr1(2, 1) = -1 : cFr1(2, 2) = 8 : cFr1(2, 3) = 1
        cFr1(3, 0) = -0.005504323 : cFr1(3, 1) = 25 : cFr1(3, 2) = 3 : cFr1(3, 3) = 4
        cFr1(4, 0) = -0.02418396 : cFr1(4, 1) = 1.75 : cFr1(4, 2) = 5 : cFr1(4, 3) = 1
        cFr1(5, 0) = 0.4209034 : cFr1(5, 1) = 4 : cFr1(5, 2) = 1 : cFr1(5, 3) = 2
        cFr1(6, 0) = -0.4616537 : cFr1(6, 1) = 5 : cFr1(6, 2) = 1 : cFr1(6, 3) = 2
        cFr1(7, 0) = -1.200513 : cFr1(7, 1) = 1 : cFr1(7, 2) = 3 : cFr1(7, 3) = 1
        cFr1(8, 0) = -2.59155 : cFr1(8, 1) = 1.5 : cFr1(8, 2) = 1 : cFr1(8, 3) = 1
        cFr1(9, 0) = -1.400145 : cFr1(9, 1) = 1 : cFr1(9, 2) = 2 : cFr1(9, 3) = 1
        cFr1(10, 0) = 0.8263017 : cFr1(10, 1) = 0.5 : cFr1(10, 2) = 3 : cFr1(10, 3) = 1.0

        Tredcp0 = 1
        Rcp0 = 8.314471
        ' The count of 5 matches rows 0 to 4. Row 0 has a zero third column while rows 1 to 4 have
        ' nonzero ones.
        nCp0 = 5
        cCp0(0, 0) = 4.004486 : cCp0(0, 1) = 0.0 : cCp0(0, 2) = 0.0
        cCp0(1, 0) = 1.160761 : cCp0(1, 1) = 0.0 : cCp0(1, 2) = 798.0
        cCp0(2, 0) = 2.645151 : cCp0(2, 1) = 0.0 : cCp0(2, 2) = 4185.0
        cCp0(3, 0) = 5.794987 : cCp0(3, 1) = 0.0 : cCp0(3, 2) = 1806.0
        cCp0(4, 0) = 1.129475 : cCp0(4, 1) = 0.0 : cCp0(4, 2) = 11510.0

        cF0(0, 0) = -999.0 : cF0(1, 0) = -999.0 'eq 031107 tested equivalent to h0 calculation

        'saturation curve constants
        Predap = 5782.645
        Tredap = 351.255
        ' Derived from MolW, so it depends on MolW being set above. For example, 423.99997 /
        ' 52.024 gives about 8.150084, which agrees with Dc to about six figures.
        Dredap = 423.99997 / MolW
        nPbbl = 10
        ' Each row pairs a coefficient with a second column that rises from 0.25 to 15.
        cPbbl(0, 0) = 0.00015878929 : cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -0.0028244932 : cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = -7.5100708 : cPbbl(2, 1) = 1
        cPbbl(3, 0) = 2.5032551 : cPbbl(3, 1) = 1.5
        cPbbl(4, 0) = -3.5188452 : cPbbl(4, 1) = 2
        cPbbl(5, 0) = 4.6804763 : cPbbl(5, 1) = 2.5
        cPbbl(6, 0) = -4.685919 : cPbbl(6, 1) = 3
        cPbbl(7, 0) = -6.5200765 : cPbbl(7, 1) = 6
        cPbbl(8, 0) = 5.3858371 : cPbbl(8, 1) = 6.5
        cPbbl(9, 0) = -1.3981464 : cPbbl(9, 1) = 15

        nPdew = nPbbl ' so reinitialization not required for bubbl and dew routines
        ' The loop is bounded by nPdew, so nPdew must be assigned before it. It copies all 10
        ' bubble rows, which makes the dew-pressure table identical to the bubble one.
        For i As Integer = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0)
            cPdew(i, 1) = cPbbl(i, 1)
        Next

        ' Unlike pressure, the bubble and dew densities have separate tables. The 10 here and the
        ' 10 for dew must each match their filled rows.
        nDbbl = 10
        cDbbl(0, 0) = 0.07247416934 : cDbbl(0, 1) = 0.1
        cDbbl(1, 0) = -0.7247617497 : cDbbl(1, 1) = 0.5
        cDbbl(2, 0) = 5.096201176 : cDbbl(2, 1) = 1
        cDbbl(3, 0) = -19.75376348 : cDbbl(3, 1) = 2
        cDbbl(4, 0) = 90.9843569 : cDbbl(4, 1) = 3
        cDbbl(5, 0) = -236.5615144 : cDbbl(5, 1) = 4
        cDbbl(6, 0) = 368.4026295 : cDbbl(6, 1) = 5
        cDbbl(7, 0) = -336.0265508 : cDbbl(7, 1) = 6
        cDbbl(8, 0) = 164.4137163 : cDbbl(8, 1) = 7
        cDbbl(9, 0) = -32.71204517 : cDbbl(9, 1) = 8

        nDdew = 10
        cDdew(0, 0) = 1.52557653 : cDdew(0, 1) = 0.3
        cDdew(1, 0) = 1.831455944 : cDdew(1, 1) = 0.6
        cDdew(2, 0) = 5.373242208 : cDdew(2, 1) = 1.1
        cDdew(3, 0) = -0.5914542476 : cDdew(3, 1) = 2
        cDdew(4, 0) = -9.640645392 : cDdew(4, 1) = 2.5
        cDdew(5, 0) = 93.47220412 : cDdew(5, 1) = 3
        cDdew(6, 0) = -165.0156458 : cDdew(6, 1) = 3.5
        cDdew(7, 0) = 120.0635371 : cDdew(7, 1) = 4
        cDdew(8, 0) = 59.22153052 : cDdew(8, 1) = 9
        cDdew(9, 0) = 130.1059725 : cDdew(9, 1) = 18

        'ECS constants
        TredThC = 351.255
        DredThC = 8.1500846
        ' The count of 5 matches cThC0(0) to cThC0(4).
        nThC0 = 5
        cThC0(0) = -0.00035787289
        cThC0(1) = 0.013996877
        cThC0(2) = -0.011112197
        cThC0(3) = 0.019182651
        cThC0(4) = -0.004786817

        nThCR = 10
        ' The second column alternates 0 and 1 while the third steps from 1 to 5, giving ten rows
        ' for nThCR = 10.
        cThCR(0, 0) = -0.01088835 : cThCR(0, 1) = 0 : cThCR(0, 2) = 1
        cThCR(1, 0) = 0.03187504 : cThCR(1, 1) = 1 : cThCR(1, 2) = 1
        cThCR(2, 0) = 0.11345772 : cThCR(2, 1) = 0 : cThCR(2, 2) = 2
        cThCR(3, 0) = -0.097759648 : cThCR(3, 1) = 1 : cThCR(3, 2) = 2
        cThCR(4, 0) = -0.075167764 : cThCR(4, 1) = 0 : cThCR(4, 2) = 3
        cThCR(5, 0) = 0.068297746 : cThCR(5, 1) = 1 : cThCR(5, 2) = 3
        cThCR(6, 0) = 0.021932609 : cThCR(6, 1) = 0 : cThCR(6, 2) = 4
        cThCR(7, 0) = -0.019594462 : cThCR(7, 1) = 1 : cThCR(7, 2) = 4
        cThCR(8, 0) = -0.0023261027 : cThCR(8, 1) = 0 : cThCR(8, 2) = 5
        cThCR(9, 0) = 0.002334475 : cThCR(9, 1) = 1 : cThCR(9, 2) = 5

        'ECS constants for references only
        ThCCqd = 2.0E+09
        ThCCxi0 = 1.94E-10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03

        ' Viscosity reuses the same reducing temperature and density as Tc and Dc.
        TredVis = 351.255
        DredVis = 8.1500846
        nVis0 = 5
        cVis0(0) = 0.00099810393
        cVis0(1) = 0.0089873209
        cVis0(2) = 0.010639614
        cVis0(3) = -0.0073718316
        cVis0(4) = 0.0015992904
        ' Four entries are filled, and the last is zero.
        cVisRcp(0) = 0.446739018 : cVisRcp(1) = 2.9334 : cVisRcp(2) = 1.5025 : cVisRcp(3) = 0

        nVisR = 12
        ' The 12 rows match nVisR. Column 1 cycles through -1, -2, -3 and then 0, -1, -2, and
        ' column 2 steps from 1 to 4.
        cVisR(0, 0) = 0.03350624415 : cVisR(0, 1) = -1 : cVisR(0, 2) = 1
        cVisR(1, 0) = -0.04074462237 : cVisR(1, 1) = -2 : cVisR(1, 2) = 1
        cVisR(2, 0) = 0.01237437104 : cVisR(2, 1) = -3 : cVisR(2, 2) = 1
        cVisR(3, 0) = -0.1083895934 : cVisR(3, 1) = 0 : cVisR(3, 2) = 2
        cVisR(4, 0) = 0.2095769215 : cVisR(4, 1) = -1 : cVisR(4, 2) = 2
        cVisR(5, 0) = -0.1134157338 : cVisR(5, 1) = -2 : cVisR(5, 2) = 2
        cVisR(6, 0) = 0.07448712518 : cVisR(6, 1) = 0 : cVisR(6, 2) = 3
        cVisR(7, 0) = -0.1769233775 : cVisR(7, 1) = -1 : cVisR(7, 2) = 3
        cVisR(8, 0) = 0.1006465547 : cVisR(8, 1) = -2 : cVisR(8, 2) = 3
        cVisR(9, 0) = -0.01287786585 : cVisR(9, 1) = 0 : cVisR(9, 2) = 4
        cVisR(10, 0) = 0.03026101927 : cVisR(10, 1) = -1 : cVisR(10, 2) = 4
        cVisR(11, 0) = -0.02006382811 : cVisR(11, 1) = -2 : cVisR(11, 2) = 4

    End Sub

End Module
