' Loads the reference data for 1,1-difluoroethane (R152a) into mdlRefData's module-level
' variables. DR152a takes no arguments and returns nothing; its whole effect is assignment. It
' sets identity strings, critical and triple-point constants, and validity limits. It then fills
' coefficient tables for the equation of state, ideal-gas heat capacity, saturation correlations,
' thermal conductivity and viscosity, each paired with a count of the rows in use. Array entries
' past those counts are not touched, so they keep whatever an earlier call stored there.
Partial Module mdlRefData

Public Sub DR152a()
'************************************************************************
'* R152a (1,1-difluoroethane)
'************************************************************************
Dim i As Integer
'
' Equation of state parameters
'
    sCASNo = "75-37-6"                   ' CAS number
    ' The name, formula, exposure, GWP and flammability values are stored as strings, so no
    ' arithmetic is done on them here.
    sName = "1,1-difluoroethane"               ' Name
    sCName = "CHF2CH3"                   ' Chemical name
    sTWA = "1000"                        ' Time-weighted-average value
    sGWP = "124"                         ' Global warming potential
    sFlam = "4.0-19.6"                   ' Flammability limits
    MolW = 66.051                        ' Molecular weight
    Ttrip = 154.56                       ' Triple point temperature
    Tb0 = 249.127                        ' Normal boiling point
    Tc = 386.411                         ' Critical temperature
    Pc = 4516.75                         ' Critical pressure
    Dc = 5.57145                         ' Critical density
    Omega = 0.27521                      ' Pitzer acentric factor
    DipM = 2.262                         ' Dipole moment in Debye
'
    Trnmax = 500                         ' Maximum temperature
    ' Trnmin (154.5) sits just below Ttrip (154.56), so the lower temperature limit of the range
    ' does not exclude the triple point.
    Trnmin = 154.5                       '   valid for the EOS
    Prnmax = 60000                       '   Maximum pressure
    ' Dividing the maximum mass density by the molar weight gives a molar limit: 1194 / 66.051 ≈
    ' 18.08, on the same molar basis as Dc.
    Drnmax = 1194 / MolW                 '   Maximum density valid for the EOS
'
    Tred = 386.411                       ' Reducing temperature for EOS
    Dred = 5.57145                       ' Reducing density for EOS
    Ri = 8.314471                        ' Ideal gas constant
