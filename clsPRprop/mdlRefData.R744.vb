Partial Module mdlRefData

    ''' <summary>
    ''' Loads carbon dioxide into the shared module fields and overwrites whatever fluid was loaded
    ''' before. Each term count set here must match the number of rows filled in its coefficient
    ''' array, because routines loop over the count and not over the array size.
    ''' </summary>
    Public Sub DR744()
        '***** CO2(R-744) *****

        '-- Identification and Reference Parameters --
        sCASNo = "124-38-9" ' CAS registry NO
        ' The gap between the words is a full-width (ideographic) space, not an ASCII space, so
        ' any text match against this name must use the same character.
        sName = "carbon　dioxide"  ' Full Name
        sCName = "CO2" ' Chemical formula
        sTWA = "5000" ' TWA,ppm
        sGWP = "1" ' GWP
        sFlam = "不燃" '是否可燃

        ' MolW must be set before Dredap and Drnmax, because both divide by it.
        MolW = 44.0098        ' molecular weight [g/mol]
        Ttrip = 216.592       ' tripple point temperature [K]
        Tb0 = 194.75          ' Normal boiling Point [K]
        Tc = 304.1282         ' critical temperature [K]
        Pc = 7377.3           ' critical pressure [kPa]
        ' In mass units this is 10.6249063 × 44.0098 ≈ 467.60 kg/m3, the same density Dredap is
        ' built from.
        Dc = 10.6249063       ' critical density [mol/L]
        Omega = 0.22394      ' acentric factor [-]
        DipM = 0              ' dipole moment [debye]

        '-- Reducing Parameters for Helmholtz Energy Term --
        Tred = 304.1282       ' reducing temperature [K]
        Dred = 10.6249063     ' reducing density [mol/L]

        ' This has the same value as Rcp0. Densities in this routine are in mol/L, so the molar
        ' reading [J/(mol K)] is the one that matches.
        Ri = 8.31451          ' individual gas constant [kJ/(kg K)] or 
        ' universal gas constant [J/(mol K)]

        '**** reducing values are same as critical values ****

        '-- Fitting Parameters for Helmholtz Energy Term --
        'nFr[0]=7, nFr[1]=27, nFr[2]=5, nFr[3]=3
        nFr(0) = 7
        ' The counts 7, 27, 5 and 3 must equal the rows filled in cFr0, cFr1, cFr2 and cFr3: rows
        ' 0-6, 0-26, 0-4 and 0-2.
        nFr(1) = 27
        nFr(2) = 5
        nFr(3) = 3
        'cFr0(i,j)
        cFr0(0, 0) = 0.388568232032
        cFr0(0, 1) = 0.0
        cFr0(0, 2) = 1.0
        cFr0(1, 0) = 2.93854759427
        cFr0(1, 1) = 0.75
        cFr0(1, 2) = 1.0
        cFr0(2, 0) = -5.58671885349
        cFr0(2, 1) = 1.0
        cFr0(2, 2) = 1.0
        cFr0(3, 0) = -0.767531995925
        cFr0(3, 1) = 2.0
        cFr0(3, 2) = 1.0
        cFr0(4, 0) = 0.317290055804
        cFr0(4, 1) = 0.75
        cFr0(4, 2) = 2.0
        cFr0(5, 0) = 0.548033158978
        cFr0(5, 1) = 2.0
        cFr0(5, 2) = 2.0
        cFr0(6, 0) = 0.122794112203
        cFr0(6, 1) = 0.75
        cFr0(6, 2) = 3.0
        'cFr1(i,j)
        cFr1(0, 0) = 2.16589615432
        cFr1(0, 1) = 1.5
        cFr1(0, 2) = 1.0
        cFr1(0, 3) = 1.0
        cFr1(1, 0) = 1.58417351097
        cFr1(1, 1) = 1.5
        cFr1(1, 2) = 2.0
        cFr1(1, 3) = 1.0
        cFr1(2, 0) = -0.231327054055
        cFr1(2, 1) = 2.5
        cFr1(2, 2) = 4.0
        cFr1(2, 3) = 1.0
        cFr1(3, 0) = 0.0581169164314
        cFr1(3, 1) = 0.0
        cFr1(3, 2) = 5.0
        cFr1(3, 3) = 1.0
        cFr1(4, 0) = -0.553691372054
        cFr1(4, 1) = 1.5
        cFr1(4, 2) = 5.0
        cFr1(4, 3) = 1.0
        cFr1(5, 0) = 0.489466159094
        cFr1(5, 1) = 2.0
        cFr1(5, 2) = 5.0
        cFr1(5, 3) = 1.0
        cFr1(6, 0) = -0.0242757398435
        cFr1(6, 1) = 0.0
        cFr1(6, 2) = 6.0
        cFr1(6, 3) = 1.0
        cFr1(7, 0) = 0.0624947905017
        cFr1(7, 1) = 1.0
        cFr1(7, 2) = 6.0
        cFr1(7, 3) = 1.0
        cFr1(8, 0) = -0.121758602252
        cFr1(8, 1) = 2.0
        cFr1(8, 2) = 6.0
        cFr1(8, 3) = 1.0
        cFr1(9, 0) = -0.370556852701
        cFr1(9, 1) = 3.0
        cFr1(9, 2) = 1.0
        cFr1(9, 3) = 2.0
        cFr1(10, 0) = -0.0167758797004
        cFr1(10, 1) = 6.0
        cFr1(10, 2) = 1.0
        cFr1(10, 3) = 2.0
        cFr1(11, 0) = -0.11960736638
        cFr1(11, 1) = 3.0
        cFr1(11, 2) = 4.0
        cFr1(11, 3) = 2.0
        cFr1(12, 0) = -0.0456193625088
        cFr1(12, 1) = 6.0
        cFr1(12, 2) = 4.0
        cFr1(12, 3) = 2.0
        cFr1(13, 0) = 0.0356127892703
        cFr1(13, 1) = 8.0
        cFr1(13, 2) = 4.0
        cFr1(13, 3) = 2.0
        cFr1(14, 0) = -0.00744277271321
        cFr1(14, 1) = 6.0
        cFr1(14, 2) = 7.0
        cFr1(14, 3) = 2.0
        cFr1(15, 0) = -0.00173957049024
        cFr1(15, 1) = 0.0
        cFr1(15, 2) = 8.0
        cFr1(15, 3) = 2.0
        cFr1(16, 0) = -0.0218101212895
        cFr1(16, 1) = 7.0
        cFr1(16, 2) = 2.0
        cFr1(16, 3) = 3.0
        cFr1(17, 0) = 0.0243321665592
        cFr1(17, 1) = 12.0
        cFr1(17, 2) = 3.0
        cFr1(17, 3) = 3.0
        cFr1(18, 0) = -0.0374401334235
        cFr1(18, 1) = 16.0
        cFr1(18, 2) = 3.0
        cFr1(18, 3) = 3.0
        cFr1(19, 0) = 0.143387157569
        cFr1(19, 1) = 22.0
        cFr1(19, 2) = 5.0
        cFr1(19, 3) = 4.0
        cFr1(20, 0) = -0.134919690833
        cFr1(20, 1) = 24.0
        cFr1(20, 2) = 5.0
        cFr1(20, 3) = 4.0
        cFr1(21, 0) = -0.0231512250535
        cFr1(21, 1) = 16.0
        cFr1(21, 2) = 6.0
        cFr1(21, 3) = 4.0
        cFr1(22, 0) = 0.0123631254929
        cFr1(22, 1) = 24.0
        cFr1(22, 2) = 7.0
        cFr1(22, 3) = 4.0
        cFr1(23, 0) = 0.00210583219729
        cFr1(23, 1) = 8.0
        cFr1(23, 2) = 8.0
        cFr1(23, 3) = 4.0
        cFr1(24, 0) = -0.000339585190264
        cFr1(24, 1) = 2.0
        cFr1(24, 2) = 10.0
        cFr1(24, 3) = 4.0
        cFr1(25, 0) = 0.00559936517716
        cFr1(25, 1) = 28.0
        cFr1(25, 2) = 4.0
        cFr1(25, 3) = 5.0
        cFr1(26, 0) = -0.000303351180556
        cFr1(26, 1) = 14.0
        cFr1(26, 2) = 8.0
        cFr1(26, 3) = 6.0
        'cFr2(i,j)
        cFr2(0, 0) = -213.654886883
        cFr2(0, 1) = 1.0
        cFr2(0, 2) = 2.0
        cFr2(0, 3) = 2.0
        cFr2(0, 4) = 25.0
        cFr2(0, 5) = 2.0
        cFr2(0, 6) = 325.0
        cFr2(0, 7) = 1.16
        cFr2(0, 8) = 1.0
        cFr2(1, 0) = 26641.5691493
        cFr2(1, 1) = 0.0
        cFr2(1, 2) = 2.0
        cFr2(1, 3) = 2.0
        cFr2(1, 4) = 25.0
        cFr2(1, 5) = 2.0
        cFr2(1, 6) = 300.0
        cFr2(1, 7) = 1.19
        cFr2(1, 8) = 1.0
        cFr2(2, 0) = -24027.2122046
        cFr2(2, 1) = 1.0
        cFr2(2, 2) = 2.0
        cFr2(2, 3) = 2.0
        cFr2(2, 4) = 25.0
        cFr2(2, 5) = 2.0
        cFr2(2, 6) = 300.0
        cFr2(2, 7) = 1.19
        cFr2(2, 8) = 1.0
        cFr2(3, 0) = -283.41603424
        cFr2(3, 1) = 3.0
        cFr2(3, 2) = 3.0
        cFr2(3, 3) = 2.0
        cFr2(3, 4) = 15.0
        cFr2(3, 5) = 2.0
        cFr2(3, 6) = 275.0
        cFr2(3, 7) = 1.25
        cFr2(3, 8) = 1.0
        cFr2(4, 0) = 212.472844002
        cFr2(4, 1) = 3.0
        cFr2(4, 2) = 3.0
        cFr2(4, 3) = 2.0
        cFr2(4, 4) = 20.0
        cFr2(4, 5) = 2.0
        cFr2(4, 6) = 275.0
        cFr2(4, 7) = 1.22
        cFr2(4, 8) = 1.0
        'cFr3(i,j)
        cFr3(0, 0) = -0.666422765408
        cFr3(0, 1) = 3.5
        cFr3(0, 2) = 0.875
        cFr3(0, 3) = 0.3
        cFr3(0, 4) = 0.7
        cFr3(0, 5) = 0.3
        cFr3(0, 6) = 10.0
        cFr3(0, 7) = 275.0
        cFr3(1, 0) = 0.726086323499
        cFr3(1, 1) = 3.5
        cFr3(1, 2) = 0.925
        cFr3(1, 3) = 0.3
        cFr3(1, 4) = 0.7
        cFr3(1, 5) = 0.3
        cFr3(1, 6) = 10.0
        cFr3(1, 7) = 275.0
        cFr3(2, 0) = 0.0550686686128
        cFr3(2, 1) = 3.0
        cFr3(2, 2) = 0.875
        cFr3(2, 3) = 0.3
        cFr3(2, 4) = 0.7
        cFr3(2, 5) = 1.0
        cFr3(2, 6) = 12.5
        cFr3(2, 7) = 275.0

        '-- Reducing Parameters for Ideal Gas Heat Capacity --
        Tredcp0 = 1.0               ' reducing temperature [K]
        ' Tredcp0 is 1 K, so a temperature divided by it keeps its kelvin value.
        Rcp0 = 8.31451              ' individual gas constant [kJ/(kg K)]

        '-- Fitting Parameters for Ideal Gas Heat Capacity --
        'nCp0:特性値の数
        nCp0 = 6
        'cCp0(i,j):特性値
        cCp0(0, 0) = 3.5
        cCp0(0, 1) = 0.0
        cCp0(0, 2) = 0.0
        cCp0(1, 0) = 1.99427042
        cCp0(1, 1) = 0.0
        cCp0(1, 2) = 958.49956
        cCp0(2, 0) = 0.621052475
        cCp0(2, 1) = 0.0
        cCp0(2, 2) = 1858.80115
        cCp0(3, 0) = 0.411952928
        cCp0(3, 1) = 0.0
        cCp0(3, 2) = 2061.10114
        cCp0(4, 0) = 1.04028922
        cCp0(4, 1) = 0.0
        cCp0(4, 2) = 3443.89908
        cCp0(5, 0) = 0.0832767753
        cCp0(5, 1) = 0.0
        cCp0(5, 2) = 8238.20035

        'Values unnecessary for this fluid are set to -999.
        cF0(0, 0) = -999
        cF0(1, 0) = -999

        '-- Fitting Parameters for Vapor Pressure Eq. --
        Predap = 7377.2984          ' normalised pressure [kPa]
        Tredap = 304.1282           ' normalised temperature[K]
        ' A density in kg/m3 divided by g/mol gives mol/L: 467.59972 / 44.0098 ≈ 10.62491.
        Dredap = 467.59972 / MolW   ' normalised density [mol/L]
        ' (= 10.62491 mol/L)

        '-- Fitting Parameter Values for vapor pressure Eq. on Bubble Line-- 
        ' 1+V p/Pc =(T/Tc)**(V a(i)*(a(i+1)-< beta))
        nPbbl = 10
        ' 10 ^ (-4) is a Double power worked out at run time. The result is the same value as
        ' 2.25535E-04.
        cPbbl(0, 0) = 2.25535 * 10 ^ (-4)
        cPbbl(0, 1) = 0.25
        cPbbl(1, 0) = -4.939298 * 10 ^ (-3)
        cPbbl(1, 1) = 0.5
        cPbbl(2, 0) = 3.830704 * 10 ^ (-2)
        cPbbl(2, 1) = 0.75
        cPbbl(3, 0) = -7.156090585
        cPbbl(3, 1) = 1.0
        cPbbl(4, 0) = 2.137493727
        cPbbl(4, 1) = 1.5
        cPbbl(5, 0) = -1.837688943
        cPbbl(5, 1) = 2.0
        cPbbl(6, 0) = 3.2633381 * 10 ^ (-2)
        cPbbl(6, 1) = 2.5
        cPbbl(7, 0) = -0.355787767
        cPbbl(7, 1) = 3.0
        cPbbl(8, 0) = -1.941918611
        cPbbl(8, 1) = 4.0
        cPbbl(9, 0) = -3.577248131
        cPbbl(9, 1) = 6.0
        '-- Fitting Parameter Values for vapor pressure Eq. on Dew Line-- 
        nPdew = nPbbl
        For i As Integer = 0 To nPdew - 1
            cPdew(i, 0) = cPbbl(i, 0)
            cPdew(i, 1) = cPbbl(i, 1)
        Next
        ' 1+V p/Pc =(T/Tc)**(V a(i)*(a(i+1)-< beta))

        '-- Fitting Parameter Values for Bubble Line Density Eq.-- 
        ' rhoL/rhoc =(1+V a(i)*(1-T/Tc)**(a(i+1)-< beta))
        nDbbl = 10
        cDbbl(0, 0) = 1.91961
        cDbbl(0, 1) = 1.0
        cDbbl(1, 0) = -4.4184904
        cDbbl(1, 1) = 2.0
        cDbbl(2, 0) = 53.302045
        cDbbl(2, 1) = 3.0
        cDbbl(3, 0) = -303.8205
        cDbbl(3, 1) = 4.0
        cDbbl(4, 0) = 1061.9721
        cDbbl(4, 1) = 5.0
        cDbbl(5, 0) = -2322.2704
        cDbbl(5, 1) = 6.0
        cDbbl(6, 0) = 3106.0393
        cDbbl(6, 1) = 7.0
        cDbbl(7, 0) = -2327.8813
        cDbbl(7, 1) = 8.0
        cDbbl(8, 0) = 750.46041
        cDbbl(8, 1) = 9.0
        cDbbl(9, 0) = -136.88634
        cDbbl(9, 1) = 24.0
        '-- Fitting Parameter Values for Dew Line Density Eq.-- 
        ' rhoV/rhoc =(1+V a(i)*((1.0/tau)-1)**(< beta-a(i+1))
        nDdew = 10
        cDdew(0, 0) = 0.94958205
        cDdew(0, 1) = 0.3
        cDdew(1, 0) = 2.3495714
        cDdew(1, 1) = 0.5
        cDdew(2, 0) = -1.3838521
        cDdew(2, 1) = 1.0
        cDdew(3, 0) = 38.039454
        cDdew(3, 1) = 1.5
        cDdew(4, 0) = -163.8373
        cDdew(4, 1) = 2.0
        cDdew(5, 0) = 439.87949
        cDdew(5, 1) = 2.5
        cDdew(6, 0) = -546.30394
        cDdew(6, 1) = 3.0
        cDdew(7, 0) = 679.9276
        cDdew(7, 1) = 4.0
        cDdew(8, 0) = -1241.4437
        cDdew(8, 1) = 5.0
        cDdew(9, 0) = 915.99801
        cDdew(9, 1) = 5.5

        '-- Reducing values for Viscosity Equation --
        'Unified Reducing Values
        TredVis = 304.1282      ' reducing temperature [K]
        ' This value is rounded from Dc (10.6249063), so reduced densities for viscosity differ
        ' from the equation-of-state ones in the seventh digit.
        DredVis = 10.6249       ' reducing density [mol/L]

        '-- Fitting Parameters for Viscosity Equation --
        '< Fitting Parameters for Viscosity : Dilute gas Term>
        'nVis0:Number of terms for fitting values in Viscosity
        'cVis0(i):fitting parameter cVis0(i)
        nVis0 = 5
        cVis0(0) = 0.29532004 * 10 ^ (-4)
        cVis0(1) = 0.14439891E-01
        cVis0(2) = 0.23184551E-02
        cVis0(3) = -0.19190456E-02
        cVis0(4) = 0.34282221E-03
        '<Fitting Parameters for Viscosity : Residual Term>
        'cVisRcp(i) : ln(Y*)=fi(T*)+SUM(k=0 - 5)[cVisRcp(k)*ln(D/Dc)**k]
        cVisRcp(0) = 0.0
        cVisRcp(1) = 0.0
        cVisRcp(2) = 0.0
        cVisRcp(3) = 0.0
        'nVisR(i):Number of terms for fitting values 
        '   in Viscosity
        'cVisR(i,j):fitting parameter cVisR(i,j)
        nVisR = 5
        cVisR(0, 0) = 0.1903636204E-02
        cVisR(0, 1) = 0.0
        cVisR(0, 2) = 1.0
        cVisR(1, 0) = 0.01573817579
        cVisR(1, 1) = 0.0
        cVisR(1, 2) = 2.0
        cVisR(2, 0) = 0.1420403647E-03
        cVisR(2, 1) = -3.0
        cVisR(2, 2) = 6.0
        cVisR(3, 0) = 0.6790073033E-04
        cVisR(3, 1) = 0.0
        cVisR(3, 2) = 8.0
        cVisR(4, 0) = -0.307285324E-04
        cVisR(4, 1) = -1.0
        cVisR(4, 2) = 8.0

        '-- Reducing values for Thermal Conductivity Equation --
        '** Unified Reducing Values **
        TredThC = 304.1282      ' reducing temperature [K]
        DredThC = 10.6249063    ' reducing density [mol/L]

        '-- Fitting Parameters for Thermal Conductivity Equation --
        '< Fitting Parameters for Thermal Conductivity:Dilute gas Term>
        'nThC0:Number of terms for fitting values in Thermal Conductivity
        'cThC0(i):fitting parameter cThC0(i)
        nThC0 = 5
        cThC0(0) = 0.0012205045
        ' Multiplying by 1 leaves these values unchanged.
        cThC0(1) = 0.0029190173 * 1
        cThC0(2) = 0.019160161 * 1
        cThC0(3) = -0.0072605906 * 1
        cThC0(4) = 9.9850878 * 10 ^ (-4)
        '< Fitting Parameters for Thermal Conductivity: Residual Term>
        'nThCR(i):Number of terms for fitting values in thermal 
        ' conductivity
        'cThCR(i,j):fitting parameter cThCR(i,j)
        nThCR = 12
        cThCR(0, 0) = 0.0100128
        cThCR(0, 1) = 0.0
        cThCR(0, 2) = 1.0
        cThCR(1, 0) = 0.00430829
        cThCR(1, 1) = 1.0
        cThCR(1, 2) = 1.0
        cThCR(2, 0) = 0.0560488
        cThCR(2, 1) = 0.0
        cThCR(2, 2) = 2.0
        cThCR(3, 0) = -0.0358563
        cThCR(3, 1) = 1.0
        cThCR(3, 2) = 2.0
        cThCR(4, 0) = -0.081162
        cThCR(4, 1) = 0.0
        cThCR(4, 2) = 3.0
        cThCR(5, 0) = 0.067148
        cThCR(5, 1) = 1.0
        cThCR(5, 2) = 3.0
        cThCR(6, 0) = 0.0624337
        cThCR(6, 1) = 0.0
        cThCR(6, 2) = 4.0
        cThCR(7, 0) = -0.0522855
        cThCR(7, 1) = 1.0
        cThCR(7, 2) = 4.0
        cThCR(8, 0) = -0.0206336
        cThCR(8, 1) = 0.0
        cThCR(8, 2) = 5.0
        cThCR(9, 0) = 0.0174571
        cThCR(9, 1) = 1.0
        cThCR(9, 2) = 5.0
        cThCR(10, 0) = 0.00253248
        cThCR(10, 1) = 0.0
        cThCR(10, 2) = 6.0
        cThCR(11, 0) = -0.00196414
        cThCR(11, 1) = 1.0
        cThCR(11, 2) = 6.0

        '-- Fitting Parameter Values for Critival Enhancement --
        ' Z=Pc*Beta(T)*But(T,D)
        'But=((T/Tc)**2*(Qc/Q)**2*((dZd/dD)t-Zc(D/Dc)/(T/Tc)) 
        'Beta=( Xi(T)/Xi0)**(Gamma/nu)
        ' Q=2.0 +-Q**-1
        'Qc = ThCCqd**-1
        ThCCqd = 2.5 * 1000000000
        ThCCxi0 = 1.5 * 10 ^ (-10)
        ThCCGamma = 0.052
        ThCCR0 = 1.02

        '-- Temperature and Density Range for Equations of States --
        Trnmin = 216.592        ' minimum temperature [K]
        Trnmax = 1100           ' use scaling law[K]
        Prnmax = 800000         ' maximum pressure[kPa] *** Very approximate ***
        ' 1639 / 44.0098 ≈ 37.24 mol/L, converted from kg/m3 the same way as Dredap.
        Drnmax = 1639 / MolW    ' maximum density [mol/L] *** Very approximate ***

    End Sub

End Module
