Module mdlHelfun

    ''' <summary>
    ''' The sum covers four term families, each with its own table: cFr0 polynomial terms, cFr1
    ''' terms with exp(-Del^l), cFr2 terms with exponentials in shifted Del and Tau, and cFr3 terms
    ''' built as a power of BUFFER2 times Del times BUFFER3. nFr(k) holds the row count of each
    ''' family; a count of 0 skips that family.
    ''' </summary>
    Function Fr(ByRef Tau As Double, ByRef Del As Double) As Double
        'This is the residual part of the reduced free energy F=A/RT 
        'Fr is the dimensionless free heloholtz energy formed from eq. 2.1 in human ssource
        Dim i As Integer
        Dim FBuffr As Double = 0.0
        Dim DiD1, DiD2 As Double
        'reduced volume for exponential terms

        For i = 0 To nFr(0) - 1
            FBuffr = FBuffr + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2))
        Next i

        For i = 0 To nFr(1) - 1
            ' Column 3 of cFr1 is the exponent l inside exp(-Del^l).
            FBuffr = FBuffr + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3)))
        Next i
        For i = 0 To nFr(2) - 1
            ' In cFr2, columns 1 and 2 are the Tau and Del exponents. Columns 3 and 4 are the
            ' exponent and factor of the Del exponential around column 8, and columns 5 and 6 the
            ' same for Tau around column 7. For Del below column 8, or Tau below column 7, column
            ' 3 or column 5 must be a whole number, or ^ returns NaN.
            FBuffr = FBuffr + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                    * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5)))
        Next i
        For i = 0 To nFr(3) - 1
            ' In cFr3, column 2 is the power applied to BUFFER2 and column 3 sets the root taken
            ' of DiD2. Columns 4 and 5 scale the two DiD2 terms, and columns 6 and 7 scale the Del
            ' and Tau parts of the exponential.
            DiD1 = Del - 1.0
            DiD2 = DiD1 * DiD1
            ' Squaring Del - 1 and then raising it to 1/(2*beta), rather than raising Del - 1 to
            ' 1/beta, keeps the base non-negative. The ^ operator gives NaN for a negative base
            ' with a fractional exponent, so this form lets Del fall below 1.
            Dim BUFFER1 As Double = 1.0 - Tau + cFr3(i, 4) * (DiD2 ^ (1.0 / (2.0 * cFr3(i, 3))))
            Dim BUFFER2 As Double = (BUFFER1 ^ 2) + cFr3(i, 5) * (DiD2 ^ cFr3(i, 1))
            Dim BUFFER3 As Double = Math.Exp(-1 * cFr3(i, 6) * DiD2 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            FBuffr = FBuffr + cFr3(i, 0) * (BUFFER2 ^ cFr3(i, 2)) * Del * BUFFER3
        Next i
        Fr = FBuffr
    End Function

    Function DFr_dD(ByRef Tau As Double, ByRef Del As Double) As Double
        'This is derivative of the residual part of the Helmholtz energy from cp equation
        Dim i As Integer
        Dim DiD1, DiD2, BUFFER1, BUFFER2 As Double
        Dim BUFFER0, BUFFER3, BUFFER4, BUFFER5 As Double
        Dim FBuffrD As Double = 0.0
        'reduced volume for exponential terms
        '############################################################################
        For i = 0 To nFr(0) - 1
            ' Each term is multiplied by its Del exponent rather than having the exponent lowered.
            ' So this function returns Del times dFr/dDel, not the plain derivative, and dP_dD
            ' relies on that scaling.
            FBuffrD = FBuffrD + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 2)
        Next i
        For i = 0 To nFr(1) - 1
            FBuffrD = FBuffrD + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3))) * (cFr1(i, 2) - cFr1(i, 3) * Del ^ cFr1(i, 3))
        Next i

        For i = 0 To nFr(2) - 1
            FBuffrD = FBuffrD + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5))) _
                * (cFr2(i, 2) - Del * cFr2(i, 4) * cFr2(i, 3) * ((Del - cFr2(i, 8)) ^ (cFr2(i, 3) - 1)))

        Next i


        For i = 0 To nFr(3) - 1
            DiD1 = Del - 1.0
            DiD2 = DiD1 * DiD1
            BUFFER0 = 1 - Tau + cFr3(i, 4) * (DiD2 ^ (0.5 / cFr3(i, 3)))
            BUFFER1 = (BUFFER0 ^ 2) + cFr3(i, 5) * (DiD2 ^ cFr3(i, 1))
            BUFFER2 = Math.Exp(-cFr3(i, 6) * DiD2 - cFr3(i, 7) * ((Tau - 1) ^ 2))
            BUFFER3 = -2 * cFr3(i, 6) * DiD1 * BUFFER2
            BUFFER4 = DiD1 * (cFr3(i, 4) * BUFFER0 * 2 / cFr3(i, 3) * (DiD2 ^ (0.5 / cFr3(i, 3) - 1)) _
                                        + 2 * cFr3(i, 5) * cFr3(i, 1) * (DiD2 ^ (cFr3(i, 1) - 1)))
            ' Delta can be zero, for instance at Tau = 1 and Del = 1. There Delta^(b - 1) is not
            ' finite when b is below 1, and would turn the whole sum into NaN, so this part of the
            ' term is taken as zero.
            If BUFFER1 = 0.0 Then
                BUFFER5 = 0.0
            Else
                BUFFER5 = cFr3(i, 2) * (BUFFER1 ^ (cFr3(i, 2) - 1)) * BUFFER4
            End If
            FBuffrD = FBuffrD + Del * cFr3(i, 0) * ((BUFFER1 ^ cFr3(i, 2)) * (BUFFER2 + Del * BUFFER3) + BUFFER5 * Del * BUFFER2)
        Next i
        '-----------------------
        ' the derivative of residual part from table 5 in human source
        DFr_dD = FBuffrD
    End Function

    Function TFr_dT(ByRef Tau As Double, ByRef Del As Double) As Double
        'dF/d(Tau) is the first deriative of reduced free energy with respect to 1/T per Tc
        'It is formed from eq. 2.11 in human ASHRAE source
        Dim i As Integer
        Dim FBuffrT As Double = 0.0
        'reduced volume for exponential terms
        Dim DiD1 As Double
        Dim DiD2 As Double
        Dim BUFFER0, BUFFER1, BUFFER2 As Double
        Dim BUFFER3 As Double, BUFFER4 As Double

        '############################################
        For i = 0 To nFr(0) - 1
            ' As in DFr_dD, the result is Tau times dFr/dTau, not the plain derivative.
            FBuffrT = FBuffrT + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 1)
        Next i
        For i = 0 To nFr(1) - 1
            FBuffrT = FBuffrT + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3))) * cFr1(i, 1)
        Next i
        For i = 0 To nFr(2) - 1
            FBuffrT = FBuffrT + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                    * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5))) _
                    * (cFr2(i, 1) - Tau * cFr2(i, 6) * cFr2(i, 5) * ((Tau - cFr2(i, 7)) ^ (cFr2(i, 5) - 1.0)))

        Next i
        For i = 0 To nFr(3) - 1

            DiD1 = Del - 1.0
            DiD2 = DiD1 * DiD1
            BUFFER0 = 1.0 - Tau + cFr3(i, 4) * (DiD2 ^ (0.5 / cFr3(i, 3)))
            BUFFER1 = (BUFFER0 ^ 2) + cFr3(i, 5) * (DiD2 ^ cFr3(i, 1))
            BUFFER2 = Math.Exp(-cFr3(i, 6) * DiD2 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            BUFFER3 = -2.0 * cFr3(i, 7) * (Tau - 1.0) * BUFFER2
            ' Same guard as in DFr_dD. With Delta at zero, Delta^(b - 1) is not finite, so the
            ' Delta-derivative part of the Tau derivative is set to zero.
            If BUFFER1 = 0.0 Then
                BUFFER4 = 0.0
            Else
                BUFFER4 = -2.0 * BUFFER0 * cFr3(i, 2) * (BUFFER1 ^ (cFr3(i, 2) - 1))
            End If
            FBuffrT = FBuffrT + Tau * cFr3(i, 0) * Del * (BUFFER4 * BUFFER2 + (BUFFER1 ^ cFr3(i, 2)) * BUFFER3)

        Next i

        TFr_dT = FBuffrT

    End Function

    Function T2Fr_dTT(ByRef Tau As Double, ByRef Del As Double) As Double
        'dF/d(Tau) is the first deriative of reduced free energy with respect to 1/T per Tc
        'It is formed from eq. 2.11 in human ASHRAE source
        Dim i As Integer
        Dim FBuffrT2 As Double = 0.0
        'reduced volume for exponential terms
        Dim DiD1 As Double, DiD2 As Double, Fbuff3 As Double
        Dim BUFFER0, BUFFER1, BUFFER2 As Double
        Dim BUFFER3, BUFFER4 As Double, BUFFER5 As Double

        '###############################################################
        For i = 0 To nFr(0) - 1
            ' The result is Tau^2 times d2Fr/dTau2, so callers must not multiply by Tau again.
            FBuffrT2 = FBuffrT2 + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 1) * (cFr0(i, 1) - 1.0)
        Next i
        For i = 0 To nFr(1) - 1
            FBuffrT2 = FBuffrT2 + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3))) * cFr1(i, 1) * (cFr1(i, 1) - 1.0)
        Next i
        For i = 0 To nFr(2) - 1
            FBuffrT2 = FBuffrT2 + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                    * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5))) _
                                * ((Tau ^ 2) * ((Tau - cFr2(i, 7)) ^ (cFr2(i, 5) - 2)) _
                                * ((cFr2(i, 6) ^ 2) * (cFr2(i, 5) ^ 2) * (Tau - cFr2(i, 7)) ^ cFr2(i, 5) _
                                - cFr2(i, 6) * cFr2(i, 5) * (cFr2(i, 5) - 1)) _
                                - 2 * Tau * cFr2(i, 1) * cFr2(i, 6) * cFr2(i, 5) * (Tau - cFr2(i, 7)) ^ (cFr2(i, 5) - 1) _
                                + cFr2(i, 1) * (cFr2(i, 1) - 1))


        Next i

        For i = 0 To nFr(3) - 1

            DiD1 = Del - 1.0
            DiD2 = DiD1 * DiD1

            BUFFER0 = 1 - Tau + cFr3(i, 4) * (DiD2 ^ (0.5 / cFr3(i, 3)))
            BUFFER1 = (BUFFER0 ^ 2) + cFr3(i, 5) * (DiD2 ^ cFr3(i, 1))
            BUFFER2 = Math.Exp(-cFr3(i, 6) * DiD2 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            BUFFER3 = -2 * cFr3(i, 7) * (Tau - 1.0) * BUFFER2
            BUFFER4 = (2 * cFr3(i, 7) * (Tau - 1.0) ^ 2 - 1.0) * 2 * cFr3(i, 7) * BUFFER2
            BUFFER5 = -2 * BUFFER0 * cFr3(i, 2) * (BUFFER1 ^ (cFr3(i, 2) - 1))
            Fbuff3 = 2 * cFr3(i, 2) * (BUFFER1 ^ (cFr3(i, 2) - 1)) + 4 * (BUFFER0 ^ 2) * cFr3(i, 2) * (cFr3(i, 2) - 1) _
                                * (BUFFER1 ^ (cFr3(i, 2) - 2))
            FBuffrT2 = FBuffrT2 + (Tau ^ 2) * cFr3(i, 0) * Del * (Fbuff3 * BUFFER2 _
                         + 2 * BUFFER5 * BUFFER3 + (BUFFER1 ^ cFr3(i, 2)) * BUFFER4)
        Next i

        T2Fr_dTT = FBuffrT2  'This is the second order of the residual energy
    End Function
    '##################################################

    '**************************************************
    Function D2Fr_dD2(ByRef Tau As Double, ByRef Del As Double) As Double
        'This is to determine the second derivative of resudal free energy with respect to d and d
        Dim i As Integer
        Dim BUFF1 As Double = 0.0
        Dim BUFF2 As Double, BUFF3 As Double, BUFF4 As Double, Buff5 As Double
        Dim BUFF6 As Double, BUFF7 As Double, BUFF8 As Double, BUFF9 As Double
        Dim BUFF10 As Double, Fbuff2 As Double
        Dim BUFF0 As Double = 0.0
        'dimensionless pressure and derivative of pressure with respect to density
        For i = 0 To nFr(0) - 1
            ' The result is Del^2 times d2Fr/dDel2; for example, a polynomial term gives d*(d -
            ' 1)*Del^d.
            BUFF0 = BUFF0 + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 2) * (cFr0(i, 2) - 1)
            ' Debug.Print is compiled only when the DEBUG constant is defined, so these traces
            ' drop out of a release build.
            Debug.Print(" i=" & i & "  D2Frdd=" & BUFF0)
        Next i
        For i = 0 To nFr(1) - 1
            BUFF0 = BUFF0 + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3))) _
                * ((Del ^ cFr1(i, 3)) * ((cFr1(i, 3) ^ 2) * (Del ^ cFr1(i, 3)) - cFr1(i, 3) * (cFr1(i, 3) - 1)) _
                - 2 * cFr1(i, 2) * cFr1(i, 3) * Del ^ cFr1(i, 3) + cFr1(i, 2) * (cFr1(i, 2) - 1))
            Debug.Print(" i=" & i + nFr(0) + 1 & "  D2Frdd=" & BUFF0)
        Next i

        For i = 0 To nFr(2) - 1
            BUFF0 = BUFF0 + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5))) _
                * ((Del ^ 2) * ((Del - cFr2(i, 8)) ^ (cFr2(i, 3) - 2)) * ((cFr2(i, 4) ^ 2) * (cFr2(i, 3) ^ 2) _
                   * (Del - cFr2(i, 8)) ^ cFr2(i, 3) _
                   - cFr2(i, 4) * cFr2(i, 3) * (cFr2(i, 3) - 1)) _
                - 2 * Del * cFr2(i, 2) * cFr2(i, 4) * cFr2(i, 3) * ((Del - cFr2(i, 8)) ^ (cFr2(i, 3) - 1)) _
                + cFr2(i, 2) * (cFr2(i, 2) - 1))

            Debug.Print(" i=" & i + nFr(0) + nFr(1) + 1 & "  D2Frdd=" & BUFF0)
        Next i

        For i = 0 To nFr(3) - 1
            BUFF10 = Del - 1.0
            BUFF2 = BUFF10 * BUFF10
            BUFF3 = 1 - Tau + cFr3(i, 4) * (BUFF2 ^ (1 / (2 * cFr3(i, 3))))
            BUFF4 = (BUFF3 ^ 2) + cFr3(i, 5) * (BUFF2 ^ cFr3(i, 1))
            Buff5 = Math.Exp(-cFr3(i, 6) * BUFF2 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            BUFF6 = -2.0 * cFr3(i, 6) * (Del - 1.0) * Buff5
            BUFF7 = (Del - 1.0) * (cFr3(i, 4) * BUFF3 * 2 / cFr3(i, 3) * (BUFF2 ^ (0.5 / cFr3(i, 3) - 1)) _
                                      + 2 * cFr3(i, 5) * cFr3(i, 1) * (BUFF2 ^ (cFr3(i, 1) - 1)))
            BUFF8 = cFr3(i, 2) * (BUFF4 ^ (cFr3(i, 2) - 1)) * BUFF7
            BUFF9 = (2 * cFr3(i, 6) * BUFF2 - 1) * 2 * cFr3(i, 6) * Buff5
            ' At Del = 1, BUFF7 / BUFF10 is 0/0 while the second Del-derivative of Delta goes to
            ' zero, so it is taken as zero there, as the first-derivative functions guard Delta = 0.
            If BUFF10 = 0.0 Then
                BUFF1 = 0.0
            Else
                BUFF1 = BUFF7 / BUFF10 + (BUFF2) _
                                * (4 * cFr3(i, 5) * cFr3(i, 1) * (cFr3(i, 1) - 1) * (BUFF2 ^ (cFr3(i, 1) - 2)) _
                                   + 2 * (cFr3(i, 4) ^ 2) * 1 / (cFr3(i, 3) ^ 2) * ((BUFF2 ^ (0.5 / cFr3(i, 3) - 1)) ^ 2) _
                                   + cFr3(i, 4) * BUFF3 * 4 / cFr3(i, 3) * (0.5 / cFr3(i, 3) - 1) * (BUFF2 ^ (0.5 / cFr3(i, 3) - 2)))
            End If
            Fbuff2 = cFr3(i, 2) * ((BUFF4 ^ (cFr3(i, 2) - 1)) * BUFF1 _
                                        + (cFr3(i, 2) - 1) * (BUFF4 ^ (cFr3(i, 2) - 2)) * (BUFF7 ^ 2))
            BUFF0 = BUFF0 + (Del ^ 2) * cFr3(i, 0) * ((BUFF4 ^ cFr3(i, 2)) _
                                  * (2 * BUFF6 + Del * BUFF9) + 2 * BUFF8 _
                                  * (Buff5 + Del * BUFF6) + Fbuff2 * Del * Buff5)

        Next i

        D2Fr_dD2 = BUFF0  'This is the second order of the residual energy
    End Function
    '=================================================================


    Function D3Fr_dD3(ByRef Tau As Double, ByRef Del As Double) As Double
        'This is to determine the third derivative of resudal free energy with respect to d and d
        Dim i As Integer
        Dim BUFF1 As Double = 0.0
        Dim BUFF2 As Double, BUFF3 As Double, BUFF4 As Double, Buff5 As Double
        Dim BUFF6 As Double, BUFF7 As Double, BUFF8 As Double, BUFF9 As Double
        Dim BUFF11 As Double, BUFF10 As Double, BUFF12 As Double, BUFF13 As Double
        Dim BUFF14 As Double, BUFF15 As Double, BUFF0 As Double = 0.0
        'dimensionless pressure and derivative of pressure with respect to density

        For i = 0 To nFr(0) - 1
            ' Polynomial terms return Del^3 times the third derivative, d*(d - 1)*(d - 2)*Del^d. A
            ' term with d of 0, 1 or 2 adds nothing here.
            BUFF0 = BUFF0 + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 2) _
                * (cFr0(i, 2) - 1) * (cFr0(i, 2) - 2)

        Next i
        For i = 0 To nFr(1) - 1

            BUFF12 = Del ^ cFr1(i, 3)
            BUFF1 = BUFF12 * (cFr1(i, 2) - 2 - cFr1(i, 3) * BUFF12 + cFr1(i, 3))
            BUFF10 = (cFr1(i, 3) ^ 2) * BUFF12 - cFr1(i, 3) * (cFr1(i, 3) - 1 + 2 * cFr1(i, 2))
            BUFF11 = (cFr1(i, 3) ^ 3) * (BUFF12 ^ 2) + cFr1(i, 2) * (cFr1(i, 2) - 1) * (cFr1(i, 2) - 2) _
                                  - cFr1(i, 3) * cFr1(i, 2) * (cFr1(i, 2) - 1) * BUFF12
            BUFF0 = BUFF0 + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * BUFF12) _
                * (BUFF1 * BUFF10 + BUFF11)

        Next i

        For i = 0 To nFr(2) - 1
            BUFF13 = Del - cFr2(i, 8)
            BUFF14 = BUFF13 ^ cFr2(i, 3)
            BUFF15 = BUFF13 ^ (cFr2(i, 3) - 1)
            BUFF2 = BUFF13 ^ (cFr2(i, 3) - 2)
            BUFF1 = (cFr2(i, 4) ^ 2) * (cFr2(i, 3) ^ 2) * BUFF14 - cFr2(i, 4) * cFr2(i, 3) _
                     * (cFr2(i, 3) - 1)
            BUFF10 = (Del ^ 2) * BUFF2 * BUFF1 - 2 * Del * cFr2(i, 2) * cFr2(i, 4) * cFr2(i, 3) * BUFF15 _
                                + cFr2(i, 2) * (cFr2(i, 2) - 1)
            BUFF11 = (cFr2(i, 2) - 2 - cFr2(i, 4) * cFr2(i, 3) * Del * BUFF15) * BUFF10
            BUFF11 = BUFF11 + BUFF1 * 2 * (Del ^ 2) * BUFF2
            ' The (Del - column 8)^(column 3 - 3) part has a zero factor when column 3 is 2, and
            ' would give 0 times infinity at Del equal to column 8.
            If cFr2(i, 3) <> 2 Then BUFF11 = BUFF11 + BUFF1 * (Del ^ 3) * (cFr2(i, 3) - 2) * BUFF13 ^ (cFr2(i, 3) - 3)
            BUFF11 = BUFF11 + (Del ^ 3) * BUFF2 * (cFr2(i, 4) ^ 2) * (cFr2(i, 3) ^ 3) * BUFF15 _
                                    - 2 * Del * cFr2(i, 2) * cFr2(i, 3) * cFr2(i, 4) * BUFF15 _
                                    - 2 * (Del ^ 2) * cFr2(i, 2) * cFr2(i, 3) * cFr2(i, 4) * (cFr2(i, 3) - 1) * BUFF2
            BUFF0 = BUFF0 + BUFF11 * cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) _
                                   * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                                   * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5)))

        Next i

        For i = 0 To nFr(3) - 1
            BUFF2 = Del - 1.0
            BUFF3 = BUFF2 * BUFF2
            BUFF4 = 1 - Tau + cFr3(i, 4) * ((BUFF3) ^ (1.0 / (2.0 * cFr3(i, 3))))
            Buff5 = ((BUFF4 ^ 2) + (cFr3(i, 5) * (BUFF3 ^ cFr3(i, 1))))
            BUFF6 = Math.Exp(-cFr3(i, 6) * BUFF3 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            BUFF7 = -2 * cFr3(i, 6) * (Del - 1.0) * BUFF6
            BUFF8 = (Del - 1.0) * (cFr3(i, 4) * BUFF4 * 2.0 / cFr3(i, 3) * (BUFF3 ^ (0.5 / cFr3(i, 3) - 1.0)) _
                                      + 2.0 * cFr3(i, 5) * cFr3(i, 1) * (BUFF3 ^ (cFr3(i, 1) - 1.0)))
            BUFF9 = cFr3(i, 2) * (Buff5 ^ (cFr3(i, 2) - 1.0)) * BUFF8
            BUFF11 = (2 * cFr3(i, 6) * BUFF3 - 1) * 2 * cFr3(i, 6) * BUFF6
            ' BUFF10 and BUFF13 are the second and third Del-derivatives of Delta; both go to zero
            ' at Del = 1, where the expressions would give 0/0, as in D2Fr_dD2.
            If BUFF2 = 0.0 Then
                BUFF10 = 0.0
                BUFF13 = 0.0
            Else
                BUFF10 = BUFF8 / BUFF2 + BUFF3 * (4 * cFr3(i, 5) * cFr3(i, 1) * (cFr3(i, 1) - 1) * (BUFF3 ^ (cFr3(i, 1) - 2.0)) _
                                    + 2.0 * (cFr3(i, 4) ^ 2) * 1 / (cFr3(i, 3) ^ 2) * ((BUFF3 ^ _
                                     (0.5 / cFr3(i, 3) - 1.0)) ^ 2) _
                                    + cFr3(i, 4) * BUFF4 * 4 / cFr3(i, 3) * (0.5 / cFr3(i, 3) - 1.0) * (BUFF3 ^ (0.5 / cFr3(i, 3) - 2.0)))
                BUFF13 = BUFF2 * (6.0 * (cFr3(i, 4) / cFr3(i, 3)) ^ 2 * (1 / cFr3(i, 3) - 1.0) * ((BUFF3 ^ (0.5 / cFr3(i, 3) - 1.0)) ^ 2) _
                                    + cFr3(i, 4) * BUFF4 * 4 / cFr3(i, 3) * (1 / cFr3(i, 3) - 1.0) * (0.5 / cFr3(i, 3) - 1.0) * (BUFF3 ^ (0.5 / cFr3(i, 3) - 2.0)) _
                                    + 4 * cFr3(i, 5) * cFr3(i, 1) * (2 * cFr3(i, 1) - 1) * (cFr3(i, 1) - 1) * (BUFF3 ^ (cFr3(i, 1) - 2.0)))
            End If
            BUFF12 = cFr3(i, 2) * ((Buff5 ^ (cFr3(i, 2) - 1)) * BUFF10 _
                             + (cFr3(i, 2) - 1) * (Buff5 ^ (cFr3(i, 2) - 2.0)) * (BUFF8 ^ 2))
            ' Third derivatives of Delta^b and of the exponential, then Del^3 times the third
            ' derivative of Del·Delta^b·exp: 3·(second derivative of the product) + Del·(third).
            BUFF14 = cFr3(i, 2) * ((Buff5 ^ (cFr3(i, 2) - 1)) * BUFF13 + 3.0 * (cFr3(i, 2) - 1) * (Buff5 ^ (cFr3(i, 2) - 2.0)) * BUFF8 * BUFF10 _
                             + (cFr3(i, 2) - 1) * (cFr3(i, 2) - 2) * (Buff5 ^ (cFr3(i, 2) - 3.0)) * (BUFF8 ^ 3))
            BUFF15 = 4 * (cFr3(i, 6) ^ 2) * BUFF2 * (3.0 - 2 * cFr3(i, 6) * BUFF3) * BUFF6
            BUFF0 = BUFF0 + (Del ^ 3) * cFr3(i, 0) * (3.0 * ((Buff5 ^ cFr3(i, 2)) * BUFF11 + 2.0 * BUFF9 * BUFF7 + BUFF12 * BUFF6) _
                                           + Del * ((Buff5 ^ cFr3(i, 2)) * BUFF15 + 3.0 * BUFF9 * BUFF11 + 3.0 * BUFF12 * BUFF7 + BUFF14 * BUFF6))


        Next i

        D3Fr_dD3 = BUFF0
    End Function
    '=================================================================
    Function TDFr_dTD(ByRef Tau As Double, ByRef Del As Double) As Double
        'This is to determine the second derivative of resudal free energy with respect to T and d
        Dim i As Integer
        Dim BUFF3 As Double, BUFF4 As Double, BUFF5 As Double, BUFF6 As Double
        Dim BUFF7 As Double, BUFF8 As Double, BUFF9 As Double, BUFF0 As Double = 0.0
        Dim BUFF10 As Double, BUFF11 As Double, BUFF12 As Double, BUFF13 As Double, BUFF14 As Double
        'dimensionless pressure and derivative of pressure with respect to density
        For i = 0 To nFr(0) - 1
            ' The result is Tau*Del times the mixed second derivative; for example, a polynomial
            ' term gives t*d*Tau^t*Del^d.
            BUFF0 = BUFF0 + cFr0(i, 0) * (Tau ^ cFr0(i, 1)) * (Del ^ cFr0(i, 2)) * cFr0(i, 1) * cFr0(i, 2)
        Next i
        For i = 0 To nFr(1) - 1
            BUFF0 = BUFF0 + cFr1(i, 0) * (Tau ^ cFr1(i, 1)) * (Del ^ cFr1(i, 2)) * Math.Exp(-1 * (Del ^ cFr1(i, 3))) _
                                   * cFr1(i, 1) * (cFr1(i, 2) - cFr1(i, 3) * Del ^ cFr1(i, 3))

        Next i
        For i = 0 To nFr(2) - 1
            BUFF0 = BUFF0 + cFr2(i, 0) * (Tau ^ cFr2(i, 1)) * (Del ^ cFr2(i, 2)) * Math.Exp(-1 * cFr2(i, 4) * ((Del - cFr2(i, 8)) ^ cFr2(i, 3))) _
                * Math.Exp(-1 * cFr2(i, 6) * ((Tau - cFr2(i, 7)) ^ cFr2(i, 5))) _
                * (cFr2(i, 2) - Del * cFr2(i, 4) * cFr2(i, 3) * ((Del - cFr2(i, 8)) ^ (cFr2(i, 3) - 1.0))) _
                * (cFr2(i, 1) - Tau * cFr2(i, 6) * cFr2(i, 5) * ((Tau - cFr2(i, 7)) ^ (cFr2(i, 5) - 1.0)))


        Next i
        For i = 0 To nFr(3) - 1
            BUFF3 = Del - 1.0
            BUFF4 = BUFF3 * BUFF3
            BUFF5 = 1 - Tau + cFr3(i, 4) * (BUFF4 ^ (1.0 / (2.0 * cFr3(i, 3))))
            BUFF6 = ((BUFF5 ^ 2) + (cFr3(i, 5) * (BUFF4 ^ cFr3(i, 1))))
            BUFF7 = Math.Exp(-1.0 * cFr3(i, 6) * BUFF4 - cFr3(i, 7) * ((Tau - 1.0) ^ 2))
            BUFF8 = -2.0 * cFr3(i, 6) * BUFF3 * BUFF7
            BUFF9 = BUFF3 * (cFr3(i, 4) * BUFF5 * 2 / cFr3(i, 3) * (BUFF4 ^ (0.5 / cFr3(i, 3) - 1.0)) _
                                      + 2.0 * cFr3(i, 5) * cFr3(i, 1) * (BUFF4 ^ (cFr3(i, 1) - 1.0)))
            BUFF10 = cFr3(i, 2) * (BUFF6 ^ (cFr3(i, 2) - 1.0)) * BUFF9
            BUFF11 = -2.0 * cFr3(i, 7) * (Tau - 1.0) * BUFF7
            BUFF12 = -2.0 * BUFF5 * cFr3(i, 2) * (BUFF6 ^ (cFr3(i, 2) - 1.0))
            BUFF13 = 4.0 * cFr3(i, 6) * cFr3(i, 7) * BUFF3 * (Tau - 1.0) * BUFF7
            BUFF14 = (-1 * cFr3(i, 4) * cFr3(i, 2) * 2 / cFr3(i, 3)) * (BUFF6 ^ (cFr3(i, 2) - 1.0)) * BUFF3 _
                          * (BUFF4 ^ (0.5 / cFr3(i, 3) - 1.0)) - 2 * BUFF5 * cFr3(i, 2) * (cFr3(i, 2) - 1) _
                                   * (BUFF6 ^ (cFr3(i, 2) - 2.0)) * BUFF9
            BUFF0 = BUFF0 + Tau * Del * cFr3(i, 0) * ((BUFF6 ^ cFr3(i, 2)) _
                       * (BUFF11 + Del * BUFF13) _
                 + Del * BUFF10 * BUFF11 _
                                + BUFF12 * (BUFF7 + Del * BUFF8) _
                                   + BUFF14 * Del * BUFF7)
        Next i
        TDFr_dTD = BUFF0
    End Function
    '/////////////////////////////////
    Function F0(ByRef T As Double, ByRef D As Double) As Double
        'This is the ideal gas energy F0=A/RT per molar 
        Dim i As Integer
        ' Unlike Fr, F0 takes dimensional T and D and reduces them here.
        Dim Tau As Double = Tred / T
        ' D must be positive, because Math.Log gives negative infinity at zero and NaN below it.
        Dim Del As Double = D / Dred
        ' Rows 0 to 2 of cF0 are fixed: the constant, the factor of Tau and the factor of
        ' ln(Tau). That is why the loop starts at row 3.
        Dim BUFF As Double = Math.Log(Del) + cF0(0, 0) + cF0(1, 0) * Tau + cF0(2, 0) * Math.Log(Tau)
        For i = 3 To nF0 - 1
            ' Column 2 doubles as a flag. Zero selects a power term; any other value is the factor
            ' c in a ln(1 - exp(-c*Tau)) term.
            If cF0(i, 2) = 0 Then
                BUFF = BUFF + cF0(i, 0) * (Tau ^ cF0(i, 1))
            Else
                BUFF = BUFF + cF0(i, 0) * Math.Log(1 - Math.Exp(-cF0(i, 2) * Tau))
            End If
        Next i
        F0 = BUFF
    End Function
    Function TF0_dT(ByRef T As Double) As Double
        Dim i As Integer
        Dim Tau As Double = Tred / T
        Dim BUFF1 As Double
        ' The result is Tau times dF0/dTau. ln(Del) drops out of this derivative, which is why
        ' no density argument is needed.
        Dim BUFF As Double = cF0(1, 0) * Tau + cF0(2, 0)
        For i = 3 To nF0 - 1
            If cF0(i, 2) = 0 Then
                BUFF = BUFF + cF0(i, 0) * cF0(i, 1) * (Tau ^ cF0(i, 1))
            Else
                BUFF1 = Math.Exp(-cF0(i, 2) * Tau)
                ' With e = exp(-c*Tau), the expression Tau*c*e/(1 - e) is Tau times the
                ' derivative of ln(1 - e).
                BUFF = BUFF + cF0(i, 0) * cF0(i, 2) * BUFF1 / (1 - BUFF1) * Tau
            End If
        Next i

        TF0_dT = BUFF

    End Function
    '/////////////////////////
    Function T2F0_dTT(ByRef T As Double) As Double
        Dim i As Integer
        Dim Tau As Double = Tred / T
        Dim BUFF1 As Double
        ' The result is Tau^2 times the second derivative. The ln(Tau) row contributes -cF0(2,
        ' 0), and the constant and linear rows vanish.
        Dim BUFF As Double = -cF0(2, 0)
        For i = 3 To nF0 - 1
            If cF0(i, 2) = 0 Then
                BUFF = BUFF + cF0(i, 0) * cF0(i, 1) * (cF0(i, 1) - 1) * (Tau ^ cF0(i, 1))
            Else
                BUFF1 = Math.Exp(-cF0(i, 2) * Tau)
                BUFF = BUFF - cF0(i, 0) * (cF0(i, 2) ^ 2) * BUFF1 / ((1 - BUFF1) ^ 2) * (Tau ^ 2)
            End If
        Next i

        T2F0_dTT = BUFF

    End Function

    Function FCp0_T(ByRef T As Double) As Double
        Dim i As Integer
        Dim BUFFER As Double = 0.0
        ' Power terms use T over Tredcp0, but the exponential terms below divide column 2 by T
        ' itself, so cCp0 column 2 holds a temperature.
        Dim Tred As Double = T / Tredcp0
        Dim BUFF As Double
        For i = 0 To nCp0 - 1
            If cCp0(i, 2) = 0 Then
                BUFFER = BUFFER + cCp0(i, 0) * (Tred ^ cCp0(i, 1))
            Else
                ' With u = cCp0(i, 2)/T, each term is c*u^2*e^u/(e^u - 1)^2; for example, u = 2
                ' gives 4*7.389/6.389^2 = 0.724. Math.Exp overflows to infinity for u above about
                ' 709, and the ratio then becomes NaN.
                BUFF = cCp0(i, 2) / T : Dim BUFFEXP As Double = Math.Exp(BUFF)
                BUFFER = BUFFER + cCp0(i, 0) * (BUFF ^ 2) * BUFFEXP / ((BUFFEXP - 1) ^ 2)
            End If
        Next

        ' The sum stays dimensionless until it is scaled by Rcp0 here.
        BUFFER *= Rcp0
        FCp0_T = BUFFER

    End Function

    '//////////////////////
    'This is dP/d(density) which is adjusted by Ri*T
    Function dP_dD(ByRef T As Double, ByRef D As Double) As Double
        Dim Tau As Double = Tred / T
        Dim Del As Double = D / Dred
        Dim DFRRD As Double
        ' The residual functions take reduced Tau and Del, so T and D are converted first.
        DFRRD = DFr_dD(Tau, Del)

        Dim D2FRRDD As Double
        D2FRRDD = D2Fr_dD2(Tau, Del)

        '# This is just an aproximation as eq.
        '# Look at the appendix of Mclinden textbook for detail derivation
        Dim BUFF As Double
        ' This is the split form of Ri*T*(1 + 2*Del*dFr/dDel + Del^2*d2Fr/dDel2). The terms take
        ' this shape because DFr_dD and D2Fr_dD2 already return the Del-scaled derivatives. The
        ' result is multiplied by Ri*T, so its units follow Ri and the density units of D.
        BUFF = (Ri * T * (1 + DFRRD)) + (Ri * T * (DFRRD + D2FRRDD))

        dP_dD = BUFF


    End Function

    ''' <summary>
    ''' Lagrange interpolation through the N points (X1, F) evaluated at X. Inside this sub, the
    ''' output parameter F0 hides the module's F0 function.
    ''' </summary>
    Sub LAGINTER(ByRef N As Integer, ByRef X1() As Double, ByRef F() As Double, ByRef X As Double, ByRef F0 As Double)
        '# This is based on I/S model in section 5.5 of McLin textbook
        Dim i As Integer, j As Integer
        ' ALI(10) holds indices 0 to 10, so N can be at most 11.
        Dim ALI(10) As Double
        ' Two equal values in X1 make a denominator zero and give infinity or NaN. When N is 0,
        ' the result F0 stays 0.
        For i = 0 To N - 1
            ALI(i) = 1.0
            For j = 0 To N - 1
                If (j <> i) Then
                    ' '# This is based on 5.48 of McLin textbook
                    ALI(i) = ALI(i) * (X - X1(j)) / (X1(i) - X1(j))
                End If
            Next
        Next
        F0 = 0
        ' For example, with X1 = 0, 1, 2, F = 0, 1, 4 and X = 1.5, the weights are -0.125, 0.75
        ' and 0.375, giving 2.25.
        For j = 0 To N - 1
            'This code is based on 5.58 of McLin textbook
            F0 = F0 + (ALI(j) * F(j))
        Next

    End Sub


End Module