'
' *** EOS ***
    ' Coefficients and exponents of the residual part
    nFr(0) = 22
    nFr(1) = 18
    nFr(2) = 0
    nFr(3) = 0
    ' In each cFr0 row, column 0 holds the coefficient and columns 1 and 2 hold its two exponents.
    cFr0(0, 0) = -3.54657949982 : cFr0(0, 1) = 3 : cFr0(0, 2) = 0
    cFr0(1, 0) = -0.36463128062 : cFr0(1, 1) = 4 : cFr0(1, 2) = 0
    cFr0(2, 0) = 0.0333233335558 : cFr0(2, 1) = 5 : cFr0(2, 2) = 0
    cFr0(3, 0) = -0.680968435117 : cFr0(3, 1) = 0 : cFr0(3, 2) = 1
    cFr0(4, 0) = 7.35212646801 : cFr0(4, 1) = 0.5 : cFr0(4, 2) = 1
    cFr0(5, 0) = -11.2473063838 : cFr0(5, 1) = 1 : cFr0(5, 2) = 1
    cFr0(6, 0) = 5.49916715657 : cFr0(6, 1) = 2 : cFr0(6, 2) = 1
    cFr0(7, 0) = -2.40186327322 : cFr0(7, 1) = 3 : cFr0(7, 2) = 1
    cFr0(8, 0) = -0.0709036447042 : cFr0(8, 1) = 0 : cFr0(8, 2) = 2
    cFr0(9, 0) = -0.213200886814 : cFr0(9, 1) = 1 : cFr0(9, 2) = 2
    cFr0(10, 0) = 0.197839736368 : cFr0(10, 1) = 2 : cFr0(10, 2) = 2
    cFr0(11, 0) = 1.82494769909 : cFr0(11, 1) = 3 : cFr0(11, 2) = 2
    cFr0(12, 0) = -0.0860546479693 : cFr0(12, 1) = 0 : cFr0(12, 2) = 3
    cFr0(13, 0) = 0.88813736654 : cFr0(13, 1) = 1 : cFr0(13, 2) = 3
    cFr0(14, 0) = -0.96612734637 : cFr0(14, 1) = 2 : cFr0(14, 2) = 3
    cFr0(15, 0) = -0.0985223479324 : cFr0(15, 1) = 1 : cFr0(15, 2) = 4
    cFr0(16, 0) = 0.0183419368472 : cFr0(16, 1) = 2 : cFr0(16, 2) = 5
    cFr0(17, 0) = -0.0338550204252 : cFr0(17, 1) = 3 : cFr0(17, 2) = 5
    cFr0(18, 0) = 0.0124921101016 : cFr0(18, 1) = 2 : cFr0(18, 2) = 6
    cFr0(19, 0) = -0.00221056706423 : cFr0(19, 1) = 2 : cFr0(19, 2) = 7
    cFr0(20, 0) = 0.00216879133161 : cFr0(20, 1) = 3 : cFr0(20, 2) = 7
    cFr0(21, 0) = -0.000233597690478 : cFr0(21, 1) = 3 : cFr0(21, 2) = 8
    ' cFr1 carries a fourth column, which is 2 in every row. Rows 0–2 are the exact negatives of
    ' cFr0 rows 0–2, with the same exponents.
    cFr1(0, 0) = 3.54657949982 : cFr1(0, 1) = 3 : cFr1(0, 2) = 0 : cFr1(0, 3) = 2
    cFr1(1, 0) = 0.36463128062 : cFr1(1, 1) = 4 : cFr1(1, 2) = 0 : cFr1(1, 3) = 2
    cFr1(2, 0) = -0.0333233335558 : cFr1(2, 1) = 5 : cFr1(2, 2) = 0 : cFr1(2, 3) = 2
    cFr1(3, 0) = 2.76133830254 : cFr1(3, 1) = 3 : cFr1(3, 2) = 2 : cFr1(3, 3) = 2
    cFr1(4, 0) = -0.069118571188 : cFr1(4, 1) = 4 : cFr1(4, 2) = 2 : cFr1(4, 3) = 2
    cFr1(5, 0) = -0.0333233335558 : cFr1(5, 1) = 5 : cFr1(5, 2) = 2 : cFr1(5, 3) = 2
    cFr1(6, 0) = 0.782761327717 : cFr1(6, 1) = 3 : cFr1(6, 2) = 4 : cFr1(6, 3) = 2
    cFr1(7, 0) = -0.034559285594 : cFr1(7, 1) = 4 : cFr1(7, 2) = 4 : cFr1(7, 3) = 2
    cFr1(8, 0) = 0.137813531906 : cFr1(8, 1) = 5 : cFr1(8, 2) = 4 : cFr1(8, 3) = 2
    cFr1(9, 0) = 0.186173126153 : cFr1(9, 1) = 3 : cFr1(9, 2) = 6 : cFr1(9, 3) = 2
    cFr1(10, 0) = -0.0341119393297 : cFr1(10, 1) = 4 : cFr1(10, 2) = 6 : cFr1(10, 3) = 2
    cFr1(11, 0) = 0.0459378439687 : cFr1(11, 1) = 5 : cFr1(11, 2) = 6 : cFr1(11, 3) = 2
    cFr1(12, 0) = 0.0216470012607 : cFr1(12, 1) = 3 : cFr1(12, 2) = 8 : cFr1(12, 3) = 2
    cFr1(13, 0) = -0.00852798483242 : cFr1(13, 1) = 4 : cFr1(13, 2) = 8 : cFr1(13, 3) = 2
    cFr1(14, 0) = 0.00620394038634 : cFr1(14, 1) = 5 : cFr1(14, 2) = 8 : cFr1(14, 3) = 2
    cFr1(15, 0) = 0.00185210290813 : cFr1(15, 1) = 3 : cFr1(15, 2) = 10 : cFr1(15, 3) = 2
    cFr1(16, 0) = 0.00101674662734 : cFr1(16, 1) = 4 : cFr1(16, 2) = 10 : cFr1(16, 3) = 2
    cFr1(17, 0) = 0.00124078807727 : cFr1(17, 1) = 5 : cFr1(17, 2) = 10 : cFr1(17, 3) = 2

