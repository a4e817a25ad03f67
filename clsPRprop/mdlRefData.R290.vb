Partial Module mdlRefData

    ''' <summary>
    ''' Loads the propane data into the shared module fields and overwrites whatever fluid was
    ''' loaded before. Each term count set here must equal the number of coefficient rows filled for
    ''' that table, or sums will read unset or stale rows.
    ''' </summary>
    Sub DR290()

        'Propane is used as the primary reference fluid for reference EOS models.

        'CAS Registry Number
        sCASNo = "74-98-6"
        '
        sName = "propane"
        sCName = "CH3CH2CH3"
        sTWA = "1000"
        sGWP = " "
        sFlam = "2.1-9.5"
        '
        'Molecular weight [g/mol]
        MolW = 44.09562
        'Temperature [K] at the triple point
        Ttrip = 85.525
        'Normal boiling point [K]
        Tb0 = 231.036
        'Critical Temperature [K]
        Tc = 369.89
        'Critical Pressure [kPa]
        Pc = 4251.2
        'Critical Density [mol/l]
        Dc = 5# 'mol/dm3 
        'Acentric Factor
        Omega = 0.1521
        'Dipole Moment [Debye]
        DipM = 0.084
        '
        'Parameters for equation of state in Helmholtz form
        'Gas constant [kJ/mol*K]
        Ri = 8.314472
        '
        'Reduction parameters
        Tred = 369.89
        ' Set equal to Dc and Tred set equal to Tc, so the reduced variables equal 1 at the
        ' critical point.
        Dred = 5# 'mol/l
        '
        'Number of terms in each residual form
        nFr(0) = 5
        ' Equals the six cFr1 rows below, indices 0 to 5.
        nFr(1) = 6
        ' Equals the seven cFr2 rows below, indices 0 to 6.
        nFr(2) = 7
        ' No terms are loaded for this form, so no rows are filled for it here.
        nFr(3) = 0
        '
        'ni
        cFr0(0, 0) = 0.042910051
        cFr0(1, 0) = 1.7313671
        cFr0(2, 0) = -2.4516524
        cFr0(3, 0) = 0.34157466
        cFr0(4, 0) = -0.46047898
        '
        'ti
        cFr0(0, 1) = 1
        cFr0(1, 1) = 0.33
        cFr0(2, 1) = 0.8
        cFr0(3, 1) = 0.43
        cFr0(4, 1) = 0.9
        '
        'di
        cFr0(0, 2) = 4
        cFr0(1, 2) = 1
        cFr0(2, 2) = 1
        cFr0(3, 2) = 2
        cFr0(4, 2) = 2
        '
        '*******************************************************************************
        'Residual part of the equation of state in tau and delta
        '*******************************************************************************
        '
        'ni
        cFr1(0, 0) = -0.66847295
        cFr1(1, 0) = 0.20889705
        cFr1(2, 0) = 0.19421381
        cFr1(3, 0) = -0.22917851
        cFr1(4, 0) = -0.60405866
        cFr1(5, 0) = 0.066680654
        '
        'ti
        cFr1(0, 1) = 2.46
        cFr1(1, 1) = 2.09
        cFr1(2, 1) = 0.88
        cFr1(3, 1) = 1.09
        cFr1(4, 1) = 3.25
        cFr1(5, 1) = 4.62
        '
        'di
        cFr1(0, 2) = 1
        cFr1(1, 2) = 3
        cFr1(2, 2) = 6
        cFr1(3, 2) = 6
        cFr1(4, 2) = 2
        cFr1(5, 2) = 3
        '
        'li
        cFr1(0, 3) = 1
        cFr1(1, 3) = 1
        cFr1(2, 3) = 1
        cFr1(3, 3) = 1
        cFr1(4, 3) = 2
        cFr1(5, 3) = 2


        '**************************************************************************
        'The second residual form
        '
        'ni
        cFr2(0, 0) = 0.017534618
        cFr2(1, 0) = 0.33874242
        cFr2(2, 0) = 0.22228777
        cFr2(3, 0) = -0.23219062
        cFr2(4, 0) = -0.09220694
        cFr2(5, 0) = -0.47575718
        cFr2(6, 0) = -0.017486824

        '
        'ti
        cFr2(0, 1) = 0.76
        cFr2(1, 1) = 2.5
        cFr2(2, 1) = 2.75
        cFr2(3, 1) = 3.05
        cFr2(4, 1) = 2.55
        cFr2(5, 1) = 8.4
        cFr2(6, 1) = 6.75

        '
        'di
        cFr2(0, 2) = 1
        cFr2(1, 2) = 1
        cFr2(2, 2) = 1
        cFr2(3, 2) = 2
        cFr2(4, 2) = 2
        cFr2(5, 2) = 4
        cFr2(6, 2) = 1
        '
        cFr2(0, 3) = 2
        cFr2(1, 3) = 2
        cFr2(2, 3) = 2
        cFr2(3, 3) = 2
        cFr2(4, 3) = 2
        cFr2(5, 3) = 2
        cFr2(6, 3) = 2
        '
        cFr2(0, 4) = 0.963
        cFr2(1, 4) = 1.977
        cFr2(2, 4) = 1.917
        cFr2(3, 4) = 2.307
        cFr2(4, 4) = 2.546
        cFr2(5, 4) = 3.28
        cFr2(6, 4) = 14.6
        '
        cFr2(0, 5) = 2
        cFr2(1, 5) = 2
        cFr2(2, 5) = 2
        cFr2(3, 5) = 2
        cFr2(4, 5) = 2
        cFr2(5, 5) = 2
        cFr2(6, 5) = 2
        '
        cFr2(0, 6) = 2.33
        cFr2(1, 6) = 3.47
        cFr2(2, 6) = 3.15
        cFr2(3, 6) = 3.19
        cFr2(4, 6) = 0.92
        cFr2(5, 6) = 18.8
        cFr2(6, 6) = 547.8

        'beta_i
        cFr2(0, 7) = 0.684
        cFr2(1, 7) = 0.829
        cFr2(2, 7) = 1.419
        cFr2(3, 7) = 0.817
        cFr2(4, 7) = 1.5
        cFr2(5, 7) = 1.426
        cFr2(6, 7) = 1.093
        ' gamma_i
        cFr2(0, 8) = 1.283
        cFr2(1, 8) = 0.6936
        cFr2(2, 8) = 0.788
        cFr2(3, 8) = 0.473
        cFr2(4, 8) = 0.8577
        cFr2(5, 8) = 0.271
        cFr2(6, 8) = 0.948

        '*****************************************************
        'Data for ideal gas heat capacity
        '*****************************************************

        'Reduction parameters for ideal gas heat capacity
        Tredcp0 = 1
        ' Same value as Ri above. Tredcp0 = 1 means temperatures in this fit are used without
        ' scaling.
        Rcp0 = 8.314472   'kJ/(mol*K)
        '
        'Number of terms for ideal gas heat capacity
        nCp0 = 5
        '
        'Coeff A_i 
        cCp0(0, 0) = 4
        cCp0(1, 0) = 3.043
        cCp0(2, 0) = 5.874
        cCp0(3, 0) = 9.337
        cCp0(4, 0) = 7.922
        'exponent t_i
        cCp0(0, 1) = 0
        cCp0(1, 1) = 0
        cCp0(2, 1) = 0
        cCp0(3, 1) = 0
        cCp0(4, 1) = 0
        'constant theta_i in Cp0 term
        cCp0(0, 2) = 0
        cCp0(1, 2) = 393
        cCp0(2, 2) = 1237
        cCp0(3, 2) = 1984
        cCp0(4, 2) = 4351
        '
        cF0(0, 0) = -999
        cF0(1, 0) = -999

        '
        'Constants for vapor pressure equation
        '
        'Reducing parameters for vapor pressure
        Predap = 4251.1653
        ' This stays a separate value from Tc (369.89), so changing one does not change the other.
        Tredap = 369.89001 'K
        ' MolW must already be set above. 220.47813 / 44.09562 gives about 5.0000 mol/L, which
        ' matches Dc.
        Dredap = 220.47813 / MolW   'mol/L
        '
        'number of terms in vapor pressure equation
        nPbbl = 10

        'coefficients and exponents for bubble line - vapor pressure equation
        'equation form       
        ' lnPR=SUM{N_i*Theta^t_i}           
        'Theta=1-T/Tred                    

        'coefficients Ni
        cPbbl(0, 0) = 0.000093062677
        ' Also used for the dew line through the copy below.
        cPbbl(1, 0) = -6.826477
        cPbbl(2, 0) = 0.29703153
        cPbbl(3, 0) = 1.2338491
        cPbbl(4, 0) = -0.36264367
        cPbbl(5, 0) = -1.7498478
        cPbbl(6, 0) = 0.5419408
        cPbbl(7, 0) = -184.04076
        cPbbl(8, 0) = 270.82778
        cPbbl(9, 0) = -89.188173
        'exponent ti
        cPbbl(0, 1) = 0.25
        cPbbl(1, 1) = 1
        cPbbl(2, 1) = 1.25
        cPbbl(3, 1) = 1.5
        cPbbl(4, 1) = 2
        cPbbl(5, 1) = 3
        cPbbl(6, 1) = 4
        cPbbl(7, 1) = 7.5
        cPbbl(8, 1) = 7.75
        cPbbl(9, 1) = 8.25
        '
        'dew line terms are the same as the bubble line terms
        '
        nPdew = nPbbl  '10
        ' The dew table copies the bubble table row by row, so nPdew and the bubble rows must be
        ' set before this loop. A later change to nPbbl or cPbbl carries over only if it comes
        ' before the copy.
        For l As Integer = 0 To nPdew - 1 'evaluates from 0 to n-1
            cPdew(l, 0) = cPbbl(l, 0)
            cPdew(l, 1) = cPbbl(l, 1)

        Next


        'Constants for saturated-liquid and saturated-vapor density equations
        'Saturated-liquid density equation
        'equation form:
        ' D_L=SUM{N_i*Theta^t_i}               

        'Number of terms in saturated-liquid density equation
        nDbbl = 10
        'coefficients Ni
        cDbbl(0, 0) = -0.7038199886
        cDbbl(1, 0) = 18.40520052
        cDbbl(2, 0) = -42.87023696
        cDbbl(3, 0) = 110.3292831
        cDbbl(4, 0) = -264.9202882
        cDbbl(5, 0) = 440.4093555
        cDbbl(6, 0) = -568.0817776
        cDbbl(7, 0) = 314.5733813
        cDbbl(8, 0) = -6.25926438
        cDbbl(9, 0) = 1.912578959
        'exponent ti
        cDbbl(0, 1) = 1
        cDbbl(1, 1) = 1.5
        cDbbl(2, 1) = 2
        cDbbl(3, 1) = 3
        cDbbl(4, 1) = 4
        cDbbl(5, 1) = 5
        cDbbl(6, 1) = 6
        cDbbl(7, 1) = 6.5
        cDbbl(8, 1) = 11.5
        cDbbl(9, 1) = 15

        'Number of terms in saturated-vapor density equation
        nDdew = 10
        '*********************************************************************
        'equation form
        ' D_V=SUM{N_i*Theta^t_i}           
        'coefficients Ni
        cDdew(0, 0) = 2.0095636
        cDdew(1, 0) = 11.168668
        cDdew(2, 0) = -14.269426
        cDdew(3, 0) = 60.515238
        cDdew(4, 0) = -165.61308
        cDdew(5, 0) = 256.75862
        cDdew(6, 0) = -160.35534
        cDdew(7, 0) = 63.395052
        cDdew(8, 0) = 59.84422
        cDdew(9, 0) = 135.07309
        'ti
        cDdew(0, 1) = 0.35
        cDdew(1, 1) = 1
        cDdew(2, 1) = 1.25
        cDdew(3, 1) = 2
        cDdew(4, 1) = 2.5
        cDdew(5, 1) = 3
        cDdew(6, 1) = 3.5
        cDdew(7, 1) = 5
        cDdew(8, 1) = 11
        cDdew(9, 1) = 21

        '*******************************************
        'VISCOSITY
        '*******************************************

        'Reducing parameters for viscosity correlation
        TredVis = 369.825
        ' The viscosity reducing temperature (369.825) is not the same as Tc or Tred. Each
        ' correlation keeps its own reducing values.
        DredVis = 5# 'mol/L

        'Zero density viscosity terms
        nVis0 = 5
        ' Equals the five cVis0 entries, indices 0 to 4.
        cVis0(0) = 0.00080179713
        cVis0(1) = 0.0069156547
        cVis0(2) = 0.0050939247
        cVis0(3) = -0.0035482897
        cVis0(4) = 0.00077167446
        cVisRcp(0) = 1.614691652
        cVisRcp(1) = 2.500539389
        cVisRcp(2) = 2.1517543
        cVisRcp(3) = 0

        'Residual viscosity terms
        nVisR = 15
        ' Equals the 15 rows filled below. The exponent and density columns must stay row-aligned
        ' with these coefficients.
        cVisR(0, 0) = 0.00954691924115
        cVisR(1, 0) = -0.00783929757694
        cVisR(2, 0) = -0.0000915682812868
        cVisR(3, 0) = 0.0490994972432
        cVisR(4, 0) = -0.195929698102
        cVisR(5, 0) = 0.0885026921455
        cVisR(6, 0) = -0.117251347066
        cVisR(7, 0) = 0.218209708015
        cVisR(8, 0) = -0.128929554554
        cVisR(9, 0) = 0.0632658846081
        cVisR(10, 0) = -0.134950723942
        cVisR(11, 0) = 0.0768857234658
        cVisR(12, 0) = -0.0101340935168
        cVisR(13, 0) = 0.0217654160431
        cVisR(14, 0) = -0.0144654736418
        '
        cVisR(0, 1) = -1
        cVisR(1, 1) = -2
        cVisR(2, 1) = -5
        cVisR(3, 1) = 0
        cVisR(4, 1) = -1
        cVisR(5, 1) = -2
        cVisR(6, 1) = 0
        cVisR(7, 1) = -1
        cVisR(8, 1) = -2
        cVisR(9, 1) = 0
        cVisR(10, 1) = -1
        cVisR(11, 1) = -2
        cVisR(12, 1) = 0
        cVisR(13, 1) = -1
        cVisR(14, 1) = -2
        '
        cVisR(0, 2) = 1
        cVisR(1, 2) = 1
        cVisR(2, 2) = 1
        cVisR(3, 2) = 2
        cVisR(4, 2) = 2
        cVisR(5, 2) = 2
        cVisR(6, 2) = 3
        cVisR(7, 2) = 3
        cVisR(8, 2) = 3
        cVisR(9, 2) = 4
        cVisR(10, 2) = 4
        cVisR(11, 2) = 4
        cVisR(12, 2) = 5
        cVisR(13, 2) = 5
        cVisR(14, 2) = 5


        '*******************************************
        'THERMAL CONDUCTIVITY
        '*******************************************

        'Reduction parameters for dilute gas and residual terms 
        TredThC = 369.82
        ' The conductivity reducing temperature (369.82) also differs from Tc, Tred and TredVis.
        DredThC = 5#      'mol/L
        'Reducing parameter for the contribution of the critical enhancement [kPa]
        PredThC = 4251.2

        'Dilute gas 
        nThC0 = 3
        'equation form
        ' lambda0=SUM{N_i*(T/Tred)^t_i}    
        cThC0(0) = -0.00124778
        cThC0(1) = 0.00816371
        cThC0(2) = 0.0199374


        'Residual term
        nThCR = 10
        ' ni
        cThCR(0, 0) = -0.03695
        cThCR(1, 0) = 0.0482798
        cThCR(2, 0) = 0.148658
        cThCR(3, 0) = -0.135636
        cThCR(4, 0) = -0.119986
        cThCR(5, 0) = 0.117588
        cThCR(6, 0) = 0.0412431
        cThCR(7, 0) = -0.0436911
        cThCR(8, 0) = -0.00486905
        cThCR(9, 0) = 0.00616079
        ' ti
        cThCR(0, 1) = 0
        cThCR(1, 1) = 1
        cThCR(2, 1) = 0
        cThCR(3, 1) = 1
        cThCR(4, 1) = 0
        cThCR(5, 1) = 1
        cThCR(6, 1) = 0
        cThCR(7, 1) = 1
        cThCR(8, 1) = 0
        cThCR(9, 1) = 1
        ' di
        cThCR(0, 2) = 1
        cThCR(1, 2) = 1
        cThCR(2, 2) = 2
        cThCR(3, 2) = 2
        cThCR(4, 2) = 3
        cThCR(5, 2) = 3
        cThCR(6, 2) = 4
        cThCR(7, 2) = 4
        cThCR(8, 2) = 5
        cThCR(9, 2) = 5

        'THERMAL CONDUCTIVITY  Critical enhancement
        ThCCqd = 1395410000.0   'qd_inverse
        ThCCxi0 = 0.000000000194
        ThCCGamma = 0.0496
        ThCCR0 = 1.03


        '*******************************************
        'Limits of equation - generally nominal
        '*******************************************
        Trnmin = 150.0#        'Minimum temperature
        ' Trnmin (150 K) is well above the triple point, so the nominal range does not reach down
        ' to Ttrip.
        Trnmax = 623#          'Maximum temperature
        Prnmax = 103000.0#     'Maximum pressure
        ' MolW must already be set above. 767.71 / 44.09562 gives about 17.41 mol/L.
        Drnmax = 767.71 / MolW  'Maximum density


    End Sub

End Module
