Partial Module mdlRefData

    ''' <summary>
    ''' Every value here goes into module-level variables, so only one fluid's data is loaded at a
    ''' time. Calling this or another loader overwrites the previous set. Array slots that this
    ''' routine does not assign keep whatever the last loaded fluid left in them.
    ''' </summary>
    Public Sub DR507A()
        sCASNo = "-999"                                                                 ' CAS number
        sName = "R143a/125"                                                             ' Substance name
        sCName = "50/50"                                                                ' Commercial name
        ' TWA and GWP are stored as text, not numbers. Any arithmetic on them needs a conversion
        ' first.
        sTWA = "1000"                                                                   ' TWA
        sGWP = "3990"                                                                   ' Global warming potenial
        ' Stored as a display string and not as a flag. It is kept in the form given here.
        sFlam = "不燃"                                                                  ' Flammable
        ' Set before any density line because Dc, Drnmax, Dred, Dredap, DredThC and DredVis are
        ' all divided by it. Changing it rescales all six.
        MolW = 98.8592                                                                   ' Molar mass [kg/kmol]
        Ttrip = 200.0                                                                   ' Triple-point temperature [K]
        Tb0 = 226.41                                                                   ' Normal boiling point [K]
        Tc = 343.77                                                                     ' Critical temperature [K]
        Pc = 3704.9                                                                    ' Critical pressure [kPa]
        ' 490.8 is divided by MolW to give mol/dm3: 490.8 / 98.8592 = 4.9646. MolW must already be
        ' assigned above, or this and every other "/ MolW" line below divides by the previous
        ' fluid's molar mass, or by zero on first use.
        Dc = 490.8 / MolW                                                                     ' Critical density [mol/dm3]
        Omega = 0.286                                                                     ' Acentric factor
        DipM = 0.0                                                                     ' Dipole moment [debye]
        Trnmax = 650.0                                                                  ' Maximum temperature [K]
        Trnmin = 161.34                                                                  ' Minimum temperature [K]
        ' 100000 kPa is 100 MPa.
        Prnmax = 100000.0                                                                  ' Maximum pressure [kPa]
        ' 1514.0 / 98.8592 = 15.3147 mol/dm3, the upper density limit in the same units as Dc.
        Drnmax = 1514.0 / MolW                                                                  ' Maximum density [mol/dm3]
        ' Tred and Dred are assigned separately from Tc and Dc. Dred uses the same 490.8 / MolW so
        ' it equals Dc, while Tred holds its own figure. Editing the critical constants does not
        ' change these.
        Tred = 343.75                                                                    ' Reducing temperature [K]
        Dred = 490.8 / MolW                                                                    ' Reducing density [mol/dm3]
        ' Gas constant in J/mol-K. Rcp0 below is set to the same figure by its own assignment, not
        ' by copying this one.
        Ri = 8.314472                                                                  ' Gas constant [J/mol-K]
        ' Setting up T-dependent part
        nFr(0) = 5                                                                      ' Number of terms in alpha-r equation
        nFr(1) = 20                                                                     ' Number of terms in alpha-r equation
        ' Zero switches off the third and fourth term groups. Their coefficient tables are not
        ' cleared here, so the count alone keeps them out.
        nFr(2) = 0                                                                      ' Number of terms in alpha-r equation
        nFr(3) = 0                                                                      ' Number of terms in alpha-r equation
        'n,  t,  d
        cFr0(0, 0) = 4.879155915                                                        ' Coeff. for alpha-r equation
        cFr0(0, 1) = 0.64                                                               ' Power of T for alpha-r equation
        cFr0(0, 2) = 1.0                                                                ' Power of Delta for alpha-r equation
        cFr0(1, 0) = -6.505626436                                                        ' Coeff. for alpha-r equation
        cFr0(1, 1) = 0.93                                                               ' Power of T for alpha-r equation
        cFr0(1, 2) = 1.0                                                                ' Power of Delta for alpha-r equation
        cFr0(2, 0) = 0.2944708876                                                        ' Coeff. for alpha-r equation
        cFr0(2, 1) = 0.74                                                               ' Power of T for alpha-r equation
        cFr0(2, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr0(3, 0) = 0.01027359208                                                        ' Coeff. for alpha-r equation
        cFr0(3, 1) = 0.15                                                               ' Power of T for alpha-r equation
        cFr0(3, 2) = 4.0                                                                ' Power of Delta for alpha-r equation
        cFr0(4, 0) = 0.001299212621                                                        ' Coeff. for alpha-r equation
        cFr0(4, 1) = 0.69                                                               ' Power of T for alpha-r equation
        cFr0(4, 2) = 6.0                                                                ' Power of Delta for alpha-r equation

        ' Setting up Delta-dependent part
        'n,  t,  d,  l
        cFr1(0, 0) = 0.7099884429                                                        ' Coeff. for alpha-r equation
        cFr1(0, 1) = 1.7                                                               ' Power of T for alpha-r equation
        cFr1(0, 2) = 1.0                                                                ' Power of Delta for alpha-r equation
        cFr1(0, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(1, 0) = -0.4385066735                                                        ' Coeff. for alpha-r equation
        cFr1(1, 1) = 3.51                                                               ' Power of T for alpha-r equation
        cFr1(1, 2) = 1.0                                                                ' Power of Delta for alpha-r equation
        cFr1(1, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(2, 0) = -0.03221911328                                                        ' Coeff. for alpha-r equation
        cFr1(2, 1) = 7.0                                                               ' Power of T for alpha-r equation
        cFr1(2, 2) = 1.0                                                                ' Power of Delta for alpha-r equation
        cFr1(2, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(3, 0) = 0.5605094999                                                        ' Coeff. for alpha-r equation
        cFr1(3, 1) = 2.33                                                               ' Power of T for alpha-r equation
        cFr1(3, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr1(3, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(4, 0) = -0.2134111816                                                        ' Coeff. for alpha-r equation
        cFr1(4, 1) = 4.39                                                               ' Power of T for alpha-r equation
        cFr1(4, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr1(4, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(5, 0) = 0.2334383137                                                        ' Coeff. for alpha-r equation
        cFr1(5, 1) = 2.76                                                               ' Power of T for alpha-r equation
        cFr1(5, 2) = 3.0                                                                ' Power of Delta for alpha-r equation
        cFr1(5, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(6, 0) = 0.03039546584                                                        ' Coeff. for alpha-r equation
        cFr1(6, 1) = 5.5                                                               ' Power of T for alpha-r equation
        cFr1(6, 2) = 3.0                                                                ' Power of Delta for alpha-r equation
        cFr1(6, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(7, 0) = -0.06597797787                                                        ' Coeff. for alpha-r equation
        cFr1(7, 1) = 1.13                                                               ' Power of T for alpha-r equation
        cFr1(7, 2) = 4.0                                                                ' Power of Delta for alpha-r equation
        cFr1(7, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(8, 0) = -0.0004237200242                                                        ' Coeff. for alpha-r equation
        cFr1(8, 1) = 5.84                                                               ' Power of T for alpha-r equation
        cFr1(8, 2) = 5.0                                                                ' Power of Delta for alpha-r equation
        cFr1(8, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        cFr1(9, 0) = -0.00802298196                                                        ' Coeff. for alpha-r equation
        cFr1(9, 1) = 1.22                                                               ' Power of T for alpha-r equation
        cFr1(9, 2) = 7.0                                                                ' Power of Delta for alpha-r equation
        cFr1(9, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        ' The very small coefficient pairs with Delta power 17. At Delta = 2 the Delta factor is
        ' 131072, so this term's magnitude becomes about 5.1E-04 before the T factor is applied.
        cFr1(10, 0) = -3.925366604E-09                                                        ' Coeff. for alpha-r equation
        cFr1(10, 1) = -1.57                                                               ' Power of T for alpha-r equation
        cFr1(10, 2) = 17.0                                                                ' Power of Delta for alpha-r equation
        cFr1(10, 3) = 1.0                                                                ' Exponent l for alpha-r equation
        ' From this row on, l changes. Rows 0 to 10 use l = 1, rows 11 to 15 use l = 2, rows 16 to
        ' 18 use l = 3 and row 19 uses l = 4. Moving a row means moving all four of its columns
        ' together.
        cFr1(11, 0) = -0.009761746809                                                        ' Coeff. for alpha-r equation
        cFr1(11, 1) = 6.7                                                               ' Power of T for alpha-r equation
        cFr1(11, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr1(11, 3) = 2.0                                                                ' Exponent l for alpha-r equation
        cFr1(12, 0) = -0.06985973109                                                        ' Coeff. for alpha-r equation
        cFr1(12, 1) = 12.1                                                               ' Power of T for alpha-r equation
        cFr1(12, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr1(12, 3) = 2.0                                                                ' Exponent l for alpha-r equation
        cFr1(13, 0) = 0.02187702675                                                        ' Coeff. for alpha-r equation
        cFr1(13, 1) = 8.3                                                               ' Power of T for alpha-r equation
        cFr1(13, 2) = 4.0                                                                ' Power of Delta for alpha-r equation
        cFr1(13, 3) = 2.0                                                                ' Exponent l for alpha-r equation
        cFr1(14, 0) = 0.01492004197                                                        ' Coeff. for alpha-r equation
        cFr1(14, 1) = 11.5                                                               ' Power of T for alpha-r equation
        cFr1(14, 2) = 4.0                                                                ' Power of Delta for alpha-r equation
        cFr1(14, 3) = 2.0                                                                ' Exponent l for alpha-r equation
        cFr1(15, 0) = 0.001987762211                                                        ' Coeff. for alpha-r equation
        cFr1(15, 1) = 6.0                                                               ' Power of T for alpha-r equation
        cFr1(15, 2) = 7.0                                                               ' Power of Delta for alpha-r equation
        cFr1(15, 3) = 2.0                                                               ' Exponent l for alpha-r equation
        cFr1(16, 0) = 0.06640371128                                                        ' Coeff. for alpha-r equation
        cFr1(16, 1) = 13.0                                                               ' Power of T for alpha-r equation
        cFr1(16, 2) = 2.0                                                                ' Power of Delta for alpha-r equation
        cFr1(16, 3) = 3.0                                                               ' Exponent l for alpha-r equation
        cFr1(17, 0) = -0.05070527997                                                        ' Coeff. for alpha-r equation
        cFr1(17, 1) = 17.0                                                               ' Power of T for alpha-r equation
        cFr1(17, 2) = 3.0                                                                ' Power of Delta for alpha-r equation
        cFr1(17, 3) = 3.0                                                               ' Exponent l for alpha-r equation
        cFr1(18, 0) = 0.01721596837                                                        ' Coeff. for alpha-r equation
        cFr1(18, 1) = 15.6                                                               ' Power of T for alpha-r equation
        cFr1(18, 2) = 5.0                                                                ' Power of Delta for alpha-r equation
        cFr1(18, 3) = 3.0                                                               ' Exponent l for alpha-r equation
        ' Delta power 24 paired with a small coefficient: at Delta = 2 the factor is 16777216,
        ' giving about 5.50 before the T factor.
        cFr1(19, 0) = 3.275870078E-07                                                        ' Coeff. for alpha-r equation
        cFr1(19, 1) = 15.0                                                               ' Power of T for alpha-r equation
        cFr1(19, 2) = 24.0                                                               ' Power of Delta for alpha-r equation
        cFr1(19, 3) = 4.0                                                               ' Exponent l for alpha-r equation

        ' Ideal-gas parts
        ' ----------------------------------------------------------------
        Tredcp0 = 1.0                                                                   ' Reducing temp.
        ' Holds the same figure as Ri, so Cp0 built from Cp0/R comes out in J/mol-K.
        Rcp0 = 8.314472                                                                 ' Gas const. used in corr.

        ' Six rows, powers 0 to 5. Taking Cp0/R as the sum of coeff times (T/Tredcp0)^power, T =
        ' 300 K gives 2.2998 + 9.4938 - 2.0321 + 0.9787 - 0.6287 + 0.1300 = 10.2415. That is about
        ' 85.15 J/mol-K with Rcp0.
        nCp0 = 6                                                                        ' Number of terms in Cp0/R
        cCp0(0, 0) = 2.2997858                                                          ' Coeff. for Cp0/R
        cCp0(0, 1) = 0.0                                                                ' Power of T in Cp0/R
        ' The third column of every cCp0 row is set to zero rather than left alone, so nothing
        ' from a previous fluid remains in it.
        cCp0(0, 2) = 0.0                                                                ' Not used here
        cCp0(1, 0) = 0.031646083                                                        ' Coeff. for Cp0/R
        cCp0(1, 1) = 1.0                                                                ' Power of T in Cp0/R
        cCp0(1, 2) = 0.0                                                                ' Not used here
        cCp0(2, 0) = -2.2578925E-05                                                           ' Coeff. for Cp0/R
        cCp0(2, 1) = 2.0                                                                ' Power of T in Cp0/R
        cCp0(2, 2) = 0.0                                                                ' Not used here
        cCp0(3, 0) = 3.6249029E-08                                                          ' Coeff. for Cp0/R
        cCp0(3, 1) = 3.0                                                                ' Power of T in Cp0/R
        cCp0(3, 2) = 0.0                                                                ' Not used here
        cCp0(4, 0) = -7.762036E-11                                                              ' Coeff. for Cp0/R
        cCp0(4, 1) = 4.0                                                                ' Power of T in Cp0/R
        cCp0(4, 2) = 0.0                                                                ' Not used here
        cCp0(5, 0) = 5.347794E-14                                                                ' Coeff. for Cp0/R
        cCp0(5, 1) = 5.0                                                                ' Power of T in Cp0/R
        cCp0(5, 2) = 0.0                                                                ' Not used here

        ' Ideal-gas parts - BWR
        ' ----------------------------------------------------------------
        cF0(0, 0) = -999.0                                                         ' Not used here
        cF0(1, 0) = -999.0                                                         ' Not used here

        ' Parametrized antoine vapor-pressure equation
        ' ----------------------------------------------------------------
        Predap = 3704.9356                                                                   ' Reducing pressure
        Tredap = 343.77                                                                   ' Reducing temperature
        Dredap = 490.8 / MolW                                                                   ' Reducing density

        ' Vapor pressure information
        ' ----------------------------------------------------------------
        nPbbl = 10                                                                       ' Number of terms in vapor pressure eq
        cPbbl(0, 0) = 0.0015563335                                                           ' Coeff. for polynominal power
        cPbbl(0, 1) = 0.25                                                                  ' Coeff. for polynominal power
        cPbbl(1, 0) = -0.001594393                                                           ' Coeff. for polynominal power
        cPbbl(1, 1) = 0.5                                                                  ' Coeff. for polynominal power
        cPbbl(2, 0) = -7.5769909                                                                  ' Coeff. for polynominal power
        cPbbl(2, 1) = 1.0                                                                  ' Coeff. for polynominal power
        cPbbl(3, 0) = 2.8571788                                                                  ' Coeff. for polynominal power
        cPbbl(3, 1) = 1.5                                                                  ' Coeff. for polynominal power
        cPbbl(4, 0) = -3.3475883                                                                  ' Coeff. for polynominal power
        cPbbl(4, 1) = 2.0                                                                  ' Coeff. for polynominal power
        cPbbl(5, 0) = 3.9693773                                                                  ' Coeff. for polynominal power
        cPbbl(5, 1) = 3.0                                                                  ' Coeff. for polynominal power
        cPbbl(6, 0) = -12.191312                                                                  ' Coeff. for polynominal power
        cPbbl(6, 1) = 4.0                                                                  ' Coeff. for polynominal power
        cPbbl(7, 0) = 12.327417                                                                  ' Coeff. for polynominal power
        cPbbl(7, 1) = 5.0                                                                  ' Coeff. for polynominal power
        cPbbl(8, 0) = -8.3094164                                                                  ' Coeff. for polynominal power
        cPbbl(8, 1) = 6.0                                                                  ' Coeff. for polynominal power
        cPbbl(9, 0) = -632753.65                                                                  ' Coeff. for polynominal power
        cPbbl(9, 1) = 34.0                                                                  ' Coeff. for polynominal power

        ' cPdew is fitted independently of cPbbl and does not share its powers: rows 7 and 8 here
        ' use 6.0 and 6.5, and the last uses 35. The two tables cannot be edited row-for-row in
        ' step.
        nPdew = 10                                                                          ' Number of terms in vapor pressure eq
        cPdew(0, 0) = 0.0020829831                                                              ' Coeff. for polynominal power
        cPdew(0, 1) = 0.25                                                                  ' Coeff. for polynominal power
        cPdew(1, 0) = -0.01187856                                                              ' Coeff. for polynominal power
        cPdew(1, 1) = 0.5                                                                  ' Coeff. for polynominal power
        cPdew(2, 0) = -7.5131102                                                                  ' Coeff. for polynominal power
        cPdew(2, 1) = 1.0                                                                  ' Coeff. for polynominal power
        cPdew(3, 0) = 2.5685243                                                                  ' Coeff. for polynominal power
        cPdew(3, 1) = 1.5                                                                  ' Coeff. for polynominal power
        cPdew(4, 0) = -2.7277911                                                                  ' Coeff. for polynominal power
        cPdew(4, 1) = 2.0                                                                  ' Coeff. for polynominal power
        cPdew(5, 0) = 2.2514886                                                                  ' Coeff. for polynominal power
        cPdew(5, 1) = 3.0                                                                  ' Coeff. for polynominal power
        cPdew(6, 0) = -6.7984105                                                                  ' Coeff. for polynominal power
        cPdew(6, 1) = 4.0                                                                  ' Coeff. for polynominal power
        cPdew(7, 0) = 13.887066                                                                  ' Coeff. for polynominal power
        cPdew(7, 1) = 6.0                                                                  ' Coeff. for polynominal power
        cPdew(8, 0) = -14.868206                                                                  ' Coeff. for polynominal power
        cPdew(8, 1) = 6.5                                                                  ' Coeff. for polynominal power
        cPdew(9, 0) = -1198112.3                                                                  ' Coeff. for polynominal power
        cPdew(9, 1) = 35.0                                                                  ' Coeff. for polynominal power
        ' Saturated liquid densities
        nDbbl = 10                                                                       ' Number of terms in sat. liquid density eq.
        cDbbl(0, 0) = -1.2230621                                                           ' Coeff. for polynominal power
        cDbbl(0, 1) = 0.6                                                                  ' Coeff. for polynominal power
        cDbbl(1, 0) = 6.007142                                                           ' Coeff. for polynominal power
        cDbbl(1, 1) = 1.0                                                                  ' Coeff. for polynominal power
        cDbbl(2, 0) = -17.095506                                                           ' Coeff. for polynominal power
        cDbbl(2, 1) = 2.0                                                                  ' Coeff. for polynominal power
        cDbbl(3, 0) = 65.967689                                                           ' Coeff. for polynominal power
        cDbbl(3, 1) = 3.0                                                                  ' Coeff. for polynominal power
        cDbbl(4, 0) = -163.53183                                                           ' Coeff. for polynominal power
        cDbbl(4, 1) = 4.0                                                                  ' Coeff. for polynominal power
        cDbbl(5, 0) = 272.63211                                                           ' Coeff. for polynominal power
        cDbbl(5, 1) = 5.0                                                                  ' Coeff. for polynominal power
        cDbbl(6, 0) = -296.53218                                                           ' Coeff. for polynominal power
        cDbbl(6, 1) = 6.0                                                                  ' Coeff. for polynominal power
        cDbbl(7, 0) = 189.72484                                                           ' Coeff. for polynominal power
        cDbbl(7, 1) = 7.0                                                                  ' Coeff. for polynominal power
        cDbbl(8, 0) = -53.378715                                                           ' Coeff. for polynominal power
        cDbbl(8, 1) = 8.0                                                                  ' Coeff. for polynominal power
        cDbbl(9, 0) = 5.4471944                                                           ' Coeff. for polynominal power
        cDbbl(9, 1) = 25.0                                                                  ' Coeff. for polynominal power
        ' Saturated vapor densities
        nDdew = 10                                                                          ' Number of terms in sat. vapor density eq.
        cDdew(0, 0) = 501.79948                                                                ' Coeff. for polynominal power
        cDdew(0, 1) = 0.8                                                                  ' Coeff. for polynominal power
        cDdew(1, 0) = -1559.7591                                                                ' Coeff. for polynominal power
        cDdew(1, 1) = 0.9                                                                  ' Coeff. for polynominal power
        cDdew(2, 0) = 1317.3375                                                                ' Coeff. for polynominal power
        cDdew(2, 1) = 1.0                                                                  ' Coeff. for polynominal power
        cDdew(3, 0) = -638.19377                                                                ' Coeff. for polynominal power
        cDdew(3, 1) = 1.5                                                                  ' Coeff. for polynominal power
        cDdew(4, 0) = 1000.8419                                                                ' Coeff. for polynominal power
        cDdew(4, 1) = 2.0                                                                  ' Coeff. for polynominal power
        cDdew(5, 0) = -1242.4882                                                                ' Coeff. for polynominal power
        cDdew(5, 1) = 2.5                                                                  ' Coeff. for polynominal power
        cDdew(6, 0) = 865.97823                                                                ' Coeff. for polynominal power
        cDdew(6, 1) = 3.0                                                                  ' Coeff. for polynominal power
        cDdew(7, 0) = -349.38916                                                                ' Coeff. for polynominal power
        cDdew(7, 1) = 4.0                                                                  ' Coeff. for polynominal power
        cDdew(8, 0) = 176.47935                                                                ' Coeff. for polynominal power
        cDdew(8, 1) = 5.0                                                                  ' Coeff. for polynominal power
        cDdew(9, 0) = 173.02921                                                                ' Coeff. for polynominal power
        cDdew(9, 1) = 13.0                                                                  ' Coeff. for polynominal power
        ' Other props from vapor pressure eq
        nXQ = 0                                                                          ' Not used here
        nHsl = 0                                                                          ' Not used here
        nHsv = 0                                                                          ' Not used here
        nSsl = 0                                                                          ' Not used here
        nSsv = 0                                                                          ' Not used here
        nDsl = 0                                                                          ' Not used here
        nDsv = 0                                                                          ' Not used here
        nCpsl = 0                                                                          ' Not used here
        nCpsv = 0                                                                          ' Not used here

        ' Thermal conductivity
        TredThC = 343.77                                                                 ' Reduction temperature
        ' Same reducing density as Dc and Dred, but held in its own variable. Changing one does
        ' not change the others.
        DredThC = 490.8 / MolW                                                                 ' Reduction density
        ' Five entries, 0 to 4, in a one-dimensional table with no power column. Their position in
        ' the array is the only thing that tells them apart.
        nThC0 = 5                                                                      ' Number of terms in adc term
        cThC0(0) = -0.00057124508                                                       ' Coeff.
        cThC0(1) = 0.0026955811                                                       ' Coeff.
        cThC0(2) = 0.020647843                                                       ' Coeff.
        cThC0(3) = -0.0047476768                                                       ' Coeff.
        cThC0(4) = 0.00058378108                                                       ' Coeff.
        ' Ten rows arranged in pairs: for each D power 1 to 5 there is one row with T power 0 and
        ' one with T power 1. Adding a term means adding a row and raising nThCR.
        nThCR = 10                                                                         ' Number of terms
        cThCR(0, 0) = -0.014386417                                                           ' Coeff. for polynominal power
        cThCR(0, 1) = 0.0                                                                  ' Power of T part
        cThCR(0, 2) = 1.0                                                                  ' Power of D part
        cThCR(1, 0) = 0.024328839                                                           ' Coeff. for polynominal power
        cThCR(1, 1) = 1.0                                                                  ' Power of T part
        cThCR(1, 2) = 1.0                                                                  ' Power of D part
        cThCR(2, 0) = 0.0817471                                                           ' Coeff. for polynominal power
        cThCR(2, 1) = 0.0                                                                  ' Power of T part
        cThCR(2, 2) = 2.0                                                                  ' Power of D part
        cThCR(3, 0) = -0.075423273                                                           ' Coeff. for polynominal power
        cThCR(3, 1) = 1.0                                                                  ' Power of T part
        cThCR(3, 2) = 2.0                                                                  ' Power of D part
        cThCR(4, 0) = -0.064573762                                                           ' Coeff. for polynominal power
        cThCR(4, 1) = 0.0                                                                  ' Power of T part
        cThCR(4, 2) = 3.0                                                                  ' Power of D part
        cThCR(5, 0) = 0.063366017                                                           ' Coeff. for polynominal power
        cThCR(5, 1) = 1.0                                                                  ' Power of T part
        cThCR(5, 2) = 3.0                                                                  ' Power of D part
        cThCR(6, 0) = 0.02192904                                                           ' Coeff. for polynominal power
        cThCR(6, 1) = 0.0                                                                  ' Power of T part
        cThCR(6, 2) = 4.0                                                                  ' Power of D part
        cThCR(7, 0) = -0.022363763                                                           ' Coeff. for polynominal power
        cThCR(7, 1) = 1.0                                                                  ' Power of T part
        cThCR(7, 2) = 4.0                                                                  ' Power of D part
        cThCR(8, 0) = -0.002682522                                                           ' Coeff. for polynominal power
        cThCR(8, 1) = 0.0                                                                  ' Power of T part
        cThCR(8, 2) = 5.0                                                                  ' Power of D part
        cThCR(9, 0) = 0.0031611333                                                           ' Coeff. for polynominal power
        cThCR(9, 1) = 1.0                                                                  ' Power of T part
        cThCR(9, 2) = 5.0                                                                  ' Power of D part

        ' Evaluates to 2.0E+09. Next to ThCCxi0 below, the product ThCCqd times ThCCxi0 is 2.0E+09
        ' x 0.194E-09 = 0.388.
        ThCCqd = 0.2 / 0.1E-09                                                           ' Asy amplitude [qd]
        ' 0.194E-09 m is 0.194 nm.
        ThCCxi0 = 0.194E-09                                                           ' Critical parameter [m]
        ThCCGamma = 0.0496                                                            ' Critical exponent
        ThCCR0 = 1.03                                                                    ' Universal amplitude

        ' Viscosity
        TredVis = 343.77                                                                 ' Reduction temperature
        DredVis = 490.8 / MolW                                                                 ' Reduction density
        nVis0 = 5                                                                      ' Number of terms
        cVis0(0) = 0.00016736276                                                       ' Coeff.
        cVis0(1) = 0.011565503                                                       ' Coeff.
        cVis0(2) = 0.0054270038                                                       ' Coeff.
        cVis0(3) = -0.0043805531                                                       ' Coeff.
        cVis0(4) = 0.00094863465                                                       ' Coeff.
        ' Evaluates to 0.001860254.
        cVisRcp(0) = 1.860254 / 1000.0                                                     ' Coeff.
        cVisRcp(1) = 3.191                                                                   ' Coeff.
        ' Slots 2 and 3 are written as zero explicitly, so an earlier fluid's values in them do
        ' not carry over.
        cVisRcp(2) = 0.0                                                                   ' Coeff.
        cVisRcp(3) = 0.0                                                                   ' Coeff.
        ' Fifteen rows arranged as D powers 1 to 5, each with T powers 0, -1 and -2 in that order.
        ' The count must stay 15 unless rows are added or removed.
        nVisR = 15                                                                         ' Number of terms in residual
        cVisR(0, 0) = -0.00302201757944                                                           ' Coeff.
        cVisR(0, 1) = 0.0                                                                   ' Power of T part
        cVisR(0, 2) = 1.0                                                                   ' Power of D part
        cVisR(1, 0) = 0.00694096343295                                                           ' Coeff.
        cVisR(1, 1) = -1.0                                                                   ' Power of T part
        cVisR(1, 2) = 1.0                                                                   ' Power of D part
        cVisR(2, 0) = 0.00291672484461                                                           ' Coeff.
        cVisR(2, 1) = -2.0                                                                   ' Power of T part
        cVisR(2, 2) = 1.0                                                                   ' Power of D part
        cVisR(3, 0) = -0.0162251064344                                                           ' Coeff.
        cVisR(3, 1) = 0.0                                                                   ' Power of T part
        cVisR(3, 2) = 2.0                                                                   ' Power of D part
        cVisR(4, 0) = 0.183707595253                                                           ' Coeff.
        cVisR(4, 1) = -1.0                                                                   ' Power of T part
        cVisR(4, 2) = 2.0                                                                   ' Power of D part
        cVisR(5, 0) = -0.164044682383                                                           ' Coeff.
        cVisR(5, 1) = -2.0                                                                   ' Power of T part
        cVisR(5, 2) = 2.0                                                                   ' Power of D part
        cVisR(6, 0) = 0.00153743518983                                                           ' Coeff.
        cVisR(6, 1) = 0.0                                                                   ' Power of T part
        cVisR(6, 2) = 3.0                                                                   ' Power of D part
        cVisR(7, 0) = -0.199865836978                                                           ' Coeff.
        cVisR(7, 1) = -1.0                                                                   ' Power of T part
        cVisR(7, 2) = 3.0                                                                   ' Power of D part
        cVisR(8, 0) = 0.220405848705                                                           ' Coeff.
        cVisR(8, 1) = -2.0                                                                   ' Power of T part
        cVisR(8, 2) = 3.0                                                                   ' Power of D part
        cVisR(9, 0) = 0.0216012479662                                                           ' Coeff.
        cVisR(9, 1) = 0.0                                                                   ' Power of T part
        cVisR(9, 2) = 4.0                                                                   ' Power of D part
        cVisR(10, 0) = 0.0602198543884                                                           ' Coeff.
        cVisR(10, 1) = -1.0                                                                   ' Power of T part
        cVisR(10, 2) = 4.0                                                                   ' Power of D part
        cVisR(11, 0) = -0.09686222022                                                           ' Coeff.
        cVisR(11, 1) = -2.0                                                                   ' Power of T part
        cVisR(11, 2) = 4.0                                                                   ' Power of D part
        cVisR(12, 0) = -0.00712580210149                                                           ' Coeff.
        cVisR(12, 1) = 0.0                                                                   ' Power of T part
        cVisR(12, 2) = 5.0                                                                   ' Power of D part
        cVisR(13, 0) = -0.00221944179517                                                           ' Coeff.
        cVisR(13, 1) = -1.0                                                                   ' Power of T part
        cVisR(13, 2) = 5.0                                                                   ' Power of D part
        cVisR(14, 0) = 0.0133523230708                                                           ' Coeff.
        cVisR(14, 1) = -2.0                                                                   ' Power of T part
        cVisR(14, 2) = 5.0                                                                   ' Power of D part
    End Sub

End Module
