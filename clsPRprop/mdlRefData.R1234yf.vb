' Loads the reference data for 2,3,3,3-tetrafluoropropene (R1234yf) by assigning values to
' variables that the Sub uses but does not declare. DR1234yf sets, in turn, identifying strings,
' critical and range constants, and coefficient tables for the equation of state, ideal-gas heat
' capacity, saturation pressure and densities, thermal conductivity and viscosity. Each table
' comes with a count (nFr, nCp0, nPbbl, nDbbl, nDdew, nThC0, nThCR, nVis0, nVisR) equal to the
' number of rows filled here. Order matters: MolW is set before the densities derived from it, and
' the bubble-line pressure table is filled before the dew-line table is copied from it.
Partial Module mdlRefData
    Sub DR1234yf()

        sCASNo = "754-12-1"
        sName = "2,3,3,3-tetrafluoropropene"
        sCName = "CF3CF=CH2"
        sTWA = "500"
        sGWP = "4"
        sFlam = "6.2-12.3"

        ' MolW must be assigned before the lines below that divide by it (Drnmax and Dredap).
        ' Moving it lower would make them use whatever value MolW held before this call.
        MolW = 114.0415928       '[g/mol]    molecular weight
        Ttrip = 220              '[K]        triple point temperature
        Tb0 = 243.7              '[K]        normal boiling point
        Tc = 367.85              '[K]        critical temperature
        Pc = 3382.0              '[kPa]      critical pressure
        Dc = 4.191453208         '[mol/L]    critical density
        Omega = 0.28             'accentric factor
        DipM = -1                'dipole moment [debye]
        Trnmax = 500             '[K]        max temperature
        Trnmin = 220             '[K]        min temperature
        Prnmax = 60000           '[kPa]      max pressure
        ' Converts a mass density in g/L to a molar one: 1496.0 / 114.0415928 ≈ 13.118 mol/L.
        Drnmax = 1496.0 / MolW   '[mol/L]    max density

        ' Tred and Dred repeat Tc and Dc as literals, so editing Tc or Dc does not change them.
        ' The same holds for TredThC/DredThC and TredVis/DredVis further down.
        Tred = 367.85            'reducing temperature                   EOS specific
        Dred = 4.191453208       'reducing density [mol/L]               EOS specific
        Ri = 8.314471            'universal gas constant                 SI units
        ' Each count must match the rows filled below: 5 rows (0–4) of cFr0 and 7 rows (0–6) of
        ' cFr1. The two zero counts mean no rows are set for those term kinds.
        nFr(0) = 5               'number of simple term
        nFr(1) = 7               'number of simple product term
        nFr(2) = 0               'number of simple exponential term
        nFr(3) = 0               'number of simple Gaussian exponential term
        ' Each cFr0 row holds a coefficient in column 0 followed by two term parameters in columns
        ' 1 and 2.
        cFr0(0, 0) = 1.0335015
        cFr0(0, 1) = 0.25
        cFr0(0, 2) = 1.0
        cFr0(1, 0) = -2.4506939
        cFr0(1, 1) = 1.25
        cFr0(1, 2) = 1.0
        cFr0(2, 0) = 0.063358774
        cFr0(2, 1) = 1.5
        cFr0(2, 2) = 1.0
        cFr0(3, 0) = 0.079051313
        cFr0(3, 1) = 0.25
        cFr0(3, 2) = 3.0
        cFr0(4, 0) = 0.0002263534
        cFr0(4, 1) = 0.875
        cFr0(4, 2) = 7.0

        ' cFr1 rows carry a fourth column, which is 1 for rows 0–2, 2 for rows 3–5 and 3 for row
        ' 6.
        cFr1(0, 0) = 0.47544012
        cFr1(0, 1) = 2.375
        cFr1(0, 2) = 1.0
        cFr1(0, 3) = 1.0
        cFr1(1, 0) = 0.76095679
        cFr1(1, 1) = 2.0
        cFr1(1, 2) = 2.0
        cFr1(1, 3) = 1.0
        cFr1(2, 0) = 0.0031734249
        cFr1(2, 1) = 2.125
        cFr1(2, 2) = 5.0
        cFr1(2, 3) = 1.0
        cFr1(3, 0) = -0.37960724
        cFr1(3, 1) = 3.5
        cFr1(3, 2) = 1.0
        cFr1(3, 3) = 2.0
        cFr1(4, 0) = -0.043886924
        cFr1(4, 1) = 6.5
        cFr1(4, 2) = 1.0
        cFr1(4, 3) = 2.0
        cFr1(5, 0) = -0.092997615
        cFr1(5, 1) = 4.75
        cFr1(5, 2) = 4.0
        cFr1(5, 3) = 2.0
        cFr1(6, 0) = -0.019454343
        cFr1(6, 1) = 12.5
        cFr1(6, 2) = 2.0
        cFr1(6, 3) = 3.0

        Tredcp0 = 1.0
        Rcp0 = 8.314472          'universal gas constant for cp0 equation

        ' Five rows (0–4) match nCp0. Column 1 is zero in every row, and row 0 is the only one
        ' whose column 2 is also zero.
        nCp0 = 5
        cCp0(0, 0) = 5.944
        cCp0(0, 1) = 0
        cCp0(0, 2) = 0

        cCp0(1, 0) = 7.549
        cCp0(1, 1) = 0
        cCp0(1, 2) = 718

        cCp0(2, 0) = 1.537
        cCp0(2, 1) = 0
        cCp0(2, 2) = 877.0

        cCp0(3, 0) = 2.03
        cCp0(3, 1) = 0
        cCp0(3, 2) = 4465.0

        cCp0(4, 0) = 7.455
        cCp0(4, 1) = 0
        cCp0(4, 2) = 1755.0

        cF0(0, 0) = -999.0
        cF0(1, 0) = -999.0

        'vapor pressure
        Predap = 3384.7877
        ' Predap and Tredap differ slightly from Pc and Tc, so the vapor pressure equation carries
        ' its own reducing values rather than reusing the critical ones.
        Tredap = 367.84856       '/* reducing temperature used by vapor pressure equation [K] */
        ' 478.27918 / 114.0415928 ≈ 4.194 mol/L, close to Dc, again converted by dividing by MolW.
        Dredap = 478.27918 / MolW '/* reducing density used by vapor pressure equation [mol/L] */
        ' Ten rows (0–9); column 1 rises from 0.25 in row 0 to 5.5 in row 9.
        nPbbl = 10
        cPbbl(0, 0) = 0.00011683673
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -0.0016756378
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = 0.024274154
        cPbbl(2, 1) = 0.75
        cPbbl(3, 0) = -7.6960143
        cPbbl(3, 1) = 1.0
        cPbbl(4, 0) = 3.4935556
        cPbbl(4, 1) = 1.5
        cPbbl(5, 0) = -3.87631
        cPbbl(5, 1) = 2.0
        cPbbl(6, 0) = 1.8029766
        cPbbl(6, 1) = 3.0
        cPbbl(7, 0) = -20.106051
        cPbbl(7, 1) = 4.5
        cPbbl(8, 0) = 18.85918
        cPbbl(8, 1) = 4.75
        cPbbl(9, 0) = -3.2248784
        cPbbl(9, 1) = 5.5
        'dew line uses the bubble line vapor pressure equation
        nPdew = nPbbl
        ' Copies each pair element by element for rows 0 to nPdew − 1, so it must run after cPbbl
        ' is filled. A later change to cPbbl leaves cPdew as copied here.
        For i As Integer = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0)
            cPdew(i, 1) = cPbbl(i, 1)
        Next


        'saturated liquid density
        nDbbl = 10
        ' Ten rows match nDbbl. Column 1 steps 1 to 8 and then jumps to 14 and 15 in the last two
        ' rows.
        cDbbl(0, 0) = 1.1782105
        cDbbl(0, 1) = 1.0
        cDbbl(1, 0) = 12.150584
        cDbbl(1, 1) = 2.0
        cDbbl(2, 0) = -84.78562
        cDbbl(2, 1) = 3.0
        cDbbl(3, 0) = 339.10656
        cDbbl(3, 1) = 4.0
        cDbbl(4, 0) = -816.37632
        cDbbl(4, 1) = 5.0
        cDbbl(5, 0) = 1204.7017
        cDbbl(5, 1) = 6.0
        cDbbl(6, 0) = -1015.6284
        cDbbl(6, 1) = 7.0
        cDbbl(7, 0) = 379.51591
        cDbbl(7, 1) = 8.0
        cDbbl(8, 0) = -72.849078
        cDbbl(8, 1) = 14.0
        cDbbl(9, 0) = 57.493134
        cDbbl(9, 1) = 15.0
        'saturated vapor density
        nDdew = 10
        ' Ten rows match nDdew. Column 1 rises from 0.5 to 5.0 in uneven steps.
        cDdew(0, 0) = 8.4239646
        cDdew(0, 1) = 0.5
        cDdew(1, 0) = -110.45969
        cDdew(1, 1) = 1.0
        cDdew(2, 0) = 2115.4855
        cDdew(2, 1) = 1.4
        cDdew(3, 0) = -2716.9028
        cDdew(3, 1) = 1.5
        cDdew(4, 0) = 1597.0959
        cDdew(4, 1) = 2.0
        cDdew(5, 0) = -1525.2899
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = 2891.9112
        cDdew(6, 1) = 3.5
        cDdew(7, 0) = -4447.8279
        cDdew(7, 1) = 4.0
        cDdew(8, 0) = 2971.1522
        cDdew(8, 1) = 4.5
        cDdew(9, 0) = -722.42326
        cDdew(9, 1) = 5.0

        '******************************************************************************************************
        'thermal conductivity
        TredThC = 367.85                    '/*[K] reducing temperature                    */
        ' Like TredThC above, this equals the critical value Dc.
        DredThC = 4.191453208               '/*[mol/L] reducing density                    */
        ' The count of 3 matches cThC0(0) to cThC0(2).
        nThC0 = 3

        cThC0(0) = -0.0102778
        cThC0(1) = 0.0291098
        cThC0(2) = 0.000860643

        ' Ten rows match nThCR. Column 1 alternates between 0 and 1 while column 2 steps 1 to 5,
        ' so each column-2 value appears in two rows.
        nThCR = 10
        cThCR(0, 0) = -0.0368219
        cThCR(0, 1) = 0
        cThCR(0, 2) = 1

        cThCR(1, 0) = 0.0397166
        cThCR(1, 1) = 1
        cThCR(1, 2) = 1

        cThCR(2, 0) = 0.0883226
        cThCR(2, 1) = 0
        cThCR(2, 2) = 2

        cThCR(3, 0) = -0.077239
        cThCR(3, 1) = 1
        cThCR(3, 2) = 2

        cThCR(4, 0) = -0.0705909
        cThCR(4, 1) = 0
        cThCR(4, 2) = 3

        cThCR(5, 0) = 0.0664707
        cThCR(5, 1) = 1
        cThCR(5, 2) = 3

        cThCR(6, 0) = 0.0259026
        cThCR(6, 1) = 0
        cThCR(6, 2) = 4

        cThCR(7, 0) = -0.0249071
        cThCR(7, 1) = 1
        cThCR(7, 2) = 4

        cThCR(8, 0) = -0.0032295
        cThCR(8, 1) = 0
        cThCR(8, 2) = 5

        cThCR(9, 0) = 0.00336228
        cThCR(9, 1) = 1
        cThCR(9, 2) = 5

        'critical enhancement
        ThCCqd = 1.7138e+9
        ThCCxi0 = 1.94e-10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03
        '*******************************************************************

        'viscosity
        TredVis = 367.85                     'reducing temperature [K]
        DredVis = 4.191453208                'reducing density [mol/L]

        ' The count of 5 matches cVis0(0) to cVis0(4) set below.
        nVis0 = 5

        '=====================================================================================================
        'dilute gas viscosity coefficients
        cVis0(0) = 0.0004897339
        cVis0(1) = 0.010022197
        cVis0(2) = 0.0079904933
        cVis0(3) = -0.0060795319
        cVis0(4) = 0.0013734946
        '=====================================================================================================

        '=====================================================================================================
        'viscosity coefficients

        nVisR = 12

        ' cVisRcp holds four entries, with the last one set to zero.
        cVisRcp(0) = 0.473927793
        cVisRcp(1) = 2.8281
        cVisRcp(2) = 1.2823
        cVisRcp(3) = 0.0

        '=====================================================================================================
        '12 unknowns

        cVisR(0, 0) = 0.0255825368937
        cVisR(0, 1) = -1
        cVisR(0, 2) = 1

        cVisR(1, 0) = -0.0213859330346
        cVisR(1, 1) = -2
        cVisR(1, 2) = 1

        cVisR(2, 0) = -0.000356802723126
        cVisR(2, 1) = -3
        cVisR(2, 2) = 1


        cVisR(3, 0) = -0.0469030491389
        cVisR(3, 1) = -1
        cVisR(3, 2) = 2

        cVisR(4, 0) = 0.0329195671388
        cVisR(4, 1) = -2
        cVisR(4, 2) = 2

        cVisR(5, 0) = 0.0026136347577
        cVisR(5, 1) = -3
        cVisR(5, 2) = 2

        cVisR(6, 0) = -0.0024475388629
        cVisR(6, 1) = 0
        cVisR(6, 2) = 3

        cVisR(7, 0) = 0.0021395062426
        cVisR(7, 1) = -1
        cVisR(7, 2) = 3

        cVisR(8, 0) = -0.00697894626463
        cVisR(8, 1) = -2
        cVisR(8, 2) = 3

        cVisR(9, 0) = 0.0011170103406
        cVisR(9, 1) = 0
        cVisR(9, 2) = 4

        cVisR(10, 0) = -0.002285389417
        cVisR(10, 1) = -1
        cVisR(10, 2) = 4

        cVisR(11, 0) = -0.000725227123657
        cVisR(11, 1) = -2
        cVisR(11, 2) = 4

    End Sub

End Module
