Partial Module mdlRefData
    ''' <summary>
    ''' Overwrites the shared fluid state with isobutane data. Each count set here says how many
    ''' rows of the matching coefficient table are in use, so a count and its rows must change
    ''' together.
    ''' </summary>
    Sub DR600a()

        'Terms for isobutane (sometimes calld R600a

        '---------------------------------------------------------------------
        '   Data read from prop file
        sCASNo = "75-28-5"
        ' Every call assigns these text fields afresh, so a fluid loaded earlier leaves none of
        ' its own names or limits in them. They are held as strings even where they carry figures,
        ' such as the flammable range.
        sName = "2-methylpropane"
        sCName = "CH(CH3)3"
        sTWA = "500"
        sGWP = " "
        sFlam = "1.8-8.4"
        ' Dredap and Drnmax below are divided by MolW, so MolW must be set before them.
        MolW = 58.1222
        '---------------------------------------------------------------------
        Ttrip = 113.73
        Tb0 = 261.401
        Tc = 407.81
        Pc = 3629
        Dc = 3.879756788
        Omega = 0.184
        DipM = 0.132

        '---------------------------------------------------------------------
        Tred = 407.81
        ' Tred and Dred repeat Tc and Dc exactly but are assigned on their own, so editing the
        ' critical point does not move the reduction point. Dc times MolW is about 225.50, a
        ' little above the 225.45 used for Dredap below.
        Dred = 3.879756788
        Ri = 8.314472

        '---------------------------------------------------------------------
        '   EOS terms
        '---------------------------------------------------------------------
        'alpha_r^0 (residual Helmholtz term)
        nFr(0) = 7
        ' 7 matches cFr0 rows 0 to 6, 16 matches cFr1 rows 0 to 15 and 2 matches cFr2 rows 0 to 1.
        ' The count of 0 for the fourth group means no rows of that group are filled here, and
        ' this call clears none of them.
        nFr(1) = 16
        nFr(2) = 2
        nFr(3) = 0

        'alpha_r^0 (residual Helmholtz term)
        '   PowerTerms:
        cFr0(0, 0) = 2.0686820727966
        ' Each power-term row has three columns. Down the seven rows the third column runs 1, 1,
        ' 1, 2, 3, 4, 4, so rows that share a third-column value differ only in their second
        ' column.
        cFr0(0, 1) = 0.5
        cFr0(0, 2) = 1
        cFr0(1, 0) = -3.6400098615204
        cFr0(1, 1) = 1
        cFr0(1, 2) = 1
        cFr0(2, 0) = 0.51968754427244
        cFr0(2, 1) = 1.5
        cFr0(2, 2) = 1
        cFr0(3, 0) = 0.17745845870123
        cFr0(3, 1) = 0
        cFr0(3, 2) = 2
        cFr0(4, 0) = -0.12361807851599
        cFr0(4, 1) = 0.5
        cFr0(4, 2) = 3
        cFr0(5, 0) = 0.045145314010528
        cFr0(5, 1) = 0.5
        cFr0(5, 2) = 4
        cFr0(6, 0) = 0.03047647996598
        cFr0(6, 1) = 0.75
        cFr0(6, 2) = 4

        '   Exponential terms:
        cFr1(0, 0) = 0.75508387706302
        cFr1(0, 1) = 2
        cFr1(0, 2) = 1
        cFr1(0, 3) = 1
        cFr1(1, 0) = -0.85885381015629
        cFr1(1, 1) = 2.5
        cFr1(1, 2) = 1
        cFr1(1, 3) = 1
        cFr1(2, 0) = 0.036324009830684
        cFr1(2, 1) = 2.5
        cFr1(2, 2) = 2
        cFr1(2, 3) = 1
        cFr1(3, 0) = -0.01954879945055
        cFr1(3, 1) = 1.5
        cFr1(3, 2) = 7
        cFr1(3, 3) = 1
        cFr1(4, 0) = -0.004445239290496
        cFr1(4, 1) = 1
        cFr1(4, 2) = 8
        cFr1(4, 3) = 1
        cFr1(5, 0) = 0.004641076366646
        cFr1(5, 1) = 1.5
        cFr1(5, 2) = 8
        cFr1(5, 3) = 1
        cFr1(6, 0) = -0.071444097992825
        cFr1(6, 1) = 4
        cFr1(6, 2) = 1
        cFr1(6, 3) = 2
        cFr1(7, 0) = -0.080765060030713
        cFr1(7, 1) = 7
        cFr1(7, 2) = 2
        cFr1(7, 3) = 2
        cFr1(8, 0) = 0.15560460945053
        cFr1(8, 1) = 3
        cFr1(8, 2) = 3
        cFr1(8, 3) = 2
        cFr1(9, 0) = 0.0020318752160332
        cFr1(9, 1) = 7
        cFr1(9, 2) = 3
        cFr1(9, 3) = 2
        cFr1(10, 0) = -0.10624883571689
        cFr1(10, 1) = 3
        cFr1(10, 2) = 4
        cFr1(10, 3) = 2
        cFr1(11, 0) = 0.039807690546305
        cFr1(11, 1) = 1
        cFr1(11, 2) = 5
        cFr1(11, 3) = 2
        cFr1(12, 0) = 0.016371431292386
        cFr1(12, 1) = 6
        cFr1(12, 2) = 5
        cFr1(12, 3) = 2
        cFr1(13, 0) = 0.00053212200682628
        cFr1(13, 1) = 0
        cFr1(13, 2) = 10
        cFr1(13, 3) = 2
        cFr1(14, 0) = -0.0078681561156387
        cFr1(14, 1) = 6
        cFr1(14, 2) = 2
        cFr1(14, 3) = 3
        cFr1(15, 0) = -0.0030981191888963
        cFr1(15, 1) = 13
        cFr1(15, 2) = 6
        cFr1(15, 3) = 3

        'alpha_r^0 (residual Helmholtz term)
        '   Critical Enhancement terms:
        cFr2(0, 0) = -0.042276036810382
        cFr2(0, 1) = 2
        cFr2(0, 2) = 1
        cFr2(0, 3) = 2
        cFr2(0, 4) = 10
        cFr2(0, 5) = 2
        cFr2(0, 6) = 150
        cFr2(0, 7) = 1.16
        cFr2(0, 8) = 0.85
        cFr2(1, 0) = -0.0053001044558079
        cFr2(1, 1) = 0
        cFr2(1, 2) = 2
        cFr2(1, 3) = 2
        cFr2(1, 4) = 10
        cFr2(1, 5) = 2
        cFr2(1, 6) = 200
        cFr2(1, 7) = 1.13
        cFr2(1, 8) = 1


        '---------------------------------------------------------------------
        'alpha_0(Delta, tau) ideal gas part
        Tredcp0 = 1
        ' This repeats the value of Ri but is set on its own, so changing one does not change the
        ' other.
        Rcp0 = 8.314472
        ' The five rows fill cCp0 rows 0 to 4, and column 1 is 0 in all of them. Row 0 alone has 0
        ' in column 2; in the other rows column 2 grows from about 388 to about 4229.
        nCp0 = 5
        cCp0(0, 0) = 4.05956619
        cCp0(0, 1) = 0
        cCp0(0, 2) = 0
        cCp0(1, 0) = 4.94641014
        cCp0(1, 1) = 0
        cCp0(1, 2) = 387.94064
        cCp0(2, 0) = 4.09475197
        cCp0(2, 1) = 0
        cCp0(2, 2) = 973.80782
        cCp0(3, 0) = 15.6632824
        cCp0(3, 1) = 0
        cCp0(3, 2) = 1772.71103
        cCp0(4, 0) = 9.73918122
        cCp0(4, 1) = 0
        cCp0(4, 2) = 4228.52424


        'implicit equations: F(Delta,tau)=0
        cF0(0, 0) = -999
        cF0(1, 0) = -999

        '---------------------------------------------------------------------
        'ancillary equations
        'vapor pressure
        Predap = 3629.000016
        ' This is kept separate from Pc, which is 3629 with no fraction, so the ancillary fits use
        ' their own reduction pressure.
        Tredap = 407.81
        ' Mass density divided by molar mass gives molar density: 225.45 / 58.1222 is about 3.879.
        Dredap = 225.45 / MolW

        'bubble point pressure
        nPbbl = 10
        ' The ten rows are listed in rising order of column 1, from 0.25 to 8.5. Rows 7 to 9 have
        ' by far the largest coefficients, about -284, 570 and -288, and these sum to only about
        ' -1.9, so a small edit to any one of them shifts the result strongly.
        cPbbl(0, 0) = 0.00028708988
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -0.0029675398
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = -6.8498663
        cPbbl(2, 1) = 1
        cPbbl(3, 0) = 1.4579744
        cPbbl(3, 1) = 1.5
        cPbbl(4, 0) = -0.51581142
        cPbbl(4, 1) = 2
        cPbbl(5, 0) = -1.3794404
        cPbbl(5, 1) = 3
        cPbbl(6, 0) = -0.72487188
        cPbbl(6, 1) = 4
        cPbbl(7, 0) = -283.92466
        cPbbl(7, 1) = 8
        cPbbl(8, 0) = 569.85837
        cPbbl(8, 1) = 8.25
        cPbbl(9, 0) = -287.83177
        cPbbl(9, 1) = 8.5

        'dew point pressure
        nPdew = nPbbl
        ' Each dew row is copied from the bubble row of the same index, so the dew and bubble
        ' pressure fits are identical for this fluid. The values are taken at this point, so a
        ' later assignment to cPbbl would not reach cPdew unless the loop ran again.
        For j As Integer = 0 To nPdew - 1
            cPdew(j, 0) = cPbbl(j, 0)
            cPdew(j, 1) = cPbbl(j, 1)
        Next j

        'saturated -liquid density
        nDbbl = 10
        cDbbl(0, 0) = -0.180921
        cDbbl(0, 1) = 1
        cDbbl(1, 0) = 37.524249
        cDbbl(1, 1) = 2
        cDbbl(2, 0) = -319.37184
        cDbbl(2, 1) = 3
        cDbbl(3, 0) = 1548.3185
        cDbbl(3, 1) = 4
        cDbbl(4, 0) = -4440.1366
        cDbbl(4, 1) = 5
        cDbbl(5, 0) = 7455.6123
        cDbbl(5, 1) = 6
        cDbbl(6, 0) = -6348.372
        cDbbl(6, 1) = 7
        cDbbl(7, 0) = 7619.806
        cDbbl(7, 1) = 9
        cDbbl(8, 0) = -6053.3726
        cDbbl(8, 1) = 9.5
        cDbbl(9, 0) = 503.05256
        cDbbl(9, 1) = 11

        'vapor density
        nDdew = 10
        ' Column 1 here runs from 0.3 to 17. These rows are filled on their own and are not copied
        ' from the liquid-density rows, unlike the dew pressure rows.
        cDdew(0, 0) = 1.3177555
        cDdew(0, 1) = 0.3
        cDdew(1, 0) = 10.476647
        cDdew(1, 1) = 0.8
        cDdew(2, 0) = -15.782354
        cDdew(2, 1) = 1
        cDdew(3, 0) = 47.500659
        cDdew(3, 1) = 1.5
        cDdew(4, 0) = -124.49625
        cDdew(4, 1) = 2
        cDdew(5, 0) = 212.84448
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = -157.08639
        cDdew(6, 1) = 3
        cDdew(7, 0) = 67.06541
        cDdew(7, 1) = 4
        cDdew(8, 0) = 48.963155
        cDdew(8, 1) = 8.5
        cDdew(9, 0) = 120.37551
        cDdew(9, 1) = 17

        '---------------------------------------------------------------------
        'viscosity
        'Reduction parameters
        TredVis = 407.817
        ' The transport reduction values are kept apart from Tc and Dc: 407.817 is 0.007 above Tc,
        ' and 3.86 is about 0.02 below Dc.
        DredVis = 3.86
        'ideal gas part
        nVis0 = 4
        cVis0(0) = -0.00026613907
        cVis0(1) = 0.011505636
        cVis0(2) = -0.0012773314
        cVis0(3) = 0.0001433066
        cVisRcp(0) = 1.940494251
        cVisRcp(1) = 2.338597746
        cVisRcp(2) = 2.352551508
        cVisRcp(3) = 0
        'residual part
        nVisR = 15
        cVisR(0, 0) = 0.00252217916782
        cVisR(0, 1) = 0
        cVisR(0, 2) = 1
        cVisR(1, 0) = -0.00182182233095
        cVisR(1, 1) = -3
        cVisR(1, 2) = 1
        cVisR(2, 0) = -0.00000723577926648
        cVisR(2, 1) = -6
        cVisR(2, 2) = 1
        cVisR(3, 0) = 0.104151553774
        cVisR(3, 1) = 0
        cVisR(3, 2) = 2
        cVisR(4, 0) = -0.307046136643
        cVisR(4, 1) = -1
        cVisR(4, 2) = 2
        cVisR(5, 0) = 0.137942942577
        cVisR(5, 1) = -2
        cVisR(5, 2) = 2
        cVisR(6, 0) = -0.211809298519
        cVisR(6, 1) = 0
        cVisR(6, 2) = 3
        cVisR(7, 0) = 0.381520651285
        cVisR(7, 1) = -1
        cVisR(7, 2) = 3
        cVisR(8, 0) = -0.2077746554
        cVisR(8, 1) = -2
        cVisR(8, 2) = 3
        cVisR(9, 0) = 0.11383712878
        cVisR(9, 1) = 0
        cVisR(9, 2) = 4
        cVisR(10, 0) = -0.223406844984
        cVisR(10, 1) = -1
        cVisR(10, 2) = 4
        cVisR(11, 0) = 0.117413278223
        cVisR(11, 1) = -2
        cVisR(11, 2) = 4
        cVisR(12, 0) = -0.0183899499843
        cVisR(12, 1) = 0
        cVisR(12, 2) = 5
        cVisR(13, 0) = 0.0362306162189
        cVisR(13, 1) = -1
        cVisR(13, 2) = 5
        cVisR(14, 0) = -0.0212835012273
        cVisR(14, 1) = -2
        cVisR(14, 2) = 5
        '---------------------------------------------------------------------
        'thermal conductivity
        'Reduction parameters
        TredThC = 407.82
        ' The thermal conductivity reduction values are separate as well: TredThC is 0.01 above Tc
        ' and PredThC is 11 above Pc.
        DredThC = 3.86
        PredThC = 3640
        'Thermal conductivity fit
        nThC0 = 3
        cThC0(0) = -0.00237901
        cThC0(1) = 0.0106601
        cThC0(2) = 0.0215811
        nThCR = 10
        cThCR(0, 0) = -0.0411789
        cThCR(0, 1) = 0
        cThCR(0, 2) = 1
        cThCR(1, 0) = 0.0476346
        cThCR(1, 1) = 1
        cThCR(1, 2) = 1
        cThCR(2, 0) = 0.146805
        cThCR(2, 1) = 0
        cThCR(2, 2) = 2
        cThCR(3, 0) = -0.128445
        cThCR(3, 1) = 1
        cThCR(3, 2) = 2
        cThCR(4, 0) = -0.11919
        cThCR(4, 1) = 0
        cThCR(4, 2) = 3
        cThCR(5, 0) = 0.107565
        cThCR(5, 1) = 1
        cThCR(5, 2) = 3
        cThCR(6, 0) = 0.0410226
        cThCR(6, 1) = 0
        cThCR(6, 2) = 4
        cThCR(7, 0) = -0.0385968
        cThCR(7, 1) = 1
        cThCR(7, 2) = 4
        cThCR(8, 0) = -0.00488704
        cThCR(8, 1) = 0
        cThCR(8, 2) = 5
        cThCR(9, 0) = 0.00520901
        cThCR(9, 1) = 1
        cThCR(9, 2) = 5
        'thermal conductivity critical enhancement
        ThCCqd = 1.52054 * 10 ^ 9
        ' The unary minus belongs to the exponent, so 10 ^ -10 is 1e-10 and ThCCxi0 becomes
        ' 1.94e-10.
        ThCCxi0 = 1.94 * 10 ^ -10
        ThCCGamma = 0.0496
        ThCCR0 = 1.03
        '---------------------------------------------------------------------
        'min, max values permitted
        Trnmin = 113.56
        ' Trnmin of 113.56 sits 0.17 below Ttrip of 113.73, and Trnmax of 573.15 is 165.34 above
        ' Tc.
        Trnmax = 573.15
        ' Prnmax of 35000 is about 9.6 times Pc of 3629.
        Prnmax = 35000
        ' The density limit is given by mass and turned into moles: 750 / 58.1222 is about 12.90.
        Drnmax = 750 / MolW

    End Sub  'DR600a

End Module