' *** Ideal gas heat capacity ***
    Tredcp0 = 1
    Rcp0 = 8.314471
    nCp0 = 4
    cCp0(0, 0) = 3.3549519 : cCp0(0, 1) = 0 : cCp0(0, 2) = 0
    cCp0(1, 0) = 0.010986491 : cCp0(1, 1) = 1 : cCp0(1, 2) = 0
    cCp0(2, 0) = 0.000025016156 : cCp0(2, 1) = 2 : cCp0(2, 2) = 0
    cCp0(3, 0) = -0.000000027874449 : cCp0(3, 1) = 3 : cCp0(3, 2) = 0
    cF0(0, 0) = -999 : cF0(1, 0) = -999

' *** Vapor pressure ***
    Predap = 4516.75
    Tredap = 386.411
    Dredap = 367.99984 / MolW
    ' Ten terms pair a coefficient with an exponent. The exponents run from 0.25 up to 24.
    nPbbl = 10
    cPbbl(0, 0) = -0.00064788133 : cPbbl(0, 1) = 0.25
    cPbbl(1, 0) = 0.015512052 : cPbbl(1, 1) = 0.5
    cPbbl(2, 0) = -0.11994445 : cPbbl(2, 1) = 0.75
    cPbbl(3, 0) = -7.2923895 : cPbbl(3, 1) = 1
    cPbbl(4, 0) = 2.4619868 : cPbbl(4, 1) = 1.5
    cPbbl(5, 0) = -3.1389542 : cPbbl(5, 1) = 2
    cPbbl(6, 0) = 1.8473766 : cPbbl(6, 1) = 2.5
    cPbbl(7, 0) = -2.4099366 : cPbbl(7, 1) = 3.5
    cPbbl(8, 0) = -1.8735482 : cPbbl(8, 1) = 5
    cPbbl(9, 0) = 134.70303 : cPbbl(9, 1) = 24
    ' nPdew is set before the loop because it bounds the loop. The loop copies rows 0–9 of cPbbl,
    ' so the dew and bubble pressure tables come out identical; any change to nPbbl carries
    ' through to the dew set.
    nPdew = nPbbl
    For i = 0 To nPdew - 1
        cPdew(i, 0) = cPbbl(i, 0)
        cPdew(i, 1) = cPbbl(i, 1)
    Next i

' *** Saturated liquid density ***
    nDbbl = 10
    cDbbl(0, 0) = 0.85387732 : cDbbl(0, 1) = 1
    cDbbl(1, 0) = 17.766945 : cDbbl(1, 1) = 2
    cDbbl(2, 0) = -124.00336 : cDbbl(2, 1) = 3
    cDbbl(3, 0) = 504.22693 : cDbbl(3, 1) = 4
    cDbbl(4, 0) = -1262.9786 : cDbbl(4, 1) = 5
    cDbbl(5, 0) = 2022.1324 : cDbbl(5, 1) = 6
    cDbbl(6, 0) = -2042.0917 : cDbbl(6, 1) = 7
    cDbbl(7, 0) = 1201.5018 : cDbbl(7, 1) = 8
    cDbbl(8, 0) = -319.29857 : cDbbl(8, 1) = 9
    cDbbl(9, 0) = 4.9575142 : cDbbl(9, 1) = 13

' *** Saturated vapor density ***
    nDdew = 10
    ' VB's "/" always performs floating-point division, so 6 / 10 stores 0.6 rather than 0.
    ' Integer division would need "\".
    cDdew(0, 0) = 27.840068 : cDdew(0, 1) = 6 / 10
    cDdew(1, 0) = 85.637591 : cDdew(1, 1) = 1
    cDdew(2, 0) = -82.066823 : cDdew(2, 1) = 8 / 10
    cDdew(3, 0) = -285.73769 : cDdew(3, 1) = 2
    cDdew(4, 0) = 1134.7235 : cDdew(4, 1) = 5 / 2
    cDdew(5, 0) = -2368.7686 : cDdew(5, 1) = 3
    cDdew(6, 0) = 2830.0066 : cDdew(6, 1) = 7 / 2
    cDdew(7, 0) = -1595.3474 : cDdew(7, 1) = 4
    cDdew(8, 0) = 328.24116 : cDdew(8, 1) = 5
    cDdew(9, 0) = 90.65665 : cDdew(9, 1) = 13

