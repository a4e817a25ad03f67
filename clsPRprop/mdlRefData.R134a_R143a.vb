' Loads fixed property data for two refrigerants, 1,1,1,2-tetrafluoroethane and
' 1,1,1-trifluoroethane, into shared module-level variables that other code reads. Each Sub writes
' the same set of fields in the same order: identification strings, critical and range constants,
' then coefficient tables for the equation of state, ideal-gas heat capacity, saturation pressure
' and density, thermal conductivity and viscosity. Nothing is returned. Calling one Sub overwrites
' what the other set, so the fluid loaded last is the one in effect. Each table is paired with a
' count variable, and only rows below that count are written, so rows past it keep values from any
' earlier load.
Partial Module mdlRefData
    ''' <summary>
    ''' Fills the shared fields for 1,1,1,2-tetrafluoroethane. MolW must be assigned before Drnmax
    ''' and Dredap, which divide by it. nPdew must be assigned before the copy loop that uses it as
    ''' a bound.
    ''' </summary>
    Sub DR134a()
        ' Identification values, TWA and GWP included, are stored as strings, so callers must
        ' parse them to compute with them.
        sCASNo = "811-97-2"
        sName = "1,1,1,2-tetrafluoroethane"
        sCName = "CF3CH2F"
        sTWA = "1000"
        sGWP = "1430"
        ' sFlam is free text: a single word here, while DR143a stores a range such as 7.0-19.0 as
        ' a string.
        sFlam = "不燃"

        MolW = 102.032        'Molecular weight [g/mol]
        Ttrip = 169.85        'Triple point temperature [K]
        Tb0 = 247.076         'Normal boiling point at 101.325 kPa [K]
        Tc = 374.21           'Critical temperature [K]
        Pc = 4059.28          'Critical pressure [kPa]
        Dc = 5.017053         'Critical density [mol/L]
        Omega = 0.32684
        DipM = 2.058
        ' Trnmin equals Ttrip, so the valid temperature range starts at the triple point and runs
        ' up to 500 K.
        Trnmax = 500.0#       'Upper temperature limit [K]
        Trnmin = 169.85       'Lower temperature limit [K]
        Prnmax = 70000.0#     'Upper pressure limit [kPa]
        ' Converts a mass density limit to molar units by dividing by MolW: 1592 / 102.032 gives
        ' about 15.60 mol/L. This depends on MolW being set above.
        Drnmax = 1592 / MolW  'Upper density limit [mol/L]

        '=================================================================
        ' Setup for equation of state
        '-----------------------------------------------------------------
        Tred = 374.18             'Reducing temperature [K]
        ' These equation-of-state reducing values differ slightly from the critical constants
        ' (374.18 K against Tc 374.21 K, 4.97883 against Dc 5.017053 mol/L), so Tc and Dc cannot
        ' stand in for them.
        Dred = 4.978830171        'Reducing density [mol/L]
        'Gas constant
        Ri = 8.314471
        ' nFr gives the number of rows used in each term group. Eight cFr0 rows and thirteen cFr1
        ' rows follow, and groups 2 and 3 are set to zero rows, so no further term tables are
        ' filled for this fluid.
        nFr(0) = 8
        nFr(1) = 13
        nFr(2) = 0
        nFr(3) = 0
        ' Each cFr0 row is one term: column 0 holds its multiplier, and columns 1 and 2 hold the
        ' two parameters paired with it.
        cFr0(0, 0) = 0.05586817
        cFr0(0, 1) = -0.5
        cFr0(0, 2) = 2.0#
        cFr0(1, 0) = 0.498223
        cFr0(1, 1) = 0.0#
        cFr0(1, 2) = 1.0#
        cFr0(2, 0) = 0.02458698
        cFr0(2, 1) = 0.0#
        cFr0(2, 2) = 3.0#
        cFr0(3, 0) = 0.0008570145
        cFr0(3, 1) = 0.0#
        cFr0(3, 2) = 6.0#
        cFr0(4, 0) = 0.0004788584
        cFr0(4, 1) = 1.5
        cFr0(4, 2) = 6.0#
        cFr0(5, 0) = -1.800808
        cFr0(5, 1) = 1.5
        cFr0(5, 2) = 1.0#
        cFr0(6, 0) = 0.2671641
        cFr0(6, 1) = 2.0#
        cFr0(6, 2) = 1.0#
        cFr0(7, 0) = -0.04781652
        cFr0(7, 1) = 2.0#
        cFr0(7, 2) = 2.0#
        ' cFr1 rows carry a fourth column. Its values never decrease down the table, running from
        ' 1 to 4, so terms sharing a value sit together.
        cFr1(0, 0) = 0.01423987
        cFr1(0, 1) = 1.0#
        cFr1(0, 2) = 5.0#
        cFr1(0, 3) = 1.0#
        cFr1(1, 0) = 0.3324062
        cFr1(1, 1) = 3.0#
        cFr1(1, 2) = 2.0#
        cFr1(1, 3) = 1.0#
        cFr1(2, 0) = -0.007485907
        cFr1(2, 1) = 5.0#
        cFr1(2, 2) = 2.0#
        cFr1(2, 3) = 1.0#
        cFr1(3, 0) = 0.0001017263
        cFr1(3, 1) = 1.0#
        cFr1(3, 2) = 4.0#
        cFr1(3, 3) = 2.0#
        cFr1(4, 0) = -0.5184567
        cFr1(4, 1) = 5.0#
        cFr1(4, 2) = 1.0#
        cFr1(4, 3) = 2.0#
        cFr1(5, 0) = -0.08692288
        cFr1(5, 1) = 5.0#
        cFr1(5, 2) = 4.0#
        cFr1(5, 3) = 2.0#
        cFr1(6, 0) = 0.2057144
        cFr1(6, 1) = 6.0#
        cFr1(6, 2) = 1.0#
        cFr1(6, 3) = 2.0#
        cFr1(7, 0) = -0.005000457
        cFr1(7, 1) = 10.0#
        cFr1(7, 2) = 2.0#
        cFr1(7, 3) = 2.0#
        cFr1(8, 0) = 0.0004603262
        cFr1(8, 1) = 10.0#
        cFr1(8, 2) = 4.0#
        cFr1(8, 3) = 2.0#
        cFr1(9, 0) = -0.003497836
        cFr1(9, 1) = 10.0#
        cFr1(9, 2) = 1.0#
        cFr1(9, 3) = 3.0#
        cFr1(10, 0) = 0.006995038
        cFr1(10, 1) = 18.0#
        cFr1(10, 2) = 5.0#
        cFr1(10, 3) = 3.0#
        cFr1(11, 0) = -0.01452184
        cFr1(11, 1) = 22.0#
        cFr1(11, 2) = 3.0#
        cFr1(11, 3) = 3.0#
        cFr1(12, 0) = -0.0001285458
        cFr1(12, 1) = 50.0#
        cFr1(12, 2) = 10.0#
        cFr1(12, 3) = 4.0#
        '=================================================================
        'Setup for ideal gas heat capacity
        '-----------------------------------------------------------------
        'Reducing temperature for ideal gas equation [K]

        Tredcp0 = 374.18

        '=================================================================
        'Gas constant used in ideal gas heat capacity equation
        Rcp0 = 8.314471
        ' Tredcp0 for this fluid equals Tred, not Tc. Three cCp0 rows follow to match nCp0, and
        ' their third column is zero in every row, unlike DR143a.
        nCp0 = 3
        cCp0(0, 0) = -0.629789
        cCp0(0, 1) = 0#
        cCp0(0, 2) = 0#
        cCp0(1, 0) = 7.292937
        cCp0(1, 1) = 0.5
        cCp0(1, 2) = 0#
        cCp0(2, 0) = 5.154411
        cCp0(2, 1) = 0.75
        cCp0(2, 2) = 0#

        ' Only column 0 of cF0 rows 0 and 1 is written, and both Subs give them the same value.
        cF0(0, 0) = -999.0#
        cF0(1, 0) = -999.0#

        '=================================================================
        'Setup for saturation pressure and density equations
        '-----------------------------------------------------------------
        Predap = 4059.2764
        ' Saturation-curve reducers are close to Tc and Pc but not equal to them. Dredap converts
        ' a mass density to mol/L: 511.94511 / 102.032 gives about 5.0175, close to Dc.
        Tredap = 374.21197
        Dredap = 511.94511 / MolW
        ' Ten cPbbl rows follow. Each has a multiplier in column 0 and a value in column 1 that
        ' rises down the table from 0.25 to 30.5.
        nPbbl = 10
        cPbbl(0, 0) = -0.0012295463
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = 0.037969254
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = -0.39412498
        cPbbl(2, 1) = 0.75
        cPbbl(3, 0) = -5.9115822
        cPbbl(3, 1) = 1.0#
        cPbbl(4, 0) = -3.992721
        cPbbl(4, 1) = 1.25
        cPbbl(5, 0) = 6.2226508
        cPbbl(5, 1) = 1.5
        cPbbl(6, 0) = -3.8555197
        cPbbl(6, 1) = 2.0#
        cPbbl(7, 0) = -4.3682227
        cPbbl(7, 1) = 4.75
        cPbbl(8, 0) = 1.593925
        cPbbl(8, 1) = 8.0#
        cPbbl(9, 0) = -14385.82
        cPbbl(9, 1) = 30.5
        ' Dew-point pressure reuses the bubble-point table. nPdew must be set before the loop
        ' because it is the loop bound. The loop then copies both columns of rows 0 to 9, so any
        ' edit to cPbbl changes both curves.
        nPdew = nPbbl
        Dim i As Integer
        For i = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0)
            cPdew(i, 1) = cPbbl(i, 1)
        Next
        ' Unlike the pressure tables, the liquid and vapour saturated density tables are
        ' independent: cDdew is not derived from cDbbl, and each has ten rows of its own.
        nDbbl = 10
        cDbbl(0, 0) = -1.809285
        cDbbl(0, 1) = 1.0#
        cDbbl(1, 0) = 27.601058
        cDbbl(1, 1) = 1.5
        cDbbl(2, 0) = -62.736149
        cDbbl(2, 1) = 2.0#
        cDbbl(3, 0) = 147.85274
        cDbbl(3, 1) = 3.0#
        cDbbl(4, 0) = -308.03217
        cDbbl(4, 1) = 4.0#
        cDbbl(5, 0) = 349.6721
        cDbbl(5, 1) = 5.0#
        cDbbl(6, 0) = -2068.9966
        cDbbl(6, 1) = 7.5
        cDbbl(7, 0) = 3048.3035
        cDbbl(7, 1) = 8.0#
        cDbbl(8, 0) = -1979.3995
        cDbbl(8, 1) = 9.0#
        cDbbl(9, 0) = 850.67278
        cDbbl(9, 1) = 9.5
        nDdew = 10
        cDdew(0, 0) = -1.4911322
        cDdew(0, 1) = 0.2
        cDdew(1, 0) = 5.4712581
        cDdew(1, 1) = 0.3
        cDdew(2, 0) = -16.9252
        cDdew(2, 1) = 0.6
        cDdew(3, 0) = 20.479207
        cDdew(3, 1) = 0.7
        cDdew(4, 0) = -6.1658743
        cDdew(4, 1) = 2.0#
        cDdew(5, 0) = 37.806581
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = -31.042804
        cDdew(6, 1) = 3.0#
        cDdew(7, 0) = 11.820361
        cDdew(7, 1) = 3.5
        cDdew(8, 0) = 38.050957
        cDdew(8, 1) = 5.0#
        cDdew(9, 0) = 69.216658
        cDdew(9, 1) = 9.5

        '=================================================================
        'Setup for thermal conductivity
        '-----------------------------------------------------------------
        TredThC = 374.21
        ' The conductivity reducers reuse Tc and Dc exactly, unlike the equation-of-state
        ' reducers.
        DredThC = 5.017053
        ' With nThC0 at 2, only cThC0(0) and cThC0(1) are set.
        nThC0 = 2
        cThC0(0) = -0.0105248
        cThC0(1) = 0.029973547
        nThCR = 4
        ' For this fluid, column 1 of every cThCR row is zero and column 2 runs from 1 to 4.
        cThCR(0, 0) = 0.003774061
        cThCR(0, 1) = 0.0#
        cThCR(0, 2) = 1.0#
        cThCR(1, 0) = 0.010534224
        cThCR(1, 1) = 0.0#
        cThCR(1, 2) = 2.0#
        cThCR(2, 0) = -0.002952795
        cThCR(2, 1) = 0.0#
        cThCR(2, 2) = 3.0#
        cThCR(3, 0) = 0.001286726
        cThCR(3, 1) = 0.0#
        cThCR(3, 2) = 4.0#
        ' These four scalar constants take identical values in DR143a. Only the tables above them
        ' differ between the fluids.
        ThCCqd = 1892020000.0#
        ThCCxi0 = 1.94E-10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03

        '=================================================================
        'Setup for viscosity
        '-----------------------------------------------------------------
        TredVis = 374.21
        DredVis = 5.017053
        ' nVis0 is 4, yet index 4 is also written, as zero, so five entries are set. cVisRcp(3) is
        ' zero here as well as in DR143a.
        nVis0 = 4
        cVis0(0) = -0.00016705886
        cVis0(1) = 0.015917512
        cVis0(2) = -0.0011688
        cVis0(3) = 0.00015317701
        cVis0(4) = 0.0#
        cVisRcp(0) = 0.078691572
        cVisRcp(1) = 3.22699
        cVisRcp(2) = 0.00326
        cVisRcp(3) = 0.0#
        nVisR = 15
        ' Fifteen cVisR rows match nVisR. Column 2 steps from 1 to 5 in groups of three, and
        ' column 1 is zero or negative in every row.
        cVisR(0, 0) = 0.0218284487571
        cVisR(0, 1) = -1.0#
        cVisR(0, 2) = 1.0#
        cVisR(1, 0) = -0.0220181428501
        cVisR(1, 1) = -2.0#
        cVisR(1, 2) = 1.0#
        cVisR(2, 0) = 0.00172881811108
        cVisR(2, 1) = -4.0#
        cVisR(2, 2) = 1.0#
        cVisR(3, 0) = 0.0431321457011
        cVisR(3, 1) = 0.0#
        cVisR(3, 2) = 2.0#
        cVisR(4, 0) = -0.0803055095945
        cVisR(4, 1) = -2.0#
        cVisR(4, 2) = 2.0#
        cVisR(5, 0) = 0.0459930838464
        cVisR(5, 1) = -3.0#
        cVisR(5, 2) = 2.0#
        cVisR(6, 0) = -0.0876656786298
        cVisR(6, 1) = 0.0#
        cVisR(6, 2) = 3.0#
        cVisR(7, 0) = 0.0953730226694
        cVisR(7, 1) = -1.0#
        cVisR(7, 2) = 3.0#
        cVisR(8, 0) = -0.00570853853442
        cVisR(8, 1) = -2.0#
        cVisR(8, 2) = 3.0#
        cVisR(9, 0) = 0.0491006376493
        cVisR(9, 1) = 0.0#
        cVisR(9, 2) = 4.0#
        cVisR(10, 0) = -0.0529219543692
        cVisR(10, 1) = -1.0#
        cVisR(10, 2) = 4.0#
        cVisR(11, 0) = -0.000451403423426
        cVisR(11, 1) = -2.0#
        cVisR(11, 2) = 4.0#
        cVisR(12, 0) = -0.0114721928549
        cVisR(12, 1) = 0.0#
        cVisR(12, 2) = 5.0#
        cVisR(13, 0) = 0.015321208896
        cVisR(13, 1) = -1.0#
        cVisR(13, 2) = 5.0#
        cVisR(14, 0) = -0.00275085161687
        cVisR(14, 1) = -2.0#
        cVisR(14, 2) = 5.0#
    End Sub


    ''' <summary>
    ''' Loads 1,1,1-trifluoroethane into the same fields. Several tables have fewer rows than in
    ''' DR134a (5 cFr0, 12 cFr1, 12 cVisR), while the conductivity tables have more. Rows past each
    ''' count are not cleared.
    ''' </summary>
    Sub DR143a()
        sCASNo = "420-46-2"
        sName = "1,1,1-trifluoroethane"
        sCName = "CF3CH3"
        sTWA = "1000"
        sGWP = "4470"
        sFlam = "7.0-19.0"

        MolW = 84.041         'Molecular weight [g/mol]
        Ttrip = 161.34        'Triple point temperature [K]
        Tb0 = 225.909         'Normal boiling point at 101.325 kPa [K]
        Tc = 345.857          'Critical temperature [K]
        Pc = 3761.0           'Critical pressure [kPa]
        Dc = 5.12845          'Critical density [mol/L]
        Omega = 0.2615
        DipM = 2.34           'Dipole moment in debye

        ' Limits run from the triple point up to 650 K and 100000 kPa. Drnmax = 1332 / 84.041
        ' gives about 15.85 mol/L.
        Trnmax = 650.0#       'Upper temperature limit [K]
        Trnmin = 161.34       'Lower temperature limit [K]
        Prnmax = 100000.0#    'Upper pressure limit [kPa]
        Drnmax = 1332 / MolW  'Upper density limit [mol/L]

        '=================================================================
        ' Setup for equation of state
        '-----------------------------------------------------------------
        Tred = 345.857         'Reducing temperature [K]
        ' Here the equation-of-state reducers equal Tc and Dc exactly.
        Dred = 5.12845         'Reducing density [mol/L]
        'Gas constant
        Ri = 8.314472
        ' Five cFr0 rows and twelve cFr1 rows follow to match nFr(0) and nFr(1). Groups 2 and 3
        ' are empty.
        nFr(0) = 5
        nFr(1) = 12
        nFr(2) = 0
        nFr(3) = 0
        cFr0(0, 0) = 7.7736443
        cFr0(0, 1) = 0.67
        cFr0(0, 2) = 1.0#
        cFr0(1, 0) = -8.70185
        cFr0(1, 1) = 0.833
        cFr0(1, 2) = 1.0#
        cFr0(2, 0) = -0.27779799
        cFr0(2, 1) = 1.7
        cFr0(2, 2) = 1.0#
        cFr0(3, 0) = 0.1460922
        cFr0(3, 1) = 1.82
        cFr0(3, 2) = 2.0#
        cFr0(4, 0) = 0.0089581616
        cFr0(4, 1) = 0.35
        cFr0(4, 2) = 5.0#
        ' Column 3 again never decreases, running 1, 2 and 3 in groups of four, five and three
        ' rows.
        cFr1(0, 0) = -0.20552116
        cFr1(0, 1) = 3.9
        cFr1(0, 2) = 1.0#
        cFr1(0, 3) = 1.0#
        cFr1(1, 0) = 0.10653258
        cFr1(1, 1) = 0.95
        cFr1(1, 2) = 3.0#
        cFr1(1, 3) = 1.0#
        cFr1(2, 0) = 0.023270816
        cFr1(2, 1) = 0.0#
        cFr1(2, 2) = 5.0#
        cFr1(2, 3) = 1.0#
        cFr1(3, 0) = -0.013247542
        cFr1(3, 1) = 1.19
        cFr1(3, 2) = 7.0#
        cFr1(3, 3) = 1.0#
        cFr1(4, 0) = -0.04279387
        cFr1(4, 1) = 7.2
        cFr1(4, 2) = 1.0#
        cFr1(4, 3) = 2.0#
        cFr1(5, 0) = 0.36221685
        cFr1(5, 1) = 5.9
        cFr1(5, 2) = 2.0#
        cFr1(5, 3) = 2.0#
        cFr1(6, 0) = -0.25671899
        cFr1(6, 1) = 7.65
        cFr1(6, 2) = 2.0#
        cFr1(6, 3) = 2.0#
        cFr1(7, 0) = -0.092326113
        cFr1(7, 1) = 7.5
        cFr1(7, 2) = 3.0#
        cFr1(7, 3) = 2.0#
        cFr1(8, 0) = 0.083774837
        cFr1(8, 1) = 7.45
        cFr1(8, 2) = 4.0#
        cFr1(8, 3) = 2.0#
        cFr1(9, 0) = 0.017128445
        cFr1(9, 1) = 15.5
        cFr1(9, 2) = 2.0#
        cFr1(9, 3) = 3.0#
        cFr1(10, 0) = -0.01725611
        cFr1(10, 1) = 22.0#
        cFr1(10, 2) = 3.0#
        cFr1(10, 3) = 3.0#
        cFr1(11, 0) = 0.0049080492
        cFr1(11, 1) = 19.0#
        cFr1(11, 2) = 5.0#
        cFr1(11, 3) = 3.0#
        '=================================================================
        'Setup for ideal gas heat capacity
        '-----------------------------------------------------------------
        'Reducing temperature for ideal gas equation [K]
        Tredcp0 = 1.0#
        'Gas constant used in ideal gas heat capacity equation
        Rcp0 = 8.314472
        ' Tredcp0 is 1.0 here, not a critical temperature. The third cCp0 column holds 1791 and
        ' 823 in rows 1 and 2, where DR134a has zeros. These rows therefore only pair with this
        ' fluid's Tredcp0 and cannot be swapped with DR134a's.
        nCp0 = 3
        cCp0(0, 0) = 1.0578
        cCp0(0, 1) = 0.33
        cCp0(0, 2) = 0.0#
        cCp0(1, 0) = 4.4402
        cCp0(1, 1) = 0.0#
        cCp0(1, 2) = 1791.0#
        cCp0(2, 0) = 3.7515
        cCp0(2, 1) = 0.0#
        cCp0(2, 2) = 823.0#

        cF0(0, 0) = -999.0#
        cF0(1, 0) = -999.0#

        '=================================================================
        'Setup for saturation pressure and density equations
        '-----------------------------------------------------------------
        Predap = 3761.818
        ' Dredap = 431.0004 / 84.041 gives about 5.1285 mol/L, which agrees with Dc to four
        ' digits.
        Tredap = 345.857
        Dredap = 431.0004 / MolW
        nPbbl = 10
        cPbbl(0, 0) = -0.0018439662
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = 0.042635679
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = -0.29368608
        cPbbl(2, 1) = 0.75
        cPbbl(3, 0) = -6.7253506
        cPbbl(3, 1) = 1.0#
        cPbbl(4, 0) = -0.35058642
        cPbbl(4, 1) = 1.5
        cPbbl(5, 0) = 4.2704648
        cPbbl(5, 1) = 1.75
        cPbbl(6, 0) = -4.0634856
        cPbbl(6, 1) = 2.0#
        cPbbl(7, 0) = -3.3308124
        cPbbl(7, 1) = 4.5
        cPbbl(8, 0) = 2.6846004
        cPbbl(8, 1) = 10.5
        cPbbl(9, 0) = -87.773789
        cPbbl(9, 1) = 19.0#
        ' This is the same copy as in DR134a: the dew pressure rows duplicate the ten bubble rows,
        ' so nPdew must be assigned first.
        nPdew = nPbbl
        Dim i As Integer
        For i = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0)
            cPdew(i, 1) = cPbbl(i, 1)
        Next
        nDbbl = 10
        cDbbl(0, 0) = 6.1758716
        cDbbl(0, 1) = 0.2
        cDbbl(1, 0) = -9.5176021
        cDbbl(1, 1) = 0.3
        cDbbl(2, 0) = 13.707602
        cDbbl(2, 1) = 1.0#
        cDbbl(3, 0) = -40.683746
        cDbbl(3, 1) = 2.0#
        cDbbl(4, 0) = 124.47458
        cDbbl(4, 1) = 3.0#
        cDbbl(5, 0) = -257.81325
        cDbbl(5, 1) = 4.0#
        cDbbl(6, 0) = 358.8227
        cDbbl(6, 1) = 5.0#
        cDbbl(7, 0) = -324.23823
        cDbbl(7, 1) = 6.0#
        cDbbl(8, 0) = 173.1058
        cDbbl(8, 1) = 7.0#
        cDbbl(9, 0) = -41.148817
        cDbbl(9, 1) = 8.0#
        ' Column 1 of cDdew is not in sorted order here (1.0 at row 2, then 0.5 at row 3), unlike
        ' the other saturation tables.
        nDdew = 10
        cDdew(0, 0) = -1.0111096
        cDdew(0, 1) = 0.2
        cDdew(1, 0) = 3.8679898
        cDdew(1, 1) = 0.3
        cDdew(2, 0) = 7.492597
        cDdew(2, 1) = 1.0#
        cDdew(3, 0) = -1.2432135
        cDdew(3, 1) = 0.5
        cDdew(4, 0) = -18.429616
        cDdew(4, 1) = 2.0#
        cDdew(5, 0) = 75.74107
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = -101.36123
        cDdew(6, 1) = 3.0#
        cDdew(7, 0) = 68.279468
        cDdew(7, 1) = 3.5
        cDdew(8, 0) = 23.480612
        cDdew(8, 1) = 6.0#
        cDdew(9, 0) = 53.378127
        cDdew(9, 1) = 9.5

        '=================================================================
        'Setup for thermal conductivity
        '-----------------------------------------------------------------
        TredThC = 345.857
        DredThC = 5.12845
        ' Five ideal-gas conductivity coefficients are set, against two for DR134a.
        nThC0 = 5
        cThC0(0) = 0.0024781153
        cThC0(1) = -0.0081334926
        cThC0(2) = 0.032326705
        cThC0(3) = -0.0080586885
        cThC0(4) = 0.00094196292
        nThCR = 10
        ' The ten rows pair a column 1 value of 0 or 1 with each column 2 value from 1 to 5.
        cThCR(0, 0) = -0.022182741
        cThCR(0, 1) = 0.0#
        cThCR(0, 2) = 1.0#
        cThCR(1, 0) = 0.030315072
        cThCR(1, 1) = 1.0#
        cThCR(1, 2) = 1.0#
        cThCR(2, 0) = 0.087873168
        cThCR(2, 1) = 0.0#
        cThCR(2, 2) = 2.0#
        cThCR(3, 0) = -0.079332423
        cThCR(3, 1) = 1.0#
        cThCR(3, 2) = 2.0#
        cThCR(4, 0) = -0.061740918
        cThCR(4, 1) = 0.0#
        cThCR(4, 2) = 3.0#
        cThCR(5, 0) = 0.06065774
        cThCR(5, 1) = 1.0#
        cThCR(5, 2) = 3.0#
        cThCR(6, 0) = 0.018710937
        cThCR(6, 1) = 0.0#
        cThCR(6, 2) = 4.0#
        cThCR(7, 0) = -0.020417185
        cThCR(7, 1) = 1.0#
        cThCR(7, 2) = 4.0#
        cThCR(8, 0) = -0.0020239427
        cThCR(8, 1) = 0.0#
        cThCR(8, 2) = 5.0#
        cThCR(9, 0) = 0.0028997285
        cThCR(9, 1) = 1.0#
        cThCR(9, 2) = 5.0#
        ' These critical-enhancement constants are the same values as in DR134a.
        ThCCqd = 1892020000.0#
        ThCCxi0 = 1.94E-10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03

        '=================================================================
        'Setup for viscosity
        '-----------------------------------------------------------------
        TredVis = 345.857
        DredVis = 5.12845
        ' nVis0 is 5, and indices 0 to 4 are all non-zero here. cVisRcp(3) is zero again.
        nVis0 = 5
        cVis0(0) = 0.00010243576
        cVis0(1) = 0.011084776
        cVis0(2) = 0.0043506146
        cVis0(3) = -0.0033756894
        cVis0(4) = 0.00068194347
        cVisRcp(0) = 0.487078671
        cVisRcp(1) = 2.742
        cVisRcp(2) = 1.2576
        cVisRcp(3) = 0.0#
        ' Twelve rows: column 2 runs from 1 to 4 with three rows each, and column 1 takes the
        ' values 1, 0, -1, -2 and -3.
        nVisR = 12
        cVisR(0, 0) = 0.0577653809914
        cVisR(0, 1) = -1.0#
        cVisR(0, 2) = 1.0#
        cVisR(1, 0) = -0.0920334044179
        cVisR(1, 1) = -2.0#
        cVisR(1, 2) = 1.0#
        cVisR(2, 0) = 0.0381560654833
        cVisR(2, 1) = -3.0#
        cVisR(2, 2) = 1.0#
        cVisR(3, 0) = -0.0240818149642
        cVisR(3, 1) = 1.0#
        cVisR(3, 2) = 2.0#
        cVisR(4, 0) = 0.0220838455794
        cVisR(4, 1) = -1.0#
        cVisR(4, 2) = 2.0#
        cVisR(5, 0) = -0.0169486995195
        cVisR(5, 1) = -2.0#
        cVisR(5, 2) = 2.0#
        cVisR(6, 0) = 0.0644709975871
        cVisR(6, 1) = 0.0#
        cVisR(6, 2) = 3.0#
        cVisR(7, 0) = -0.13749641179
        cVisR(7, 1) = -1.0#
        cVisR(7, 2) = 3.0#
        cVisR(8, 0) = 0.0697094145039
        cVisR(8, 1) = -2.0#
        cVisR(8, 2) = 3.0#
        cVisR(9, 0) = -0.0179684978693
        cVisR(9, 1) = 0.0#
        cVisR(9, 2) = 4.0#
        cVisR(10, 0) = 0.0355421660729
        cVisR(10, 1) = -1.0#
        cVisR(10, 2) = 4.0#
        cVisR(11, 0) = -0.0220487049316
        cVisR(11, 1) = -2.0#
        cVisR(11, 2) = 4.0#
    End Sub


End Module
