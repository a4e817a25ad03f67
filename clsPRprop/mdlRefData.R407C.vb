' When DR407C runs, it fills the module's shared fields with constant data for the refrigerant
' blend R407C. This covers its names and labels, critical and range values, equation-of-state term
' tables, ideal-gas heat-capacity terms, fitted saturation correlations, and thermal-conductivity
' and viscosity parameters. Apart from three densities converted from kg/m³ to mol/l, nothing is
' computed, so MolW has to be assigned before those divisions. Each table is paired with a count
' field giving how many rows are filled. Only those rows are written, so entries past the count
' keep whatever they held before the call.
Partial Module mdlRefData

#Region "-------------  DR407C ---------------------"

    'REFPROP
    Public Sub DR407C()

        ' The CAS number is kept as text, and here it holds the marker "-999" rather than a
        ' registry number.
        sCASNo = "-999"
        ' sName and sCName each hold three slash-separated entries in the same order, so an edit
        ' to one has to be mirrored in the other.
        sName = "R32/125/134a"
        sCName = "23/25/52"
        ' The exposure limit and GWP are stored as strings, so any numeric use needs a conversion
        ' first.
        sTWA = "1000"
        sGWP = "1770"
        ' The label is Japanese for non-flammable.
        sFlam = "不燃"

        ' MolW must be set before Drnmax, Dred and Dredap, because each of them divides a mass
        ' density by it.
        MolW = 86.2036      '(kg/kmol)  molecular weight
        Ttrip = 172.52      '(K)        triple point temperature
        Tb0 = 229.52        '(K)        normal boiling point temperature
        ' The critical temperature 359.18 is repeated as a separate literal in Tred, Tredcp0,
        ' Tredap, TredThC and TredVis, so a change here must be made in all of them.
        Tc = 359.18         '(K)        critical temperature
        Pc = 4629.8         '(kPa)      critical pressure
        ' Dc agrees with 484.2 / MolW: 484.2 / 86.2036 ≈ 5.61694 mol/l. DredThC and DredVis repeat
        ' this literal rather than reading Dc.
        Dc = 5.616934792    '(mol/l)    critical density
        DipM = 0            '(debye)    dipole moment
        Omega = 0.363       '(-)        acentric factor
        Trnmax = 500        '(K)        maximum temperature
        ' The lower temperature limit of 180 K sits above the triple point of 172.52 K, so the
        ' usable range does not reach down to Ttrip.
        Trnmin = 180        '(K)        minimum temperature
        Prnmax = 60000      '(kPa)      maximum pressure
        ' Dividing 1548 kg/m³ by 86.2036 kg/kmol gives about 17.96 kmol/m³, which is the same
        ' number in mol/l, so the comment's unit holds.
        Drnmax = 1548 / MolW     '(mol/l)    maximum density

        '-------

        'Reducing parameters for the equation of state
        Tred = 359.18
        ' This is the same kg/m³ to mol/l conversion: 484.2 / 86.2036 ≈ 5.617 mol/l, equal to Dc
        ' to the digits given.
        Dred = 484.2 / MolW
        ' Ri is the molar gas constant in J/(mol·K), and Rcp0 below repeats the same value.
        Ri = 8.314472

        'Fluid identifiers
        nFr(0) = 6
        ' nFr holds a term count per group. Below, 6 rows of cFr0 and 19 rows of cFr1 are filled.
        ' Groups 2 and 3 are zero, so no further term tables are set for this fluid.
        nFr(1) = 19
        nFr(2) = 0
        nFr(3) = 0

        ' Each cFr0 row is one term. Column 0 is the coefficient and columns 1 and 2 are its other
        ' two parameters. Column 2 runs 1, 1, 1, 2, 4, 5 down the six rows counted by nFr(0).
        cFr0(0, 0) = 1.295953762
        cFr0(0, 1) = 0.38
        cFr0(0, 2) = 1
        cFr0(1, 0) = -1.501054392
        cFr0(1, 1) = 0.96
        cFr0(1, 2) = 1
        cFr0(2, 0) = 0.7602785236
        cFr0(2, 1) = 2.59
        cFr0(2, 2) = 1
        cFr0(3, 0) = -0.5054056173
        cFr0(3, 1) = 1.29
        cFr0(3, 2) = 2
        cFr0(4, 0) = 0.01726543975
        cFr0(4, 1) = 0.79
        cFr0(4, 2) = 4
        cFr0(5, 0) = 0.001923831323
        cFr0(5, 1) = 0.74
        cFr0(5, 2) = 5

        ' cFr1 rows add a fourth column that is 1 for rows 0–9, 2 for rows 10–13 and 3 for rows
        ' 14–18. Adding or removing a row means changing nFr(1) to match, or rows will be skipped
        ' or stale ones read.
        cFr1(0, 0) = -0.367407782
        cFr1(0, 1) = 0.83
        cFr1(0, 2) = 1
        cFr1(0, 3) = 1
        cFr1(1, 0) = -1.573217672
        cFr1(1, 1) = 2.72
        cFr1(1, 2) = 1
        cFr1(1, 3) = 1
        cFr1(2, 0) = -1.166397231
        cFr1(2, 1) = 2.6
        cFr1(2, 2) = 2
        cFr1(2, 3) = 1
        cFr1(3, 0) = 0.03611723153
        cFr1(3, 1) = 5.1
        cFr1(3, 2) = 2
        cFr1(3, 3) = 1
        cFr1(4, 0) = 0.322471644
        cFr1(4, 1) = 0.11
        cFr1(4, 2) = 3
        cFr1(4, 3) = 1
        cFr1(5, 0) = -0.2223755624
        cFr1(5, 1) = 0.56
        cFr1(5, 2) = 3
        cFr1(5, 3) = 1
        cFr1(6, 0) = -0.0005200734245
        cFr1(6, 1) = 6
        cFr1(6, 2) = 4
        cFr1(6, 3) = 1
        cFr1(7, 0) = 0.09526549568
        cFr1(7, 1) = 0.25
        cFr1(7, 2) = 5
        cFr1(7, 3) = 1
        cFr1(8, 0) = -0.08370132165
        cFr1(8, 1) = 2.86
        cFr1(8, 2) = 5
        cFr1(8, 3) = 1
        cFr1(9, 0) = 0.0002675937607
        cFr1(9, 1) = 0.06
        cFr1(9, 2) = 9
        cFr1(9, 3) = 1
        cFr1(10, 0) = 1.044108019
        cFr1(10, 1) = 4.77
        cFr1(10, 2) = 1
        cFr1(10, 3) = 2
        cFr1(11, 0) = -0.9820056789
        cFr1(11, 1) = 5.01
        cFr1(11, 2) = 1
        cFr1(11, 3) = 2
        cFr1(12, 0) = 0.00783870685
        cFr1(12, 1) = -0.41
        cFr1(12, 2) = 4
        cFr1(12, 3) = 2
        cFr1(13, 0) = -0.01441656956
        cFr1(13, 1) = 8
        cFr1(13, 2) = 4
        cFr1(13, 3) = 2
        cFr1(14, 0) = -0.0191184465
        cFr1(14, 1) = 12.9
        cFr1(14, 2) = 2
        cFr1(14, 3) = 3
        cFr1(15, 0) = -0.008677463708
        cFr1(15, 1) = 26.1
        cFr1(15, 2) = 4
        cFr1(15, 3) = 3
        cFr1(16, 0) = 0.01576748447
        cFr1(16, 1) = 14.2
        cFr1(16, 2) = 5
        cFr1(16, 3) = 3
        cFr1(17, 0) = -0.008890493147
        cFr1(17, 1) = 10.6
        cFr1(17, 2) = 6
        cFr1(17, 3) = 3
        cFr1(18, 0) = -0.000003681815302
        cFr1(18, 1) = 4.5
        cFr1(18, 2) = 17
        cFr1(18, 3) = 3
        '----------------------

        '   PARAMETERS FOR IDEAL GAS CAPACITY

        Tredcp0 = 359.18    'Temp for CP0
        ' The heat-capacity terms are reduced by their own temperature and gas constant, and both
        ' happen to equal Tc and Ri.
        Rcp0 = 8.314472     'Gas const for CP0

        ' There are four rows. Row 0 has 0.4 in column 1 and 0 in column 2. Rows 1–3 have 0 in
        ' column 1 and 864, 1887 and 4802 in column 2, so the two kinds of term are told apart by
        ' which column is nonzero.
        nCp0 = 4

        cCp0(0, 0) = 8.0577142839
        cCp0(0, 1) = 0.4
        cCp0(0, 2) = 0
        cCp0(1, 0) = 1.4245
        cCp0(1, 1) = 0
        cCp0(1, 2) = 864
        cCp0(2, 0) = 3.9419
        cCp0(2, 1) = 0
        cCp0(2, 2) = 1887
        cCp0(3, 0) = 3.1209
        cCp0(3, 1) = 0
        cCp0(3, 2) = 4802

        ' Only column 0 of rows 0 and 1 is written, with -999, the same marker stored in sCASNo.
        cF0(0, 0) = -999
        cF0(1, 0) = -999

        ' Predap is close to Pc but not equal to it (4630.4502 against 4629.8 kPa), so the two
        ' must be kept as separate values. Dredap repeats the Dred conversion.
        Predap = 4630.4502
        Tredap = 359.18
        Dredap = 484.2 / MolW

        '##################################################################################

        nPbbl = 10      'Bubble point pressure

        ' Each cPbbl row pairs a coefficient in column 0 with an exponent in column 1. Over the 10
        ' rows counted by nPbbl, the exponents climb from 0.25 in quarter steps to 1.5, then 2, 3,
        ' 4 and finally 20.
        cPbbl(0, 0) = 0.10654126
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -1.1319597
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = 7.3200708
        cPbbl(2, 1) = 0.75
        cPbbl(3, 0) = -29.756937
        cPbbl(3, 1) = 1
        cPbbl(4, 0) = 34.838811
        cPbbl(4, 1) = 1.25
        cPbbl(5, 0) = -21.724598
        cPbbl(5, 1) = 1.5
        cPbbl(6, 0) = 3.9319051
        cPbbl(6, 1) = 2
        cPbbl(7, 0) = -0.027098936
        cPbbl(7, 1) = 3
        cPbbl(8, 0) = -3.5121853
        cPbbl(8, 1) = 4
        cPbbl(9, 0) = 31.919329
        cPbbl(9, 1) = 20

        ' The dew-pressure table has the same two-column layout and row count as the bubble table.
        ' Its exponents differ from row 7 on (3.25, 7.5, 8), so rows cannot be shared between the
        ' two.
        nPdew = 10   'Dew point pressure

        cPdew(0, 0) = -0.00079003089
        cPdew(0, 1) = 0.25
        cPdew(1, 0) = -0.88071779
        cPdew(1, 1) = 0.5
        cPdew(2, 0) = 5.7793843
        cPdew(2, 1) = 0.75
        cPdew(3, 0) = -27.900024
        cPdew(3, 1) = 1
        cPdew(4, 0) = 36.444793
        cPdew(4, 1) = 1.25
        cPdew(5, 0) = -26.553535
        cPdew(5, 1) = 1.5
        cPdew(6, 0) = 7.5656006
        cPdew(6, 1) = 2
        cPdew(7, 0) = -4.926452
        cPdew(7, 1) = 3.25
        cPdew(8, 0) = -22.074198
        cPdew(8, 1) = 7.5
        cPdew(9, 0) = 21.878721
        cPdew(9, 1) = 8

        ' The bubble-density exponents are 0.6, then the integers 1–8, then 12. The coefficients
        ' reach the thousands with alternating signs and largely cancel, so each must be kept to
        ' all its digits.
        nDbbl = 10      'Bubble point density

        cDbbl(0, 0) = -5.207549
        cDbbl(0, 1) = 0.6
        cDbbl(1, 0) = 20.95243
        cDbbl(1, 1) = 1
        cDbbl(2, 0) = -96.776104
        cDbbl(2, 1) = 2
        cDbbl(3, 0) = 452.58272
        cDbbl(3, 1) = 3
        cDbbl(4, 0) = -1410.524
        cDbbl(4, 1) = 4
        cDbbl(5, 0) = 2854.8707
        cDbbl(5, 1) = 5
        cDbbl(6, 0) = -3615.3209
        cDbbl(6, 1) = 6
        cDbbl(7, 0) = 2624.7844
        cDbbl(7, 1) = 7
        cDbbl(8, 0) = -846.33574
        cDbbl(8, 1) = 8
        cDbbl(9, 0) = 25.075645
        cDbbl(9, 1) = 12

        ' The dew-density exponents are 0.4 and 0.6, then 1 to 4 in steps of 0.5, with a last term
        ' at 20.
        nDdew = 10      'Dew point density

        cDdew(0, 0) = 7.7181913
        cDdew(0, 1) = 0.4
        cDdew(1, 0) = -20.106152
        cDdew(1, 1) = 0.6
        cDdew(2, 0) = 82.882172
        cDdew(2, 1) = 1
        cDdew(3, 0) = -350.9108
        cDdew(3, 1) = 1.5
        cDdew(4, 0) = 1214.0036
        cDdew(4, 1) = 2
        cDdew(5, 0) = -2779.7379
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = 4033.3846
        cDdew(6, 1) = 3
        cDdew(7, 0) = -3327.639
        cDdew(7, 1) = 3.5
        cDdew(8, 0) = 1219.1645
        cDdew(8, 1) = 4
        cDdew(9, 0) = 7661.6934
        cDdew(9, 1) = 20

        ' Each cXQ row holds a coefficient and two exponents. Column 1 takes the integers 0–3 and
        ' column 2 takes half steps from 0 to 2.
        nXQ = 8 'Number of coeffs for the quality as a function of T and P

        cXQ(0, 0) = -0.044830011
        cXQ(0, 1) = 0
        cXQ(0, 2) = 0
        cXQ(1, 0) = 0.017156492
        cXQ(1, 1) = 0
        cXQ(1, 2) = 0.5
        cXQ(2, 0) = 0.045235227
        cXQ(2, 1) = 0
        cXQ(2, 2) = 1
        cXQ(3, 0) = -0.0010910502
        cXQ(3, 1) = 0
        cXQ(3, 2) = 1.5
        cXQ(4, 0) = -0.10357899
        cXQ(4, 1) = 1
        cXQ(4, 2) = 1
        cXQ(5, 0) = 0.051079035
        cXQ(5, 1) = 2
        cXQ(5, 2) = 1
        cXQ(6, 0) = -0.0020939927
        cXQ(6, 1) = 2
        cXQ(6, 2) = 2
        cXQ(7, 0) = -0.024814555
        cXQ(7, 1) = 3
        cXQ(7, 2) = 1

        ' The saturated-property tables from here on share a three-column layout: the coefficient,
        ' a column-1 value of 1, 2 or 3, and a column-2 exponent. Each count field must equal the
        ' number of rows filled.
        nHsl = 8      'Number of coefficents for saturated liquid enthalpy correlation

        cHsl(0, 0) = 2.2590454
        cHsl(0, 1) = 1
        cHsl(0, 2) = 0
        cHsl(1, 0) = 31.11194
        cHsl(1, 1) = 1
        cHsl(1, 2) = 0.5
        cHsl(2, 0) = -4.4312181
        cHsl(2, 1) = 1
        cHsl(2, 2) = 1
        cHsl(3, 0) = 2.1696621
        cHsl(3, 1) = 1
        cHsl(3, 2) = 1.5
        cHsl(4, 0) = 0.094164469
        cHsl(4, 1) = 2
        cHsl(4, 2) = 2
        cHsl(5, 0) = -1.2630526
        cHsl(5, 1) = 2
        cHsl(5, 2) = 0.5
        cHsl(6, 0) = -0.049673308
        cHsl(6, 1) = 2
        cHsl(6, 2) = 1
        cHsl(7, 0) = -1.6662133
        cHsl(7, 1) = 2
        cHsl(7, 2) = 1.5

        ' cHsv uses cHsl's layout but splits its rows differently: five rows have column 1 equal
        ' to 1 and three have 2.
        nHsv = 8     'Number of coefficents for saturated vapor enthalpy correlation

        cHsv(0, 0) = 0.57319957
        cHsv(0, 1) = 1
        cHsv(0, 2) = 0
        cHsv(1, 0) = -29.900342
        cHsv(1, 1) = 1
        cHsv(1, 2) = 0.5
        cHsv(2, 0) = 9.68666
        cHsv(2, 1) = 1
        cHsv(2, 2) = 1
        cHsv(3, 0) = -2.1360696
        cHsv(3, 1) = 1
        cHsv(3, 2) = 1.5
        cHsv(4, 0) = -0.12039553
        cHsv(4, 1) = 1
        cHsv(4, 2) = 2
        cHsv(5, 0) = -0.31903463
        cHsv(5, 1) = 2
        cHsv(5, 2) = 0
        cHsv(6, 0) = -0.44529141
        cHsv(6, 1) = 2
        cHsv(6, 2) = 1
        cHsv(7, 0) = 0.20520051
        cHsv(7, 1) = 2
        cHsv(7, 2) = 2

        ' The liquid-entropy table uses integer column-2 exponents 0–5 for column-1 value 1,
        ' unlike the half-step exponents of the enthalpy tables.
        nSsl = 8      'Number of coefficents for saturated liquid entropy correlation

        cSsl(0, 0) = 0.033350573
        cSsl(0, 1) = 1
        cSsl(0, 2) = 0
        cSsl(1, 0) = 0.10666547
        cSsl(1, 1) = 1
        cSsl(1, 2) = 1
        cSsl(2, 0) = -0.04398528
        cSsl(2, 1) = 1
        cSsl(2, 2) = 2
        cSsl(3, 0) = 0.01517129
        cSsl(3, 1) = 1
        cSsl(3, 2) = 3
        cSsl(4, 0) = -0.0026568283
        cSsl(4, 1) = 1
        cSsl(4, 2) = 4
        cSsl(5, 0) = 0.00018371466
        cSsl(5, 1) = 1
        cSsl(5, 2) = 5
        cSsl(6, 0) = -0.01353773
        cSsl(6, 1) = 2
        cSsl(6, 2) = 1
        cSsl(7, 0) = -0.00072426852
        cSsl(7, 1) = 2
        cSsl(7, 2) = 2

        ' The vapor-entropy table mirrors cHsv row for row in its column 1 and column 2 values,
        ' with its own coefficients.
        nSsv = 8    'Number of coefficents for saturated vapor entropy correlation

        cSsv(0, 0) = 0.0014169663
        cSsv(0, 1) = 1
        cSsv(0, 2) = 0
        cSsv(1, 0) = -0.09982927
        cSsv(1, 1) = 1
        cSsv(1, 2) = 0.5
        cSsv(2, 0) = 0.032320498
        cSsv(2, 1) = 1
        cSsv(2, 2) = 1
        cSsv(3, 0) = -0.0040729534
        cSsv(3, 1) = 1
        cSsv(3, 2) = 1.5
        cSsv(4, 0) = 0.0001485706
        cSsv(4, 1) = 1
        cSsv(4, 2) = 2
        cSsv(5, 0) = -0.0018079215
        cSsv(5, 1) = 2
        cSsv(5, 2) = 0
        cSsv(6, 0) = -0.0056995065
        cSsv(6, 1) = 2
        cSsv(6, 2) = 1
        cSsv(7, 0) = 0.00077865879
        cSsv(7, 1) = 2
        cSsv(7, 2) = 2

        ' The ten rows form three column-1 groups (1, 2, 3), each with column-2 exponents 0, 0.5
        ' and 1, plus an extra group-1 row at 1.5.
        nDsl = 10      'Number of coefficents for saturated liquid density correlation

        cDsl(0, 0) = -0.016031806
        cDsl(0, 1) = 1
        cDsl(0, 2) = 0
        cDsl(1, 0) = 0.027595582
        cDsl(1, 1) = 1
        cDsl(1, 2) = 0.5
        cDsl(2, 0) = -0.01095376
        cDsl(2, 1) = 1
        cDsl(2, 2) = 1
        cDsl(3, 0) = 0.0023758021
        cDsl(3, 1) = 1
        cDsl(3, 2) = 1.5
        cDsl(4, 0) = -0.0019954757
        cDsl(4, 1) = 2
        cDsl(4, 2) = 0
        cDsl(5, 0) = 0.0038392659
        cDsl(5, 1) = 2
        cDsl(5, 2) = 0.5
        cDsl(6, 0) = -0.0046335018
        cDsl(6, 1) = 2
        cDsl(6, 2) = 1
        cDsl(7, 0) = 0.0010630579
        cDsl(7, 1) = 3
        cDsl(7, 2) = 0
        cDsl(8, 0) = -0.0027856597
        cDsl(8, 1) = 3
        cDsl(8, 2) = 0.5
        cDsl(9, 0) = 0.0020001223
        cDsl(9, 1) = 3
        cDsl(9, 2) = 1

        ' Row 9 returns to column-1 value 1 with exponent 2 after groups 2 and 3, so the rows are
        ' not ordered by column 1. nDsv = 10 still covers it.
        nDsv = 10     'Number of coefficents for saturated vapor density correlation

        cDsv(0, 0) = -0.029595043
        cDsv(0, 1) = 1
        cDsv(0, 2) = 0
        cDsv(1, 0) = -0.0076824637
        cDsv(1, 1) = 1
        cDsv(1, 2) = 0.5
        cDsv(2, 0) = -0.0070369057
        cDsv(2, 1) = 1
        cDsv(2, 2) = 1
        cDsv(3, 0) = 0.0074475032
        cDsv(3, 1) = 2
        cDsv(3, 2) = 0
        cDsv(4, 0) = -0.017763625
        cDsv(4, 1) = 2
        cDsv(4, 2) = 0.5
        cDsv(5, 0) = 0.0095340238
        cDsv(5, 1) = 2
        cDsv(5, 2) = 1
        cDsv(6, 0) = -0.0024349677
        cDsv(6, 1) = 3
        cDsv(6, 2) = 0
        cDsv(7, 0) = 0.0058431085
        cDsv(7, 1) = 3
        cDsv(7, 2) = 0.5
        cDsv(8, 0) = -0.0040526445
        cDsv(8, 1) = 3
        cDsv(8, 2) = 1
        cDsv(9, 0) = -0.00028108205
        cDsv(9, 1) = 1
        cDsv(9, 2) = 2

        ' There are 11 rows. Group 1 uses quarter-step exponents from 0 to 1, and groups 2 and 3
        ' use 0, 0.5 and 1.
        nCpsl = 11     'Number of coefficents for saturated liquid specific heat correlation

        cCpsl(0, 0) = 0.46133713
        cCpsl(0, 1) = 1
        cCpsl(0, 2) = 0

        cCpsl(1, 0) = -1.3442396
        cCpsl(1, 1) = 1
        cCpsl(1, 2) = 0.25

        cCpsl(2, 0) = 1.3891288
        cCpsl(2, 1) = 1
        cCpsl(2, 2) = 0.5

        cCpsl(3, 0) = -0.59137272
        cCpsl(3, 1) = 1
        cCpsl(3, 2) = 0.75

        cCpsl(4, 0) = 0.075417312
        cCpsl(4, 1) = 1
        cCpsl(4, 2) = 1

        cCpsl(5, 0) = 0.0051470537
        cCpsl(5, 1) = 2
        cCpsl(5, 2) = 0

        cCpsl(6, 0) = -0.00807519
        cCpsl(6, 1) = 2
        cCpsl(6, 2) = 0.5

        cCpsl(7, 0) = 0.0071707755
        cCpsl(7, 1) = 2
        cCpsl(7, 2) = 1

        cCpsl(8, 0) = -0.00093908024
        cCpsl(8, 1) = 3
        cCpsl(8, 2) = 0

        cCpsl(9, 0) = 0.0029421874
        cCpsl(9, 1) = 3
        cCpsl(9, 2) = 0.5

        cCpsl(10, 0) = -0.002425552
        cCpsl(10, 1) = 3
        cCpsl(10, 2) = 1

        ' cCpsv follows cCpsl's exponent pattern row for row, with vapor coefficients in column 0.
        nCpsv = 11      'Number of coefficents for saturated vapor specific heat correlation

        cCpsv(0, 0) = -0.59470085
        cCpsv(0, 1) = 1
        cCpsv(0, 2) = 0

        cCpsv(1, 0) = 1.7963338
        cCpsv(1, 1) = 1
        cCpsv(1, 2) = 0.25

        cCpsv(2, 0) = -2.0247534
        cCpsv(2, 1) = 1
        cCpsv(2, 2) = 0.5

        cCpsv(3, 0) = 1.0381774
        cCpsv(3, 1) = 1
        cCpsv(3, 2) = 0.75

        cCpsv(4, 0) = -0.20817256
        cCpsv(4, 1) = 1
        cCpsv(4, 2) = 1

        cCpsv(5, 0) = 0.0033788092
        cCpsv(5, 1) = 2
        cCpsv(5, 2) = 0

        cCpsv(6, 0) = 0.002697597
        cCpsv(6, 1) = 2
        cCpsv(6, 2) = 0.5

        cCpsv(7, 0) = -0.00097559535
        cCpsv(7, 1) = 2
        cCpsv(7, 2) = 1

        cCpsv(8, 0) = -0.0012678163
        cCpsv(8, 1) = 3
        cCpsv(8, 2) = 0

        cCpsv(9, 0) = 0.0017145464
        cCpsv(9, 1) = 3
        cCpsv(9, 2) = 0.5

        cCpsv(10, 0) = 0.00013215817
        cCpsv(10, 1) = 3
        cCpsv(10, 2) = 1

        ' ----- Therm Cd ---------

        '   PARAMETERS FOR IDEAL PART OF THERMAL CONDUCTIVITY

        TredThC = 359.18
        ' The conductivity reducing values repeat the Tc and Dc literals rather than reading those
        ' fields.
        DredThC = 5.616934792
        nThC0 = 5

        ' There are five dilute-gas coefficients at indexes 0–4, matching nThC0 = 5.
        cThC0(0) = -0.0062358778
        cThC0(1) = 0.022109588
        cThC0(2) = -0.0019488454
        cThC0(3) = 0.0059206637
        cThC0(4) = -0.0015138496

        '   PARAMETERS FOR RESIDUAL PART OF THERMAL CONDUCTIVITY

        nThCR = 10

        ' cThCR rows pair column-1 values 0 and 1 with each column-2 value from 1 to 5, giving the
        ' 10 rows counted by nThCR.
        cThCR(0, 0) = -0.021132109
        cThCR(0, 1) = 0
        cThCR(0, 2) = 1

        cThCR(1, 0) = 0.031371405
        cThCR(1, 1) = 1
        cThCR(1, 2) = 1

        cThCR(2, 0) = 0.099749897
        cThCR(2, 1) = 0
        cThCR(2, 2) = 2

        cThCR(3, 0) = -0.088289392
        cThCR(3, 1) = 1
        cThCR(3, 2) = 2

        cThCR(4, 0) = -0.074627451
        cThCR(4, 1) = 0
        cThCR(4, 2) = 3

        cThCR(5, 0) = 0.068468062
        cThCR(5, 1) = 1
        cThCR(5, 2) = 3

        cThCR(6, 0) = 0.02396458
        cThCR(6, 1) = 0
        cThCR(6, 2) = 4

        cThCR(7, 0) = -0.022098578
        cThCR(7, 1) = 1
        cThCR(7, 2) = 4

        cThCR(8, 0) = -0.0027615595
        cThCR(8, 1) = 0
        cThCR(8, 2) = 5

        cThCR(9, 0) = 0.0028486827
        cThCR(9, 1) = 1
        cThCR(9, 2) = 5

        '   PARAMETERS FOR CRITICAL ENHANCEMENT OF THERMAL CONDUCTIVITY

        ThCCqd = 2 * 10 ^ 9          'parameter in crossover model
        ' In Visual Basic the ^ operator yields a Double, so ThCCqd above is stored as 2E9. The
        ' next three lines set the remaining crossover parameters.
        ThCCxi0 = 1.94E-10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03

        ' --------- Viscos Liq ---------

        'Viscosity (eta) Units: 1.e-6 Pa s
        'Reduced temperature parameter: 
        TredVis = 359.18                  'K
        'Reduced density parameter: 
        DredVis = 5.616934792             'mol / l

        'Number of dilute gas coefficents
        nVis0 = 5
        'Power of reduced Temperature
        cVis0(0) = 0.00032086127
        ' There are five coefficients at indexes 0–4, counted by nVis0.
        cVis0(1) = 0.012775584
        cVis0(2) = 0.0050001467
        cVis0(3) = -0.0042651703
        cVis0(4) = 0.0010492458

        '	PARAMETERS FOR EQUATION FOR REFERENCE STATE VISCOSITY

        cVisRcp(0) = 0.061310112
        ' Only the first two cVisRcp entries are nonzero. Entries 2 and 3 are set to 0 explicitly,
        ' so no earlier values stay in them.
        cVisRcp(1) = 3.439
        cVisRcp(2) = 0
        cVisRcp(3) = 0
        'Residual viscosity temperature and density terms
        nVisR = 15

        ' The 15 rows form a 5 × 3 grid. Column 2 runs from 1 to 5, and for each of those values
        ' column 1 takes 0, -1 and -2, matching nVisR = 15.
        cVisR(0, 0) = 0.0348254142116
        cVisR(0, 1) = 0
        cVisR(0, 2) = 1
        cVisR(1, 0) = -0.0401890545954
        cVisR(1, 1) = -1
        cVisR(1, 2) = 1
        cVisR(2, 0) = 0.00774251226
        cVisR(2, 1) = -2
        cVisR(2, 2) = 1
        cVisR(3, 0) = -0.0373463439725
        cVisR(3, 1) = 0
        cVisR(3, 2) = 2
        cVisR(4, 0) = 0.0369746386349
        cVisR(4, 1) = -1
        cVisR(4, 2) = 2
        cVisR(5, 0) = 0.00477155621705
        cVisR(5, 1) = -2
        cVisR(5, 2) = 2
        cVisR(6, 0) = 0.0474350557063
        cVisR(6, 1) = 0
        cVisR(6, 2) = 3
        cVisR(7, 0) = -0.0443922827953
        cVisR(7, 1) = -1
        cVisR(7, 2) = 3
        cVisR(8, 0) = 0.00949079755434
        cVisR(8, 1) = -2
        cVisR(8, 2) = 3
        cVisR(9, 0) = -0.0274870309142
        cVisR(9, 1) = 0
        cVisR(9, 2) = 4
        cVisR(10, 0) = 0.0227549764356
        cVisR(10, 1) = -1
        cVisR(10, 2) = 4
        cVisR(11, 0) = -0.00569043180629
        cVisR(11, 1) = -2
        cVisR(11, 2) = 4
        cVisR(12, 0) = 0.00726408047941
        cVisR(12, 1) = 0
        cVisR(12, 2) = 5
        cVisR(13, 0) = -0.0066767848105
        cVisR(13, 1) = -1
        cVisR(13, 2) = 5
        cVisR(14, 0) = 0.00180254365245
        cVisR(14, 1) = -2
        cVisR(14, 2) = 5

    End Sub

#End Region

End Module