' *** Thermal Conductivity Coefficients ***
    TredThC = 386.411
    DredThC = 5.57145
    nThC0 = 4
    cThC0(0) = -0.0002398339
    cThC0(1) = 0.0028635382
    cThC0(2) = 0.020019711
    cThC0(3) = -0.00048532814
    nThCR = 10
    ' In each of the ten rows, column 1 alternates between 0 and 1 and column 2 steps from 1 to 5
    ' in pairs. The "#" suffix makes each literal a Double.
    cThCR(0, 0) = -0.013214192 : cThCR(0, 1) = 0 : cThCR(0, 2) = 1#
    cThCR(1, 0) = 0.027511665 : cThCR(1, 1) = 1 : cThCR(1, 2) = 1#
    cThCR(2, 0) = 0.086117007 : cThCR(2, 1) = 0 : cThCR(2, 2) = 2#
    cThCR(3, 0) = -0.081967377 : cThCR(3, 1) = 1 : cThCR(3, 2) = 2#
    cThCR(4, 0) = -0.060789932 : cThCR(4, 1) = 0 : cThCR(4, 2) = 3#
    cThCR(5, 0) = 0.063267874 : cThCR(5, 1) = 1 : cThCR(5, 2) = 3#
    cThCR(6, 0) = 0.019539898 : cThCR(6, 1) = 0 : cThCR(6, 2) = 4#
    cThCR(7, 0) = -0.021076288 : cThCR(7, 1) = 1 : cThCR(7, 2) = 4#
    cThCR(8, 0) = -0.0022976202 : cThCR(8, 1) = 0 : cThCR(8, 2) = 5#
    cThCR(9, 0) = 0.0028314407 : cThCR(9, 1) = 1 : cThCR(9, 2) = 5#
    ' These four scalars complete the conductivity data, next to the cThC0 and cThCR tables.
    ThCCqd = 2288330000.0
    ThCCxi0 = 0.000000000194
    ThCCGamma = 0.0496
    ThCCR0 = 1.03

' *** Viscosity Coefficients ***
    TredVis = 386.411
    DredVis = 5.57145
    nVis0 = 5
    cVis0(0) = 0.0007508132
    cVis0(1) = 0.0079787432
    cVis0(2) = 0.010022074
    cVis0(3) = -0.0069935658
    cVis0(4) = 0.0015543658
    ' Of the four cVisRcp entries, index 3 is set to 0.
    cVisRcp(0) = 0.051046516
    cVisRcp(1) = 3.2794
    cVisRcp(2) = 0.071
    cVisRcp(3) = 0
    ' The 15 rows combine column-1 exponents of 0, −1, −2 and −4 with column-2 exponents of 1 to
    ' 5. Rows 0–2 carry column-2 exponent 1, and each later group of three repeats 0, −1 and −2.
    nVisR = 15
    cVisR(0, 0) = 0.057667412556 : cVisR(0, 1) = -1# : cVisR(0, 2) = 1#
    cVisR(1, 0) = -0.0674521318238 : cVisR(1, 1) = -2# : cVisR(1, 2) = 1#
    cVisR(2, 0) = 0.0119525965576 : cVisR(2, 1) = -4# : cVisR(2, 2) = 1#
    cVisR(3, 0) = 0.0197564666979 : cVisR(3, 1) = 0# : cVisR(3, 2) = 2#
    cVisR(4, 0) = -0.133051078232 : cVisR(4, 1) = -1# : cVisR(4, 2) = 2#
    cVisR(5, 0) = 0.122513440302 : cVisR(5, 1) = -2# : cVisR(5, 2) = 2#
    cVisR(6, 0) = -0.00702952695122 : cVisR(6, 1) = 0# : cVisR(6, 2) = 3#
    cVisR(7, 0) = 0.123121149414 : cVisR(7, 1) = -1# : cVisR(7, 2) = 3#
    cVisR(8, 0) = -0.115800366004 : cVisR(8, 1) = -2# : cVisR(8, 2) = 3#
    cVisR(9, 0) = -0.00918959710049 : cVisR(9, 1) = 0# : cVisR(9, 2) = 4#
    cVisR(10, 0) = -0.0300163098066 : cVisR(10, 1) = -1# : cVisR(10, 2) = 4#
    cVisR(11, 0) = 0.0368201267437 : cVisR(11, 1) = -2# : cVisR(11, 2) = 4#
    cVisR(12, 0) = 0.00303499713989 : cVisR(12, 1) = 0# : cVisR(12, 2) = 5#
    cVisR(13, 0) = 0.00169287390035 : cVisR(13, 1) = -1# : cVisR(13, 2) = 5#
    cVisR(14, 0) = -0.00401393932493 : cVisR(14, 1) = -2# : cVisR(14, 2) = 5#
End Sub

End Module
