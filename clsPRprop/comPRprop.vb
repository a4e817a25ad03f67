' Evaluates properties of the refrigerant chosen by its designation in GetRefData and exposes them
' as a COM class. GetRefData has to run first: it calls the routine for that fluid, builds cF0
' from cCp0, and fills TcM, DcM, PcM, HcM, the reference offsets and the near-critical fits that
' the other routines read from class-level state. FP_TD, FH_TD, FS_TD and the other point routines
' work from temperature and density. The saturation routines start from fitted correlations and
' correct them against FP_TD, the inverse solvers iterate on those, and the FVLeq_* routines blend
' bubble and dew values across the two-phase region. Results come back through ByRef arguments,
' with -999 marking out-of-range input or a failed search.
Imports System.Runtime.InteropServices
<ComClass(comPRprop.ClassId, comPRprop.InterfaceId, comPRprop.EventsId)> _
Public Class comPRprop

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "53CB9424-A1A6-4080-9A8E-87066D63FC91"
    Public Const InterfaceId As String = "3AE53B0B-9F22-4D6A-B18F-99EF3931BAB4"
    Public Const EventsId As String = "1DBBA1CF-E441-464D-9516-960844765818"
#End Region

    ''' <summary>
    ''' A public constructor without parameters lets COM clients create the class; it only runs the
    ''' base constructor, so no fluid is selected until GetRefData is called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Selects the fluid and returns its range limits, the TcM, PcM and DcM values and the molar
    ''' mass through the ByRef arguments. Besides the fluid routine, it derives the cF0 terms, the
    ''' reference offsets, HcM and the fits cDTbbl/tDTbbl and cDTdew/tDTdew, all kept in class state
    ''' for the other methods, so calling it again for another fluid replaces that state.
    ''' </summary>
    Sub GetRefData(ByRef RNo As String, ByRef Trnmax0 As Double, ByRef Trnmin0 As Double, ByRef Prnmax0 As Double, ByRef Prnmin0 As Double, ByRef Drnmax0 As Double, ByRef PcM0 As Double, ByRef TcM0 As Double, ByRef DcM0 As Double, ByRef Mol0 As Double)
        Dim Dsat, Dref, Psat, Pref As Double
        Dim Dr1, Dr2 As Double
        ' The counts of two-phase correction terms are cleared before the fluid routine runs, so a
        ' fluid that leaves them alone carries none over from an earlier selection. With a count
        ' of 0 the FVLeq_* sums are empty, and XQ, for example, reduces to Frac + Frac·(1 −
        ' Frac)·0 = Frac.
        nXQ = 0
        nHsl = 0
        nHsv = 0
        nSsl = 0
        nSsv = 0
        nDsl = 0
        nDsv = 0
        nCpsl = 0
        nCpsv = 0
        Dim iShift As Integer
        Dim Tsat, Tr1, Tr2, Tref As Double
        Dim i, j As Integer

        ' A designation that matches none of these cases runs no fluid routine, and the
        ' derivations below then work on whatever tables are already present.
        Select Case RNo
            Case "R32"
                DR32()
            Case "R125"
                DR125()
            Case "R134a"
                DR134a()
            Case "R143a"
                DR143a()
            Case "R152a"
                DR152a()
            Case "R290"
                DR290()
            Case "R600a"
                DR600a()
            Case "R744"
                DR744()
            Case "R1234yf"
                DR1234yf()
            Case "R404A"
                DR404A()
            Case "R407C"
                DR407C()
            Case "R410A"
                DR410A()
            Case "R507A"
                DR507A()
        End Select

        ' RMW is the per-mass factor used by FU_TD, FH_TD, FS_TD, FG_TD, FHE_TD, FCv_TD, FCp_TD
        ' and FW_TD.
        RMW = Ri / MolW
        ' In cF0, rows 0 and 1 hold offsets filled in further down, row 2 holds a constant term,
        ' and rows from 3 on hold the terms converted from cCp0; nF0 counts those rows.
        nF0 = nCp0 + 2
        ' When row 0 of cCp0 has both column 1 and column 2 zero, it is the constant term:
        ' cF0(2,0) becomes its coefficient minus 1, and rows 1 on move up two places. A row with
        ' exponent t in column 1 becomes coefficient c/(t·(−t−1))·(Tred/Tredcp0)^t with exponent
        ' −t, so c = 2, t = 1 gives −1·(Tred/Tredcp0) with exponent −1. A row with t = 0 keeps c
        ' and stores its column 2 divided by Tred.
        If cCp0(0, 1) = 0 And cCp0(0, 2) = 0 Then
            cF0(2, 0) = cCp0(0, 0) - 1
            For i = 1 To nCp0 - 1
                If cCp0(i, 1) <> 0 Then
                    cF0(i + 2, 0) = cCp0(i, 0) / (cCp0(i, 1) * (-cCp0(i, 1) - 1)) * (Tred / Tredcp0) ^ cCp0(i, 1)
                    cF0(i + 2, 1) = -cCp0(i, 1)
                    cF0(i + 2, 2) = 0
                Else
                    cF0(i + 2, 0) = cCp0(i, 0)
                    cF0(i + 2, 1) = 0
                    cF0(i + 2, 2) = cCp0(i, 2) / Tred
                End If
            Next
        Else
            ' Otherwise the constant row may sit anywhere. Rows go to slot j+3 until the constant
            ' row is met; that row fills slot 2 and sets iShift to −1, so later rows land at j+2
            ' and no slot is skipped. With three rows and the constant at j = 1, row 0 goes to
            ' slot 3, row 1 to slot 2 and row 2 to slot 4.
            iShift = 0
            cF0(2, 0) = 0
            For j = 0 To nCp0 - 1
                If cCp0(j, 1) <> 0 Then
                    cF0(j + 3 + iShift, 0) = cCp0(j, 0) / (cCp0(j, 1) * (-cCp0(j, 1) - 1)) * (Tred / Tredcp0) ^ cCp0(j, 1)
                    cF0(j + 3 + iShift, 1) = -cCp0(j, 1)
                    cF0(j + 3 + iShift, 2) = 0
                ElseIf cCp0(j, 2) <> 0 Then
                    cF0(j + 3 + iShift, 0) = cCp0(j, 0)
                    cF0(j + 3 + iShift, 1) = 0
                    cF0(j + 3 + iShift, 2) = cCp0(j, 2) / Tred
                Else
                    cF0(2, 0) = cCp0(j, 0) - 1
                    cF0(2, 1) = 0
                    cF0(2, 2) = 0
                    iShift = -1
                End If
            Next
            ' If no constant row was found, slot 2 gets −1 and the power rows occupy slots 3 to
            ' nCp0+2, so nF0 grows to nCp0+3.
            If cF0(2, 0) = 0 Then
                cF0(2, 0) = -1
                cF0(2, 1) = 0
                cF0(2, 2) = 0
                nF0 = nCp0 + 3
            End If
        End If

        ' TcM, DcM and PcM take the Tredap, Dredap and Predap values; the saturation and inverse
        ' routines use them as the upper edge of the two-phase region.
        TcM = Tredap
        DcM = Dredap
        PcM = Predap
        TcM0 = Tredap
        DcM0 = Dredap
        PcM0 = Predap
        Mol0 = MolW

        ' Both offsets are zeroed before sref and href are evaluated at the 273.15 K bubble state,
        ' whose density comes from FPbbl_T. cF0(0,0) is then set from 1 − sref over RMW, and
        ' cF0(1,0) from 200 − href over RMW·Tred.
        cF0(0, 0) = 0
        cF0(1, 0) = 0
        Tref = 273.15
        FPbbl_T(Tref, Pref, Dref)
        FS_TD(Tref, Dref, sref)
        cF0(0, 0) = -(1 - sref) / RMW
        FH_TD(Tref, Dref, href)
        cF0(1, 0) = (200 - href) / (RMW * Tred)
        ' FTD_PH's near-critical test reads HcM, the enthalpy at TcM and DcM on this reference.
        FH_TD(TcM, DcM, HcM)

        ' The limits are copied out as they stand, except Prnmin0, which is the bubble pressure at
        ' Trnmin from FPbbl_T rather than a stored value.
        Trnmax0 = Trnmax
        Trnmin0 = Trnmin
        Drnmax0 = Drnmax
        Prnmax0 = Prnmax
        FPbbl_T(Trnmin0, Prnmin0, Dsat)

        ' Two bubble samples at Tr = 0.9995 and 0.999 of TcM fit Dr − 1 = cDTbbl·(1 − Tr)^tDTbbl.
        ' The exponent is a ratio of logarithms: with Dr1 = 1.10 and Dr2 = 1.125, tDTbbl =
        ' ln(0.1/0.125)/ln(0.0005/0.001) ≈ 0.322 and cDTbbl = 0.1/0.0005^0.322.
        cDTbbl = 0
        cDTdew = 0
        Tr1 = 0.9995
        Tr2 = 0.999
        Tsat = Tr1 * TcM
        FPbbl_T(Tsat, Psat, Dsat)
        Dr1 = Dsat / DcM
        Tsat = Tr2 * TcM
        FPbbl_T(Tsat, Psat, Dsat)
        Dr2 = Dsat / DcM
        tDTbbl = Math.Log((Dr1 - 1) / (Dr2 - 1)) / Math.Log((1 - Tr1) / (1 - Tr2))
        cDTbbl = (Dr1 - 1) / (1 - Tr1) ^ tDTbbl

        ' The dew fit uses 1 − Dr in place of Dr − 1, so the logarithms get positive arguments
        ' when the dew density lies below DcM.
        Tsat = Tr1 * TcM
        FPdew_T(Tsat, Psat, Dsat)
        Dr1 = Dsat / DcM
        Tsat = Tr2 * TcM
        FPdew_T(Tsat, Psat, Dsat)
        Dr2 = Dsat / DcM
        tDTdew = Math.Log((1 - Dr1) / (1 - Dr2)) / Math.Log((1 - Tr1) / (1 - Tr2))
        cDTdew = (1 - Dr1) / (1 - Tr1) ^ tDTdew

    End Sub

    ''' <summary>
    ''' Returns the bubble pressure at T and the liquid density there. P comes from ln(P/Predap) =
    ''' (Σ cPbbl(i,0)·θ^cPbbl(i,1))/Tr with θ = 1 − T/Tredap, and Dbbl is then corrected until FP_TD
    ''' reproduces that P. T at or below 0.99·Trnmin, T at or above TcM, or T of −999 gives −999 for
    ''' both outputs.
    ''' </summary>
    Sub FPbbl_T(ByRef T As Double, ByRef P As Double, ByRef Dbbl As Double)
        Dim P1, P2, P3 As Double
        Dim Coef, D1, D2, D3, dD As Double
        Dim i As Integer
        Dim Sum As Double
        Dim iter As Integer
        Dim Pcal, Expo, Theta, Tr As Double

        If T <= Trnmin * 0.99 Or T >= TcM + 0.00000001 Or T = -999 Then
            P = -999
            Dbbl = -999
        ElseIf Math.Abs(T - Tc) <= 0.00000001 Then
            P = Pc
            Dbbl = Dc
            FP_TD(T, Dbbl, P)
        Else
            ' Worked example: with a single term (−7, exponent 1) and Tr = 0.9, θ = 0.1, Sum =
            ' −0.7/0.9 ≈ −0.778 and P = e^−0.778·Predap ≈ 0.459·Predap.
            Tr = T / Tredap
            Theta = 1 - Tr
            Sum = 0
            For i = 0 To nPbbl - 1
                Sum = Sum + cPbbl(i, 0) * Theta ^ cPbbl(i, 1)
            Next
            Sum = Sum / Tr
            P = Math.Exp(Sum) * Predap

            ' FDbbl_T supplies the starting density; if FP_TD already agrees with P to 1e-7
            ' relative, no Newton steps run.
            FDbbl_T(T, Dbbl)
            D1 = Dbbl
            FP_TD(T, D1, P1)
            If Math.Abs(P - P1) / P < 0.0000001 Then Exit Sub

            iter = 0
            ' Newton steps on density use dP_dD at fixed T. They stop at 1e-7 relative agreement
            ' or after 101 steps, and the last density is kept either way.
            Do Until Math.Abs(P - P1) / P < 0.0000001 Or iter > 100
                dD = (P - P1) / dP_dD(T, D1)
                ' Each step is capped at 1 % of the current density, keeping its sign: at D1 =
                ' 1000 a raw step of −35 becomes −10. This stops a small dP_dD from throwing the
                ' density far off.
                If Math.Abs(dD) > 0.01 * D1 Then dD = Math.Abs(dD) / dD * 0.01 * D1
                D1 = dD + D1
                FP_TD(T, D1, P1)
                iter = iter + 1
            Loop
            Dbbl = D1

            ' For Tr above 1 the density is found again by bracketing. It scales D up by 1.001 and
            ' then 1.01 per step while P exceeds the FP_TD pressure, or down by 0.999 per step
            ' while P is lower. If pressure rises as density falls during the downward steps, it
            ' returns the midpoint density negated, so the caller gets a negative Dbbl.
            If Tr > 1 Then
                D1 = Dbbl
                FP_TD(T, D1, P1)
                If Math.Abs(P - P1) / P < 0.0000001 Then Exit Sub
                If P > P1 Then
                    D2 = 1.001 * D1
                    FP_TD(T, D2, P2)
                    Do Until P < P2
                        D1 = D2
                        P1 = P2
                        D2 = 1.01 * D2
                        FP_TD(T, D2, P2)
                    Loop
                Else
                    P2 = P1
                    D2 = D1
                    D1 = 0.999 * D1
                    FP_TD(T, D1, P1)
                    Do Until P > P1
                        P2 = P1
                        D2 = D1
                        D1 = 0.999 * D1
                        FP_TD(T, D1, P1)
                        If P2 < P1 Then
                            D1 = 0.5 * (D2 + D1)
                            Dbbl = -D1
                            Exit Sub
                        End If
                    Loop
                End If

                ' With the bracket ends (D1,P1) and (D2,P2) and their midpoint (D3,P3), D − D1 =
                ' Coef·(P − P1)^Expo is fitted through the three points. If D3 − D1 is half of D2
                ' − D1 and P3 − P1 a quarter of P2 − P1, Expo = ln 2/ln 4 = 0.5. Equal pressures
                ' or densities would make a log ratio non-finite, so the midpoint is returned
                ' instead.
                D3 = 0.5 * (D2 + D1)
                FP_TD(T, D2, P2)
                FP_TD(T, D3, P3)
                Pcal = P3
                Dbbl = D3
                If P3 = P1 Or D3 = D1 Or P2 = P1 Then Exit Sub

                Expo = Math.Log((D2 - D1) / (D3 - D1)) / Math.Log((P2 - P1) / (P3 - P1))
                Coef = (D2 - D1) / Math.Abs(P2 - P1) ^ Expo
                Dbbl = Coef * (P - P1) ^ Expo + D1
                FP_TD(T, Dbbl, Pcal)

                iter = 0
                ' The refit keeps (D1,P1) and (D2,P2) and replaces only the third point with the
                ' newest estimate, for up to 21 passes or until the pressures agree to 1e-7
                ' relative.
                Do Until Math.Abs((Pcal - P) / P) < 0.0000001 Or iter > 20
                    D3 = Dbbl
                    P3 = Pcal
                    If P3 - P1 = 0 Or D3 - D1 = 0 Then MsgBox("FPbblエラー", MsgBoxStyle.OkOnly)
                    Expo = Math.Log((D2 - D1) / (D3 - D1)) / Math.Log((P2 - P1) / (P3 - P1))
                    Coef = (D2 - D1) / Math.Abs(P2 - P1) ^ Expo
                    Dbbl = Coef * (P - P1) ^ Expo + D1
                    FP_TD(T, Dbbl, Pcal)
                    iter = iter + 1
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the dew pressure and vapour density at T, built like FPbbl_T from the dew fits cPdew
    ''' and FDdew_T. As there, the Newton result is stored in Ddew.
    ''' </summary>
    Sub FPdew_T(ByRef T As Double, ByRef P As Double, ByRef Ddew As Double)
        Dim P1, P2, P3 As Double
        Dim Coef, D1, D2, D3, dD As Double
        Dim i As Integer
        Dim Sum As Double
        Dim iter As Integer
        Dim Pcal, Expo, Theta, Tr As Double

        ' T at or below 0.99·Trnmin, T at or above Tc, or T of −999 gives −999. Unlike FPbbl_T, a
        ' T within 1e-8 of TcM returns PcM and DcM without calling FP_TD.
        If T <= Trnmin * 0.99 Or T >= Tc + 0.00000001 Or T = -999 Then
            P = -999
            Ddew = -999
        ElseIf Math.Abs(T - TcM) <= 0.00000001 Then
            P = PcM
            Ddew = DcM
        Else
            Tr = T / Tredap
            Theta = 1 - Tr
            Sum = 0
            For i = 0 To nPdew - 1
                Sum = Sum + cPdew(i, 0) * Theta ^ cPdew(i, 1)
            Next
            Sum = Sum / Tr
            P = Math.Exp(Sum) * Predap

            FDdew_T(T, Ddew)
            FP_TD(T, Ddew, P1)
            D1 = Ddew
            If Math.Abs(P - P1) / P < 0.0000001 Then Exit Sub

            iter = 0
            Do Until Math.Abs(P - P1) / P < 0.0000001 Or iter > 100
                dD = (P - P1) / dP_dD(T, D1)
                If Math.Abs(dD) > 0.01 * D1 Then dD = Math.Abs(dD) / dD * 0.01 * D1
                D1 = dD + D1
                FP_TD(T, D1, P1)
                iter = iter + 1
            Loop
            Ddew = D1

            ' Above Tr = 1 the bracket search grows density by 0.1 % and then 0.5 % per step, or
            ' shrinks it by 0.1 % and then 0.5 %. The early-exit tolerance here is 1e-6 rather
            ' than 1e-7, and the upward search stops if D2 drops below D1.
            If Tr > 1 Then
                FP_TD(T, Ddew, P1)
                D1 = Ddew
                If Math.Abs(P - P1) / P < 0.000001 Then Exit Sub
                If P > P1 Then
                    D2 = 1.001 * D1
                    FP_TD(T, D2, P2)
                    Do Until P2 > P
                        If D2 < D1 Then Exit Sub
                        D1 = D2
                        P1 = P2
                        D2 = 1.005 * D1
                        FP_TD(T, D2, P2)
                    Loop
                    D3 = 0.5 * (D2 + D1)
                Else
                    D2 = Ddew
                    P2 = P1
                    D1 = 0.999 * D2
                    FP_TD(T, D1, P1)
                    Do Until P1 < P
                        D2 = D1
                        P2 = P1
                        D1 = 0.995 * D2
                        FP_TD(T, D1, P1)
                    Loop
                    D3 = 0.5 * (D2 + D1)
                End If

                FP_TD(T, D3, P3)
                Pcal = P3
                Ddew = D3
                iter = 0
                Do Until Math.Abs(Pcal - P) / P < 0.0000001 Or iter > 20
                    If P3 = P1 Or D3 = D1 Or P2 = P1 Then Exit Sub
                    ' Unlike FPbbl_T, each pass shifts the points: the new estimate becomes
                    ' (D2,P2), the previous (D2,P2) becomes (D3,P3), and (D1,P1) stays fixed. An
                    ' exponent outside (0, 100] ends the search and returns −P3 in Ddew, a
                    ' negative value.
                    Expo = Math.Log((D2 - D1) / (D3 - D1)) / Math.Log((P2 - P1) / (P3 - P1))
                    If Expo <= 0 Or Expo > 100 Then
                        Ddew = -P3
                        Exit Sub
                    End If
                    Coef = (D2 - D1) / Math.Abs(P2 - P1) ^ Expo
                    Ddew = Coef * Math.Abs(P - P1) ^ Expo + D1
                    FP_TD(T, Ddew, Pcal)
                    P3 = P2
                    D3 = D2
                    P2 = Pcal
                    D2 = Ddew
                    iter = iter + 1
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inverts the bubble correlation: it finds the T whose bubble pressure is P, then the liquid
    ''' density there. P at or below 0.99·Prnmin, P at or above PcM·(1 + 1e-8), or P of −999 gives
    ''' −999 for both outputs. A P within 1e-8 relative of PcM gives Tc and Dc.
    ''' </summary>
    Sub FTbbl_P(ByRef P As Double, ByRef T As Double, ByRef Dbbl As Double)
        Dim Pcal As Double
        Dim Slope, Coef, Term, D1, D2, D3, Incr, dPr As Double
        Dim i As Integer
        Dim Sum, dSum As Double
        Dim iter As Integer
        Dim P1, P2, P3, Expo, Pr, PrCal, Theta, Tr As Double

        If P <= Prnmin * 0.99 Or P >= PcM * 1.00000001 Or P = -999 Then
            T = -999
            Dbbl = -999
        ElseIf Math.Abs(P - PcM) / P <= 0.00000001 Then
            T = Tc
            Dbbl = Dc
        Else
            Pr = P / Predap
            ' The starting Tr comes from ln Pr = Slope·(1 − 1/Tr) with Slope = ln 10·(7/3)·(1 +
            ' Omega). For Omega = 0.3 and Pr = 0.1, Slope ≈ 6.985 and Tr = 1/(1 + 2.303/6.985) ≈
            ' 0.752.
            Slope = Math.Log(10) * (-Omega - 1) / -0.4285714285714286
            Tr = 1 / (1 - Math.Log(Pr) / Slope)
            Theta = 1 - Tr
            If Pr = 1 Then
                T = Tc
                Dbbl = Dc
            Else
                Sum = 0
                dSum = 0
                ' dSum is the derivative of Σ c·θ^t with respect to θ, formed as t·term/θ, and is
                ' built before Sum is divided by Tr.
                For i = 0 To nPbbl - 1
                    Term = cPbbl(i, 0) * Theta ^ cPbbl(i, 1)
                    Sum = Sum + Term
                    dSum = dSum + cPbbl(i, 1) * Term / Theta
                Next
                Sum = Sum / Tr
                PrCal = Math.Exp(Sum)

                iter = 0
                Do Until Math.Abs(Pr - PrCal) / Pr < 0.000001 Or iter > 30
                    ' This is a Newton step on θ. Since Tr = 1 − θ, d(ln Pr)/dθ = dSum/Tr + (Σ
                    ' c·θ^t)/Tr², and the second part equals Sum/Tr because Sum already holds the
                    ' sum divided by Tr.
                    dPr = PrCal * (dSum / Tr + Sum / Tr)
                    Theta = Theta - (PrCal - Pr) / dPr
                    ' θ is kept positive because VB's ^ on Doubles uses Math.Pow, which returns
                    ' NaN for a negative base with a fractional exponent.
                    If Theta < 0 Then Theta = 1.0E-20
                    Tr = 1 - Theta
                    Sum = 0
                    dSum = 0
                    For i = 0 To nPbbl - 1
                        Term = cPbbl(i, 0) * Theta ^ cPbbl(i, 1)
                        Sum = Sum + Term
                        dSum = dSum + cPbbl(i, 1) * Term / Theta
                    Next
                    Sum = Sum / Tr
                    PrCal = Math.Exp(Sum)
                    iter = iter + 1
                Loop

                ' If the counter passed 30 without meeting the tolerance, both outputs are −999.
                If iter > 30 Then
                    T = -999
                    Dbbl = -999
                    Exit Sub
                End If

                T = Tr * Tredap
                FDbbl_T(T, Dbbl)
                FP_TD(T, Dbbl, Pcal)
                ' The density bracket starts from FDbbl_T. If FP_TD there exceeds P, density steps
                ' down by Incr = (P/PcM)^0.5 until the pressure drops below P, and the step is
                ' halved whenever a trial pressure is not positive. Otherwise density steps up
                ' until the pressure exceeds P. At P = 0.25·PcM the step is 0.5.
                If Pcal > P Then
                    D1 = Dbbl
                    P1 = Pcal
                    Incr = (P / PcM) ^ 0.5
                    Do
                        D2 = D1
                        P2 = P1
                        D1 = D2 - Incr
                        FP_TD(T, D1, P1)
                        Do Until P1 > 0
                            Incr = Incr / 2
                            D1 = D2 - Incr
                            FP_TD(T, D1, P1)
                        Loop
                    Loop Until P1 < P
                Else
                    D2 = Dbbl
                    P2 = Pcal
                    Incr = (P / PcM) ^ 0.5
                    Do
                        D1 = D2
                        P1 = P2
                        D2 = D1 + Incr
                        FP_TD(T, D2, P2)
                    Loop Until P2 > P
                End If

                D3 = 0.5 * (D1 + D2)
                FP_TD(T, D3, Pcal)
                P3 = Pcal
                iter = 0
                ' The power-law refit moves whichever bracket end lies on the same side of P as
                ' the previous estimate, so (D1,P1) stays below P and (D2,P2) above it. An
                ' exponent beyond ±100 is replaced by 1, which makes that step linear.
                Do Until Math.Abs(Pcal - P) / P < 0.0000001 Or iter > 20
                    If P3 - P1 = 0 Or D3 - D1 = 0 Then MsgBox("FTbblエラー", MsgBoxStyle.OkOnly)
                    Expo = Math.Log((D2 - D1) / (D3 - D1)) / Math.Log((P2 - P1) / (P3 - P1))
                    If Expo > 100 Or Expo < -100 Then Expo = 1
                    Coef = (D2 - D1) / Math.Abs(P2 - P1) ^ Expo
                    Dbbl = Coef * Math.Abs(P - P1) ^ Expo + D1
                    FP_TD(T, Dbbl, Pcal)
                    If P3 > P Then
                        P2 = P3
                        D2 = D3
                    ElseIf P3 < P Then
                        P1 = P3
                        D1 = D3
                    End If
                    P3 = Pcal
                    D3 = Dbbl
                    iter = iter + 1
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the temperature whose dew pressure is P, and the vapour density there. It is the dew
    ''' counterpart of FTbbl_P, using cPdew, a 1e-7 tolerance on Pr and FDdew_T as the density
    ''' start. Out-of-range input gives −999; the upper bound here is Pc·(1 + 1e-8), while the
    ''' near-critical test uses PcM.
    ''' </summary>
    Sub FTdew_P(ByRef P As Double, ByRef T As Double, ByRef Ddew As Double)
        Dim DOld, POld, Pcal As Double
        Dim Slope, Term, DPrev, dPr As Double
        Dim i As Integer
        Dim Sum, dSum As Double
        Dim iter As Integer
        Dim PPrev, Pr, PrCal, Theta, Tr As Double

        If P <= Prnmin * 0.99 Or P >= Pc * 1.00000001 Or P = -999 Then
            T = -999
            Ddew = -999
        ElseIf Math.Abs(P - PcM) / P <= 0.00000001 Then
            T = Tc
            Ddew = Dc
        Else
            Pr = P / Predap
            Slope = Math.Log(10) * (-Omega - 1) / -0.4285714285714286
            Tr = 1 / (1 - Math.Log(Pr) / Slope)
            Theta = 1 - Tr
            Sum = 0
            dSum = 0
            For i = 0 To nPdew - 1
                Term = cPdew(i, 0) * Theta ^ cPdew(i, 1)
                Sum = Sum + Term
                dSum = dSum + cPdew(i, 1) * Term / Theta
            Next
            Sum = Sum / Tr
            PrCal = Math.Exp(Sum)

            iter = 0
            Do Until Math.Abs(Pr - PrCal) / Pr < 0.0000001 Or iter > 30
                dPr = PrCal * (dSum / Tr + Sum / Tr)
                Theta = Theta - (PrCal - Pr) / dPr
                If Theta < 0 Then Theta = 1.0E-20
                Tr = 1 - Theta
                Sum = 0
                dSum = 0
                For i = 0 To nPdew - 1
                    Term = cPdew(i, 0) * Theta ^ cPdew(i, 1)
                    Sum = Sum + Term
                    dSum = dSum + cPdew(i, 1) * Term / Theta
                Next
                Sum = Sum / Tr
                ' A positive Sum is replaced by 1, which caps PrCal at e.
                If Sum > 0 Then Sum = 1
                PrCal = Math.Exp(Sum)
                iter = iter + 1
            Loop

            ' If the counter passed 30 without meeting the tolerance, T and Ddew are both −999.
            If iter > 30 Then
                T = -999
                Ddew = -999
            Else
                T = Tr * Tredap
                FDdew_T(T, Ddew)
                FP_TD(T, Ddew, Pcal)
                ' A secant search on density then matches FP_TD to P. DOld and POld start at 0, so
                ' the first step works out to Ddew·P/Pcal: a density of 10 that gives Pcal = 0.9·P
                ' moves to about 11.11.
                Do Until Math.Abs(Pcal - P) / P < 0.0000001
                    DPrev = Ddew
                    PPrev = Pcal
                    ' Equal pressures on two passes would make the secant divide by zero, so
                    ' density is stepped down by 0.001 instead.
                    If POld = Pcal Then
                        Ddew = Ddew - 0.001
                    Else
                        Ddew = Ddew + (DOld - Ddew) / (POld - Pcal) * (P - Pcal)
                    End If
                    FP_TD(T, Ddew, Pcal)
                    DOld = DPrev
                    POld = PPrev
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' The fitted dew density is Ddew = Dredap/exp(Σ cDdew(i,0)·θ^cDdew(i,1)) with θ = 1 −
    ''' T/Tredap; a sum of 2 gives Dredap/7.389. This routine does no range test of its own.
    ''' </summary>
    Sub FDdew_T(ByRef T As Double, ByRef Ddew As Double)
        Dim Term As Double
        Dim i As Integer
        Dim Sum As Double = 0
        Dim Theta As Double = 1 - T / Tredap
        For i = 0 To nDdew - 1
            Term = cDdew(i, 0) * Theta ^ cDdew(i, 1)
            Sum = Sum + Term
        Next
        Ddew = Dredap / Math.Exp(Sum)
    End Sub

    ''' <summary>
    ''' The fitted bubble density is Dbbl = Dredap·(1 + Σ cDbbl(i,0)·θ^cDbbl(i,1)), with θ the cube
    ''' root of 1 − T/Tredap; at T = 0.875·Tredap, θ = 0.5. T at or below 0.99·Trnmin gives −999,
    ''' and T above Tredap puts a negative base under the cube root, which Math.Pow returns as NaN.
    ''' </summary>
    Sub FDbbl_T(ByRef T As Double, ByRef Dbbl As Double)
        If T <= Trnmin * 0.99 Then
            Dbbl = -999
        Else
            Dim Term As Double
            Dim i As Integer
            Dim Sum As Double = 1
            Dim Theta As Double = (1 - T / Tredap) ^ (1 / 3)
            For i = 0 To nDbbl - 1
                Term = cDbbl(i, 0) * Theta ^ cDbbl(i, 1)
                Sum = Sum + Term
            Next
            Dbbl = Sum * Dredap
        End If
    End Sub

    ''' <summary>
    ''' Returns the density at P and T. It returns directly at the critical point, at (Prnmin,
    ''' Trnmin) and on the dew or bubble line. Above the bubble pressure it solves a
    ''' pressure-explicit liquid curve, and between dew and bubble pressure it interpolates by
    ''' temperature. All other cases bracket density by stepping and refine it with a power-law fit.
    ''' −999 in either input gives −999, as does a failed liquid solve or a refit that passes 50
    ''' steps.
    ''' </summary>
    Sub FD_PT(ByRef P As Double, ByRef T As Double, ByRef D As Double)
        Dim Dbbl, Ddew, P1, P2, P3, Pbbl, Pcal, Pdew, Tlow, Thigh As Double
        Dim Aconst, Beta, Ratio, Coef, D1, D2, D3, Incr, dDdP As Double
        Dim iter As Integer
        Dim Expo As Double
        Dim Frac As Double

        If P = -999 Or T = -999 Then
            D = -999
        Else
            ' DcM is returned only when both P and T are within 1e-7 relative of PcM and TcM; the
            ' looser 1e-3 test merely gates the tighter one.
            If Math.Abs(P - PcM) / P < 0.001 And Math.Abs(T - TcM) / T < 0.001 Then
                If Math.Abs(P - PcM) / P < 0.0000001 And Math.Abs(T - TcM) / T < 0.0000001 Then
                    D = DcM
                    Exit Sub
                End If
            End If

            ' The exact pair (Prnmin, Trnmin) returns Drnmin without any search.
            If P = Prnmin And T = Trnmin Then
                D = Drnmin
            Else
                ' At or above TcM the search starts from FP_TD at DcM. Below that pressure,
                ' density falls in quarters of DcM − 0.9·Drnmin until P is bracketed; if the next
                ' step would fall below Drnmin first, zero density with zero pressure becomes the
                ' lower end. Above it, density rises in quarters of Drnmax − DcM and stops before
                ' passing Drnmax.
                If T >= TcM Then
                    FP_TD(T, DcM, P1)
                    If P < P1 Then
                        D1 = DcM
                        Incr = (DcM - 0.9 * Drnmin) / 4
                        Do
                            D2 = D1
                            P2 = P1
                            D1 = D2 - Incr
                            FP_TD(T, D1, P1)
                        Loop Until P >= P1 Or D1 - Incr < Drnmin
                        If P < P1 Then
                            D2 = D1
                            P2 = P1
                            D1 = 0
                            P1 = 0
                        End If
                        D3 = 0.5 * (D1 + D2)
                    Else
                        D2 = DcM
                        P2 = P1
                        Incr = (Drnmax - DcM) / 4
                        Do
                            D1 = D2
                            P1 = P2
                            D2 = D1 + Incr
                            FP_TD(T, D2, P2)
                        Loop Until P <= P2 Or D1 + Incr > Drnmax
                        D3 = 0.5 * (D1 + D2)
                    End If
                Else
                    ' Below TcM the dew pressure decides. Within 1e-7 of it the dew density is
                    ' returned; below it the vapour side is bracketed downward from Ddew, with the
                    ' same zero-density lower end.
                    FPdew_T(T, Pdew, Ddew)
                    If Math.Abs(P - Pdew) / P < 0.0000001 Then
                        D = Ddew
                        Exit Sub
                    End If
                    If P < Pdew Then
                        D1 = Ddew
                        P1 = Pdew
                        Incr = (Ddew - 0.99 * Drnmin) / 4
                        Do
                            D2 = D1
                            P2 = P1
                            D1 = D2 - Incr
                            FP_TD(T, D1, P1)
                        Loop Until P >= P1 Or D1 - Incr < Drnmin
                        If P < P1 Then
                            D2 = D1
                            P2 = P1
                            D1 = 0
                            P1 = 0
                        End If
                        D3 = 0.5 * (D1 + D2)
                    Else
                        FPbbl_T(T, Pbbl, Dbbl)
                        If Math.Abs(P - Pbbl) / P < 0.0000001 Then
                            D = Dbbl
                            Exit Sub
                        End If
                        ' Above the bubble pressure the liquid follows D = Dbbl/(1 −
                        ' Beta·ln((Aconst + P)/(Aconst + Pbbl))). Aconst makes the curve also pass
                        ' through D2 = Dbbl·(1 + 0.1·(T/TcM)²) at its FP_TD pressure P2. Ratio =
                        ' exp((1 − Dbbl/D2)/Beta) must equal (Aconst + P2)/(Aconst + Pbbl), and
                        ' solving that for Aconst gives the next line.
                        If P > Pbbl Then
                            Beta = 0.0861488 + 0.0344483 * Omega
                            D2 = Dbbl * (1 + 0.1 * (T / TcM) ^ 2)
                            FP_TD(T, D2, P2)
                            Ratio = Math.Exp((1 - Dbbl / D2) / Beta)
                            Aconst = (Ratio * Pbbl - P2) / (1 - Ratio)
                            D = Dbbl / (1 - Beta * Math.Log((Aconst + P) / (Aconst + Pbbl)))
                            FP_TD(T, D, Pcal)
                            iter = 0
                            ' Newton steps correct D using the slope dD/dP of the fitted curve
                            ' rather than of FP_TD. A solve that ends with the counter at 50 or
                            ' more returns −999.
                            Do Until Math.Abs(Pcal - P) / P < 0.0000001 Or iter > 50
                                Ratio = (Aconst + P) / (Aconst + Pbbl)
                                dDdP = Dbbl * (1 - Beta * Math.Log(Ratio)) ^ (-2) * (Beta / (Aconst + P))
                                D = D + dDdP * (P - Pcal)
                                FP_TD(T, D, Pcal)
                                iter = iter + 1
                            Loop
                            If iter < 50 Then
                                Debug.Print("n=" & iter)
                                Exit Sub
                            End If
                            D = -999
                            Exit Sub
                        End If
                        ' Between the dew and bubble pressures D is interpolated on where T lies
                        ' between the bubble and dew temperatures at P. A T one quarter of the way
                        ' from Tlow to Thigh gives 0.25·Ddew + 0.75·Dbbl, where Ddew and Dbbl are
                        ' the saturation densities at T.
                        FTbbl_P(P, Tlow, D1)
                        FTdew_P(P, Thigh, D2)
                        Frac = (T - Tlow) / (Thigh - Tlow)
                        D = Frac * Ddew + (1 - Frac) * Dbbl
                        Exit Sub
                    End If
                End If

                ' The shared refinement fits D − D1 = Coef·|P − P1|^Expo through the bracket ends
                ' and the latest point. A bracket end is replaced only when the new pressure lies
                ' strictly inside the bracket, and an exponent above 10 falls back to 1. After 51
                ' passes the result is −999.
                FP_TD(T, D3, P3)
                Pcal = P3
                D = D3
                iter = 0
                Do Until Math.Abs(Pcal - P) / P < 0.0000001 Or iter > 50
                    If P3 - P1 = 0 Or D3 - D1 = 0 Then MsgBox("FD_PTエラー", MsgBoxStyle.OkOnly)
                    Expo = Math.Log((D2 - D1) / (D3 - D1)) / Math.Log((P2 - P1) / (P3 - P1))
                    If Expo > 10 Then Expo = 1
                    Coef = (D2 - D1) / Math.Abs(P2 - P1) ^ Expo
                    D = Coef * Math.Abs(P - P1) ^ Expo + D1
                    FP_TD(T, D, Pcal)
                    If P3 > P And P3 < P2 Then
                        P2 = P3
                        D2 = D3
                    ElseIf P3 < P And P3 > P1 Then
                        P1 = P3
                        D1 = D3
                    End If
                    P3 = Pcal
                    D3 = D
                    iter = iter + 1
                Loop
                If iter > 50 Then
                    Debug.Print("FD_PT P=" & P & "T=" & T)
                    D = -999
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns T and the quality XQ at P and D. Below Pc, the bubble and dew states at P separate
    ''' liquid (D above Dbbl, XQ = 0), vapour (D at or below Ddew, XQ = 1) and two-phase states.
    ''' Liquid, vapour and supercritical states then run a secant search on T until FP_TD gives P. P
    ''' at or below Prnmin, or D at or below 0, sets only T, to −999.
    ''' </summary>
    Sub FT_PD(ByRef P As Double, ByRef D As Double, ByRef T As Double, ByRef XQ As Double)
        Dim Dbbl, Ddew, Pprev, Pcal, Tbbl, Tdew As Double
        Dim iter As Integer
        Dim Tprev, Tsave As Double

        If P <= Prnmin Or D <= 0 Then
            T = -999
        Else
            If P < Pc Then
                FTbbl_P(P, Tbbl, Dbbl)
                If D > Dbbl Then
                    XQ = 0
                    FP_TD(Tbbl, D, Pcal)
                    Tprev = Tbbl
                    Pprev = Pcal
                    ' The second liquid guess is 5 % below the bubble temperature, which gives the
                    ' secant its first pair of points.
                    T = 0.95 * Tprev
                    FP_TD(T, D, Pcal)
                Else
                    FTdew_P(P, Tdew, Ddew)
                    If D <= Ddew Then
                        XQ = 1
                        FP_TD(Tdew, D, Pcal)
                        Tprev = Tdew
                        Pprev = Pcal
                        ' For vapour, the second guess scales Tdew by P over the FP_TD pressure at
                        ' Tdew, as for a gas whose pressure is proportional to T at fixed density:
                        ' Tdew = 300 with Pcal = 1.2·P gives 250.
                        T = P / Pprev * Tprev
                        FP_TD(T, D, Pcal)
                    Else
                        ' In the two-phase band XQ is linear in density and T is linear in XQ: a D
                        ' halfway from Dbbl to Ddew gives XQ = 0.5 and a T midway between Tbbl and
                        ' Tdew.
                        XQ = (D - Dbbl) / (Ddew - Dbbl)
                        T = XQ * Tdew + (1 - XQ) * Tbbl
                        Exit Sub
                    End If
                End If
            Else
                ' At or above Pc the search starts at Tc, and the second guess scales Tc by the
                ' square root of P over the pressure at Tc.
                FP_TD(Tc, D, Pcal)
                Tprev = Tc
                T = (P / Pcal) ^ 0.5 * Tprev
                FP_TD(T, D, Pcal)
            End If

            iter = 0
            ' The secant update on T stops at 1e-7 relative pressure agreement or after 21 steps,
            ' and the last T is kept either way.
            Do Until Math.Abs(Pcal - P) / P < 0.0000001 Or iter > 20
                Tsave = T
                T = T + (P - Pcal) * (T - Tprev) / (Pcal - Pprev)
                Tprev = Tsave
                Pprev = Pcal
                FP_TD(T, D, Pcal)
                iter = iter + 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Pressure from T and D is Ri·T·D·(1 + DFr_dD(Tau, Del)), with Tau = Tred/T and Del = D/Dred;
    ''' the saturation and inverse searches match pressures through it. In a debug build each call
    ''' also writes T, D·MolW and DFr_dD to the debug output.
    ''' </summary>
    Sub FP_TD(ByRef T As Double, ByRef D As Double, ByRef P As Double)
        If T < Trnmin Or D <= 0 Then P = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        P = Ri * T * D * (1 + DFr_dD(Tau, Del))
        Debug.Print("T=" & T & "  D=" & D * MolW & "  Frd=" & DFr_dD(Tau, Del))
    End Sub

    ''' <summary>
    ''' U = RMW·T·(TF0_dT(T) + TFr_dT(Tau, Del)); the F0-side term takes T itself, while the Fr-side
    ''' term takes the reduced Tau and Del.
    ''' </summary>
    Sub FU_TD(ByRef T As Double, ByRef D As Double, ByRef U As Double)
        If T < Trnmin Or D <= 0 Then U = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        U = RMW * T * (TF0_dT(T) + TFr_dT(Tau, Del))
    End Sub

    ''' <summary>
    ''' H adds RMW·T·(1 + DFr_dD) to the sum in FU_TD. FP_TD gives P/D = Ri·T·(1 + DFr_dD) and RMW =
    ''' Ri/MolW, so that extra term is P/(D·MolW) and H = U + P/(D·MolW).
    ''' </summary>
    Sub FH_TD(ByRef T As Double, ByRef D As Double, ByRef H As Double)
        If T < Trnmin Or D <= 0 Then H = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        H = RMW * T * (1 + TF0_dT(T) + TFr_dT(Tau, Del) + DFr_dD(Tau, Del))
    End Sub

    ''' <summary>
    ''' S = RMW·(TF0_dT + TFr_dT − F0 − Fr), so T·S equals the U of FU_TD minus the HE of FHE_TD at
    ''' the same state.
    ''' </summary>
    Sub FS_TD(ByRef T As Double, ByRef D As Double, ByRef S As Double)
        If T < Trnmin Or D <= 0 Then S = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        S = RMW * (-(F0(T, D) + Fr(Tau, Del)) + TF0_dT(T) + TFr_dT(Tau, Del))
    End Sub

    ''' <summary>
    ''' G = RMW·T·(1 + F0 + Fr + DFr_dD), which is the HE of FHE_TD plus the same P/(D·MolW) term
    ''' that FH_TD adds to U.
    ''' </summary>
    Sub FG_TD(ByRef T As Double, ByRef D As Double, ByRef G As Double)
        If T < Trnmin Or D <= 0 Then G = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        G = RMW * T * (1 + F0(T, D) + Fr(Tau, Del) + DFr_dD(Tau, Del))
    End Sub

    ''' <summary>
    ''' HE = RMW·T·(F0(T, D) + Fr(Tau, Del)); FS_TD and FG_TD are built on the same two terms.
    ''' </summary>
    Sub FHE_TD(ByRef T As Double, ByRef D As Double, ByRef HE As Double)
        If T < Trnmin Or D <= 0 Then HE = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        HE = RMW * T * (F0(T, D) + Fr(Tau, Del))
    End Sub

    ''' <summary>
    ''' Cv = −RMW·(T2F0_dTT(T) + T2Fr_dTT(Tau, Del)), and FCp_TD starts from the same two terms.
    ''' </summary>
    Sub FCv_TD(ByRef T As Double, ByRef D As Double, ByRef Cv As Double)
        If T < Trnmin Or D <= 0 Then Cv = -999
        Dim Del As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        Cv = RMW * (-T2F0_dTT(T) - T2Fr_dTT(Tau, Del))
    End Sub

    ''' <summary>
    ''' Cp adds (1 + DFrd − TDFr_dTD)²/(1 + 2·DFrd + D2Fr_dD2) to Cv/RMW before scaling by RMW.
    ''' FThC_TD uses the reciprocal of that same denominator for Chi, and Cp grows large as the
    ''' denominator nears zero.
    ''' </summary>
    Sub FCp_TD(ByRef T As Double, ByRef D As Double, ByRef Cp As Double)
        If T < Trnmin Or D <= 0 Then Cp = -999
        Dim Del, DFrd As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        DFrd = DFr_dD(Tau, Del)
        Cp = RMW * (-T2F0_dTT(T) - T2Fr_dTT(Tau, Del) + (1 + DFrd - TDFr_dTD(Tau, Del)) ^ 2 / (1 + 2 * DFrd + D2Fr_dD2(Tau, Del)))
    End Sub

    ''' <summary>
    ''' W² = 1000·RMW·T·(1 + 2·DFrd + D2Fr_dD2 + (1 + DFrd − TDFr_dTD)²/(Cv/RMW)), with Cv from
    ''' FCv_TD. Dividing by RMW removes its scaling, so the fraction uses the same unscaled Cv as
    ''' FCp_TD. The factor 1000 sits inside the square root and scales W by about 31.6. T below
    ''' Trnmin or D at or below 0 returns −999 without evaluating anything.
    ''' </summary>
    Sub FW_TD(ByRef T As Double, ByRef D As Double, ByRef W As Double)
        Dim Cv As Double
        If T < Trnmin Or D <= 0 Then
            W = -999
        Else
            Dim Del, DFrd As Double
            Dim Tau As Double = Tred / T
            Del = D / Dred
            FCv_TD(T, D, Cv)
            DFrd = DFr_dD(Tau, Del)
            Dim W2 As Double = 1000 * RMW * T * (1 + 2 * DFrd + D2Fr_dD2(Tau, Del) + (1 + DFrd - TDFr_dTD(Tau, Del)) ^ 2 / (Cv / RMW))
            W = Math.Sqrt(W2)
        End If
    End Sub

    ''' <summary>
    ''' Kappa = 2 + D2Fr_dD2/DFrd − (DFrd − TDFr_dTD)²/(DFrd·T2Fr_dTT). A DFrd of 0 makes the result
    ''' non-finite, and out-of-range T or D returns −999.
    ''' </summary>
    Sub FKappa_TD(ByRef T As Double, ByRef D As Double, ByRef Kappa As Double)
        If T < Trnmin Or D <= 0 Then
            Kappa = -999
        Else
            Dim Del, DFrd As Double
            Dim Tau As Double = Tred / T
            Del = D / Dred
            DFrd = DFr_dD(Tau, Del)
            Kappa = 2 + D2Fr_dD2(Tau, Del) / DFrd - (DFrd - TDFr_dTD(Tau, Del)) ^ 2 / (DFrd * T2Fr_dTT(Tau, Del))
        End If
    End Sub

    ''' <summary>
    ''' Thermal conductivity is the sum of ThC0, a polynomial in Tr = T/TredThC; ThCR, a sum of
    ''' cThCR·Tr^a·Dr^b terms; and ThCC, built from Xi. ThCC needs the viscosity from FVis_TD and
    ''' Cp, Cv and Chi from the Fr derivatives, and it is zero wherever Chi does not exceed
    ''' (Tref/T)·ChiRef.
    ''' </summary>
    Sub FThC_TD(ByRef T As Double, ByRef D As Double, ByRef ThC As Double)
        Dim Vis As Double
        Dim Cp, Cv, Dm, Dp, dD, Chi, ChiRef, Del, DFrd, D2Frdd, dPdD, Dr, GamC, GamExp As Double
        Dim kB, Nu, Omega0, OmegaC, Pm, Pp, Pi, Qd, R0, ThC0, ThCC, ThCR, Tr, Tref, Xi, Xi0, Tau As Double
        Dim i, j As Integer

        If T < Trnmin Or D < 0 Then ThC = -999
        Tr = T / TredThC
        Dr = D / DredThC

        ' ThC0 = cThC0(0) + Σ cThC0(i)·Tr^i for i from 1; with coefficients (a, b) and Tr = 1.2
        ' that is a + 1.2·b.
        ThC0 = cThC0(0)
        For i = 1 To nThC0 - 1
            ThC0 = ThC0 + cThC0(i) * Tr ^ i
        Next

        ThCR = 0
        For j = 0 To nThCR - 1
            ThCR = ThCR + cThCR(j, 0) * Tr ^ cThCR(j, 1) * Dr ^ cThCR(j, 2)
        Next

        ' These are fixed constants of ThCC: kB is the Boltzmann constant in J/K, Nu and GamExp
        ' form the exponent of Xi, and Tref is 1.5·Tc.
        Pi = 3.1415926
        GamC = ThCCGamma
        Xi0 = ThCCxi0
        Nu = 0.63
        R0 = ThCCR0
        GamExp = 1.239
        kB = 1.3805E-23
        Qd = ThCCqd
        Tref = 1.5 * Tc

        Tau = Tred / T
        Del = D / Dred
        FVis_TD(T, D, Vis)
        ' Vis is multiplied by 1000 before it enters ThCC.
        Vis = Vis * 1000

        dD = 0.0001
        Dm = D - dD
        Tau = Tred / T
        Del = Dm / Dred
        Pm = Ri * T * Dm * (1 + Del * DFr_dD(Tau, Del))
        Dp = D + dD
        Tau = Tred / T
        Del = Dp / Dred
        Pp = Ri * T * Dp * (1 + Del * DFr_dD(Tau, Del))
        dPdD = (Pm - Pp) / (Dm - Dp)

        Tau = Tred / T
        Del = D / Dred
        DFrd = DFr_dD(Tau, Del)
        D2Frdd = D2Fr_dD2(Tau, Del)
        dPdD = Ri * T * (1 + 2 * DFrd + D2Frdd)
        ' Chi, Cv and Cp are formed from the same derivative combinations as in FCp_TD, but with
        ' Ri in place of RMW.
        Chi = 1 / (Ri * T * (1 + 2 * DFrd + D2Frdd))
        Cv = Ri * (-T2F0_dTT(T) - T2Fr_dTT(Tau, Del))
        Cp = Ri * (-T2F0_dTT(T) - T2Fr_dTT(Tau, Del) + (1 + DFrd - TDFr_dTD(Tau, Del)) ^ 2 / (1 + 2 * DFrd + D2Frdd))

        Tref = 1.5 * Tc
        ' ChiRef evaluates the same expression at Tref but keeps the Del of the actual density, so
        ' both values lie at one density.
        Tau = Tred / Tref
        DFrd = DFr_dD(Tau, Del)
        D2Frdd = D2Fr_dD2(Tau, Del)
        ChiRef = 1 / (Ri * Tref * (1 + 2 * DFrd + D2Frdd))

        ' Xi grows as (Chi − (Tref/T)·ChiRef)^(Nu/GamExp). With Nu/GamExp = 0.63/1.239 ≈ 0.508,
        ' quadrupling that difference roughly doubles Xi.
        If Chi - Tref / T * ChiRef <= 0 Then
            ThCC = 0
        Else
            Xi = Xi0 * (Pc * D / (GamC * Dc ^ 2)) ^ (Nu / GamExp) * (Chi - Tref / T * ChiRef) ^ (Nu / GamExp)
            ' OmegaC and Omega0 both depend on Qd·Xi. ThCC is proportional to their difference and
            ' to D, Cp and T, and inversely proportional to Vis and Xi.
            OmegaC = 2 / Pi * ((Cp - Cv) / Cp * Math.Atan(Qd * Xi) + Cv / Cp * (Qd * Xi))
            Omega0 = 2 / Pi * (1 - Math.Exp(-1 / ((Qd * Xi) ^ (-1) + 1 / 3 * (Qd * Xi * Dc / D) ^ 2)))
            ThCC = D * 1.0E+9 * Cp * R0 * kB * T / (6 * Pi * Vis * Xi) * (OmegaC - Omega0)
        End If

        ThC = ThC0 + ThCR + ThCC
    End Sub

    ''' <summary>
    ''' Viscosity is Vis0, a polynomial in Tr = T/TredVis, plus VisR, a sum of cVisR·Tr^a·Dr^b terms
    ''' with an optional pole term.
    ''' </summary>
    Sub FVis_TD(ByRef T As Double, ByRef D As Double, ByRef Vis As Double)
        Dim Dcp, Dr As Double
        Dim Tr, Vis0, VisR As Double
        Dim i, j As Integer

        If T < Trnmin Or D < 0 Then Vis = -999
        Tr = T / TredVis
        Dr = D / DredVis

        Vis0 = cVis0(0)
        For i = 1 To nVis0 - 1
            Vis0 = Vis0 + cVis0(i) * Tr ^ i
        Next

        ' When cVisRcp(0) is nonzero, VisR starts from cVisRcp(0)·Dr·(1/(Dcp − Dr) − 1/Dcp) with
        ' Dcp = cVisRcp(1) + cVisRcp(2)·√Tr. The term is 0 at Dr = 0 and grows without bound as Dr
        ' nears Dcp; with Dcp = 3 and Dr = 1 the bracket is 1/2 − 1/3 = 1/6.
        If cVisRcp(0) = 0 Then
            VisR = 0
        Else
            Dcp = cVisRcp(1) + cVisRcp(2) * Tr ^ 0.5
            VisR = cVisRcp(0) * Dr * (1 / (Dcp - Dr) - 1 / Dcp)
        End If

        For j = 0 To nVisR - 1
            VisR = VisR + cVisR(j, 0) * Tr ^ cVisR(j, 1) * Dr ^ cVisR(j, 2)
        Next

        Vis = Vis0 + VisR
    End Sub

    ''' <summary>
    ''' Returns density and quality at T and H, using secant searches on the enthalpy from FH_TD or
    ''' interpolation in the two-phase band. T at or below 0.99·Trnmin, or H at or below −999, gives
    ''' −999, as does a search that passes 100 steps. For T at or above TcM, XQ is left unchanged.
    ''' </summary>
    Sub FD_TH(ByRef T As Double, ByRef H As Double, ByRef D As Double, ByRef XQ As Double)
        Dim Dbbl, Ddew, Hbbl, Hcal, Hdew, Pbbl, Pdew As Double
        Dim Dold, Slope, Hold As Double
        Dim iter As Integer

        If T <= 0.99 * Trnmin Or H <= -999 Then
            D = -999
        Else
            iter = 0
            ' At or above TcM the start depends on H. Above the enthalpy at density 0.0001, the
            ' secant starts from Drnmax and 0.9·Drnmax. Otherwise it starts from DcM, paired with
            ' 0.5·DcM when H exceeds the enthalpy at DcM and with 1.2·DcM when it does not.
            If T >= TcM Then
                D = 0.0001
                FH_TD(T, D, Hcal)
                If H > Hcal Then
                    D = Drnmax
                    FH_TD(T, D, Hcal)
                    D = 0.9 * Drnmax
                    Dold = Drnmax
                    Hold = Hcal
                Else
                    FH_TD(T, DcM, Hcal)
                    If H > Hcal Then
                        D = 0.5 * DcM
                    Else
                        D = 1.2 * DcM
                    End If
                    Dold = DcM
                    Hold = Hcal
                End If
                FH_TD(T, D, Hcal)
                Do Until Math.Abs((H - Hcal) / H) < 0.00000001
                    Slope = (D - Dold) / (Hcal - Hold)
                    Dold = D
                    Hold = Hcal
                    D = (H - Hcal) * Slope + D
                    FH_TD(T, D, Hcal)
                    iter = iter + 1
                    If iter > 100 Then
                        D = -999
                        Exit Sub
                    End If
                Loop
            Else
                ' Below TcM, H at or above the dew-point enthalpy is vapour, with the secant
                ' starting at half the dew density. H at or below the bubble-point enthalpy is
                ' liquid, starting at 1.05·Dbbl with a tighter 1e-9 tolerance. Each secant takes
                ' the saturation point as its other first point.
                FPdew_T(T, Pdew, Ddew)
                FH_TD(T, Ddew, Hdew)
                If H >= Hdew Then
                    XQ = 1
                    D = 0.5 * Ddew
                    FH_TD(T, D, Hcal)
                    Dold = Ddew
                    Hold = Hdew
                    Do Until Math.Abs((H - Hcal) / H) < 0.00000001
                        Slope = (D - Dold) / (Hcal - Hold)
                        Dold = D
                        Hold = Hcal
                        D = (H - Hcal) * Slope + D
                        FH_TD(T, D, Hcal)
                        iter = iter + 1
                        If iter > 100 Then
                            D = -999
                            Exit Sub
                        End If
                    Loop
                Else
                    FPbbl_T(T, Pbbl, Dbbl)
                    FH_TD(T, Dbbl, Hbbl)
                    If H <= Hbbl Then
                        XQ = 0
                        D = 1.05 * Dbbl
                        FH_TD(T, D, Hcal)
                        Dold = Dbbl
                        Hold = Hbbl
                        Do Until Math.Abs((H - Hcal) / H) < 0.000000001
                            Slope = (D - Dold) / (Hcal - Hold)
                            Dold = D
                            Hold = Hcal
                            D = (H - Hcal) * Slope + D
                            FH_TD(T, D, Hcal)
                            iter = iter + 1
                            If iter > 100 Then
                                D = -999
                                Exit Sub
                            End If
                        Loop
                    Else
                        ' Between those enthalpies XQ is the enthalpy fraction and D is linear in
                        ' XQ: an H 30 % of the way from Hbbl to Hdew gives XQ = 0.3 and D = Dbbl +
                        ' 0.3·(Ddew − Dbbl).
                        XQ = (H - Hbbl) / (Hdew - Hbbl)
                        D = XQ * (Ddew - Dbbl) + Dbbl
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns density and quality at T and S; it is the entropy counterpart of FD_TH, with a 1e-6
    ''' relative tolerance and a 101-step limit. A search that reaches the limit keeps its last
    ''' density rather than −999.
    ''' </summary>
    Sub FD_TS(ByRef T As Double, ByRef S As Double, ByRef D As Double, ByRef XQ As Double)
        Dim Dbbl, Ddew, Pbbl, Pdew, Sbbl, Scal, Sdew As Double
        Dim Coef, Dold, Slope, dVdS As Double
        Dim iter As Integer
        Dim Expo, Sold As Double

        If T <= 0.99 * Trnmin Or S <= -999 Then
            D = -999
        ElseIf T >= Tc Then
            XQ = 1
            FS_TD(T, Dc, Scal)
            If S > Scal Then
                Dold = Dc
                Sold = Scal
                D = 0.5 * Dc
                FS_TD(T, D, Scal)
                iter = 0
                Do Until Math.Abs((S - Scal) / S) < 0.000001 Or iter > 100
                    dVdS = (1 / D - 1 / Dold) / (Scal - Sold)
                    Dold = D
                    Sold = Scal
                    D = 1 / ((S - Scal) * dVdS + 1 / D)
                    If D <= 0 Then D = 0.4 * Dold
                    FS_TD(T, D, Scal)
                    iter = iter + 1
                Loop
            Else
                XQ = 0
                D = 1.05 * Dc
                Dold = Dc
                Sold = Scal
                FS_TD(T, D, Scal)
                iter = 0
                Do Until Math.Abs((S - Scal) / S) < 0.000001 Or iter > 100
                    Slope = (D - Dold) / (Scal - Sold)
                    Dold = D
                    Sold = Scal
                    D = (S - Scal) * Slope + D
                    FS_TD(T, D, Scal)
                    iter = iter + 1
                Loop
            End If
        Else
            FPdew_T(T, Pdew, Ddew)
            FS_TD(T, Ddew, Sdew)
            If S >= Sdew Then
                XQ = 1
                iter = 0
                D = Ddew
                Scal = Sdew
                ' For vapour the density is halved, at most six times, until S is reached or
                ' passed; if S is still higher, Drnmin becomes the lower point.
                Do
                    Dold = D
                    Sold = Scal
                    D = 0.5 * D
                    FS_TD(T, D, Scal)
                    iter = iter + 1
                Loop Until S <= Scal Or iter > 5
                If S >= Scal Then
                    Dold = D
                    Sold = Scal
                    D = Drnmin
                    FS_TD(T, D, Scal)
                Else
                End If
                ' The vapour refinement fits 1/D = Coef·S^Expo through the last two points and
                ' inverts it at S. If halving the density raised S from 1.7 to 1.8, Expo = ln
                ' 2/ln(1.8/1.7) ≈ 12.1.
                Expo = Math.Log(Dold / D) / Math.Log(Scal / Sold)
                Coef = 1 / D / Scal ^ Expo
                iter = 0
                Do Until Math.Abs((S - Scal) / S) < 0.000001 Or iter > 100
                    Dold = D
                    Sold = Scal
                    D = 1 / (Coef * S ^ Expo)
                    FS_TD(T, D, Scal)
                    Expo = Math.Log(Dold / D) / Math.Log(Scal / Sold)
                    Coef = 1 / D / Scal ^ Expo
                    iter = iter + 1
                Loop
            Else
                FPbbl_T(T, Pbbl, Dbbl)
                FS_TD(T, Dbbl, Sbbl)
                ' Liquid entropy uses a plain secant on D that starts from the bubble point.
                ' Between the bubble and dew entropies, XQ is the entropy fraction and D is linear
                ' in XQ.
                If S <= Sbbl Then
                    XQ = 0
                    D = 1.05 * Dbbl
                    FS_TD(T, D, Scal)
                    Dold = Dbbl
                    Sold = Sbbl
                    iter = 0
                    Do Until Math.Abs((S - Scal) / S) < 0.000001 Or iter > 100
                        Slope = (D - Dold) / (Scal - Sold)
                        Dold = D
                        Sold = Scal
                        D = (S - Scal) * Slope + D
                        FS_TD(T, D, Scal)
                        iter = iter + 1
                    Loop
                Else
                    XQ = (S - Sbbl) / (Sdew - Sbbl)
                    D = XQ * (Ddew - Dbbl) + Dbbl
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns T and D at P and H, without the near-critical Newton branch of FTD_PH and without
    ''' its −999 on a failed search. At or above PcM it marches T from TcM and refines with a
    ''' three-point power law. Below PcM it separates vapour, liquid and two-phase states by the dew
    ''' and bubble enthalpies at P. On the two-phase path only T is set, and D keeps its incoming
    ''' value.
    ''' </summary>
    Sub FTD_PH2(ByRef P As Double, ByRef H As Double, ByRef T As Double, ByRef D As Double)
        Dim Dbbl, Ddew, H3, Hbbl, Hcal, Hnew, Hdew, Tbbl, Tdew As Double
        Dim CpGuess, Coef, dT, H1, H2 As Double
        Dim iter As Integer
        Dim Expo, T1, T2, T3 As Double

        If P <= 0 Or H <= -999 Then
            T = -999
            D = -999
        Else
            iter = 0
            If P >= PcM Then
                FD_PT(P, TcM, D)
                FH_TD(TcM, D, Hcal)
                If Hcal > H Then
                    T1 = TcM
                    H1 = Hcal
                    ' The enthalpy gap is used directly as the temperature step, in effect a heat
                    ' capacity of 1. With Hcal − H = 12 the march tries TcM − 12, TcM − 24 and so
                    ' on, until the enthalpy falls to H or 51 steps pass.
                    dT = Hcal - H
                    Do
                        T2 = T1
                        H2 = H1
                        T1 = T1 - dT
                        FD_PT(P, T1, D)
                        FH_TD(T1, D, H1)
                        iter = iter + 1
                    Loop Until H1 <= H Or iter > 50
                    T3 = 0.5 * (T1 + T2)
                    FD_PT(P, T3, D)
                    FH_TD(T3, D, H3)
                Else
                    T2 = TcM
                    H2 = Hcal
                    ' Here Hcal − H is negative, so subtracting it raises T step by step until H
                    ' is reached.
                    dT = Hcal - H
                    Do
                        T1 = T2
                        H1 = H2
                        T2 = T2 - dT
                        FD_PT(P, T2, D)
                        FH_TD(T2, D, H2)
                        iter = iter + 1
                    Loop Until H2 >= H Or iter > 50
                    T3 = 0.5 * (T1 + T2)
                    FD_PT(P, T3, D)
                    FH_TD(T3, D, H3)
                End If
                ' T − T1 = Coef·|H − H1|^Expo is refitted through the fixed (T1,H1), the latest
                ' estimate and the one before it. The march and this loop share one budget of 51
                ' steps, because iter is not reset.
                Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                    Expo = Math.Log((T3 - T1) / (T2 - T1)) / Math.Log((H3 - H1) / (H2 - H1))
                    Coef = (T3 - T1) / Math.Abs(H3 - H1) ^ Expo
                    T = Coef * Math.Abs(H - H1) ^ Expo + T1
                    T3 = T2
                    H3 = H2
                    FD_PT(P, T, D)
                    FH_TD(T, D, Hcal)
                    H2 = Hcal
                    T2 = T
                    iter = iter + 1
                Loop
            Else
                FTdew_P(P, Tdew, Ddew)
                FH_TD(Tdew, Ddew, Hdew)
                ' For vapour, T marches up from Tdew in steps of (H − Hdew)/CpGuess with CpGuess =
                ' 1. A linear interpolation between the last two points follows, then a power-law
                ' refit that moves whichever bracket end lies on the same side of H as the
                ' previous estimate.
                If H >= Hdew Then
                    D = Ddew
                    CpGuess = 1
                    T2 = Tdew
                    H2 = Hdew
                    dT = (H - Hdew) / CpGuess
                    Do
                        H1 = H2
                        T1 = T2
                        T2 = T2 + dT
                        FD_PT(P, T2, D)
                        FH_TD(T2, D, H2)
                    Loop Until H <= H2
                    T = T1 + (H - H1) * (T2 - T1) / (H2 - H1)
                    FD_PT(P, T, D)
                    FH_TD(T, D, Hcal)
                    iter = 0
                    Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                        T3 = T
                        H3 = Hcal
                        Expo = Math.Log((T3 - T1) / (T2 - T1)) / Math.Log((H3 - H1) / (H2 - H1))
                        Coef = (T3 - T1) / Math.Abs(H3 - H1) ^ Expo
                        T = Coef * Math.Abs(H - H1) ^ Expo + T1
                        FD_PT(P, T, D)
                        FH_TD(T, D, Hcal)
                        If H3 > H Then
                            H2 = H3
                            T2 = T3
                        Else
                            H1 = H3
                            T1 = T3
                        End If
                        iter = iter + 1
                    Loop
                Else
                    FTbbl_P(P, Tbbl, Dbbl)
                    FH_TD(Tbbl, Dbbl, Hbbl)
                    ' For liquid, each step divides the enthalpy gap by CpGuess, which starts at
                    ' 5, and CpGuess is then replaced by the slope just observed, so the steps
                    ' become Newton-like. A first gap of −10 moves T by −2.
                    If H <= Hbbl Then
                        D = Dbbl
                        CpGuess = 5
                        T = Tbbl
                        Hcal = Hbbl
                        iter = 0
                        Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                            dT = (H - Hcal) / CpGuess
                            T = T + (H - Hcal) / CpGuess
                            FD_PT(P, T, D)
                            FH_TD(T, D, Hnew)
                            CpGuess = (Hnew - Hcal) / dT
                            Hcal = Hnew
                            iter = iter + 1
                        Loop
                    Else
                        ' For two-phase states, T is linear in the enthalpy fraction between the
                        ' bubble and dew states at P.
                        T = (H - Hbbl) / (Hdew - Hbbl) * (Tdew - Tbbl) + Tbbl
                    End If
                End If
            End If
            If iter > 50 Then T = T
        End If
    End Sub

    ''' <summary>
    ''' Returns T and D at P and H. Within 0.1 % of PcM and 5 % of HcM, it solves for P and H
    ''' together by Newton steps in T and D. Elsewhere it follows the same paths as FTD_PH2, but
    ''' sets T to −999 when the supercritical march or a refinement counter passes 50.
    ''' </summary>
    Sub FTD_PH(ByRef P As Double, ByRef H As Double, ByRef T As Double, ByRef D As Double)
        Dim D1, Dbbl, Ddew, H1, H2, H3, Hbbl, Hcal, Hnew, Hdew, P1, Pw, T1, Tbbl, Tdew As Double
        Dim CpGuess, Coef, dD, dHdD, dHdT, dPdD, dPdT, dT As Double
        Dim iter As Integer
        Dim Expo, T2, T3, Frac As Double

        If P <= 0.99 * Prnmin Or H <= -999 Then
            T = -999
            D = -999
        Else
            iter = 0
            If Math.Abs(P - PcM) / PcM < 0.001 And Math.Abs(H - HcM) / HcM < 0.05 Then
                ' The Newton start is the dew point at P when H is above the dew enthalpy, the
                ' bubble point when H is below the bubble enthalpy, or the critical point when P
                ' is at or above PcM. Between the bubble and dew enthalpies, the result is
                ' interpolated on the enthalpy fraction and returned at once.
                If P < PcM Then
                    FTdew_P(P, Tdew, Ddew)
                    FH_TD(Tdew, Ddew, Hdew)
                    If H > Hdew Then
                        P1 = P
                        T1 = Tdew
                        H1 = Hdew
                        D1 = Ddew
                    Else
                        FTbbl_P(P, Tbbl, Dbbl)
                        FH_TD(Tbbl, Dbbl, Hbbl)
                        If H < Hbbl Then
                            P1 = P
                            T1 = Tbbl
                            H1 = Hbbl
                            D1 = Dbbl
                        Else
                            Frac = (H - Hbbl) / (Hdew - Hbbl)
                            T = Frac * (Tdew - Tbbl) + Tbbl
                            D = Frac * (Ddew - Dbbl) + Dbbl
                            Exit Sub
                        End If
                    End If
                Else
                    P1 = PcM
                    D1 = DcM
                    T1 = TcM
                    H1 = HcM
                End If

                ' The first increments only set the finite-difference spacing: dT is the enthalpy
                ' gap taken as a temperature step, and dD is 1.
                dT = H1 - H
                dD = 1
                iter = 0
                ' Each pass takes forward differences of P and H in T and in D from (T1, D1) and
                ' solves the 2×2 system by elimination: dD = (ΔH − (∂H/∂T)/(∂P/∂T)·ΔP)/(∂H/∂D −
                ' ∂P/∂D·(∂H/∂T)/(∂P/∂T)) and dT = (ΔP − ∂P/∂D·dD)/(∂P/∂T). The steps just taken
                ' become the next difference spacing.
                Do
                    T = T1 + dT
                    D = D1 + dD
                    FP_TD(T, D1, Pw)
                    dPdT = (Pw - P1) / dT
                    FH_TD(T, D1, H2)
                    dHdT = (H2 - H1) / dT
                    FP_TD(T1, D, Pw)
                    dPdD = (Pw - P1) / dD
                    FH_TD(T1, D, H2)
                    dHdD = (H2 - H1) / dD
                    dD = (H - H1 - dHdT / dPdT * (P - P1)) / (dHdD - dPdD * dHdT / dPdT)
                    dT = (P - P1) / dPdT - dPdD / dPdT * dD
                    T = T1 + dT
                    D = D1 + dD
                    FP_TD(T, D, P1)
                    FH_TD(T, D, H1)
                    ' T1 and D1 move to the new state. The loop stops when P and H both agree
                    ' within 1e-6 relative, because VB's And binds tighter than Or, or after 31
                    ' passes.
                    T1 = T
                    D1 = D
                    iter = iter + 1
                Loop Until Math.Abs(P - P1) / P < 0.000001 And Math.Abs(H - H1) / H < 0.000001 Or iter > 30
            Else
                ' Away from the critical point the branches repeat those of FTD_PH2.
                If P >= PcM Then
                    FD_PT(P, TcM, D)
                    FH_TD(TcM, D, Hcal)
                    If Hcal > H Then
                        T1 = TcM
                        H1 = Hcal
                        dT = Hcal - H
                        Do
                            T2 = T1
                            H2 = H1
                            T1 = T1 - dT
                            FD_PT(P, T1, D)
                            FH_TD(T1, D, H1)
                            iter = iter + 1
                        Loop Until H1 <= H Or iter > 50
                        ' A march that passes 50 steps without reaching H returns T = −999 and
                        ' leaves D at the last state tried.
                        If iter > 50 Then
                            T = -999
                            Exit Sub
                        End If
                        T3 = 0.5 * (T1 + T2)
                        FD_PT(P, T3, D)
                        FH_TD(T3, D, H3)
                    Else
                        T2 = TcM
                        H2 = Hcal
                        dT = Hcal - H
                        Do
                            T1 = T2
                            H1 = H2
                            T2 = T2 - dT
                            FD_PT(P, T2, D)
                            FH_TD(T2, D, H2)
                            iter = iter + 1
                        Loop Until H2 >= H Or iter > 50
                        T3 = 0.5 * (T1 + T2)
                        FD_PT(P, T3, D)
                        FH_TD(T3, D, H3)
                    End If
                    Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                        If T2 - T1 = 0 Or H2 - H1 = 0 Then MsgBox("FTD_PHエラー", MsgBoxStyle.OkOnly)
                        Expo = Math.Log((T3 - T1) / (T2 - T1)) / Math.Log((H3 - H1) / (H2 - H1))
                        Coef = (T3 - T1) / Math.Abs(H3 - H1) ^ Expo
                        T = Coef * Math.Abs(H - H1) ^ Expo + T1
                        T3 = T2
                        H3 = H2
                        FD_PT(P, T, D)
                        FH_TD(T, D, Hcal)
                        H2 = Hcal
                        T2 = T
                        iter = iter + 1
                    Loop
                Else
                    FTdew_P(P, Tdew, Ddew)
                    FH_TD(Tdew, Ddew, Hdew)
                    If H >= Hdew Then
                        D = Ddew
                        CpGuess = 1
                        T2 = Tdew
                        H2 = Hdew
                        dT = (H - Hdew) / CpGuess
                        Do
                            H1 = H2
                            T1 = T2
                            T2 = T2 + dT
                            FD_PT(P, T2, D)
                            FH_TD(T2, D, H2)
                        Loop Until H <= H2
                        T = T1 + (H - H1) * (T2 - T1) / (H2 - H1)
                        FD_PT(P, T, D)
                        FH_TD(T, D, Hcal)
                        iter = 0
                        Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                            T3 = T
                            H3 = Hcal
                            Expo = Math.Log((T3 - T1) / (T2 - T1)) / Math.Log((H3 - H1) / (H2 - H1))
                            Coef = (T3 - T1) / Math.Abs(H3 - H1) ^ Expo
                            T = Coef * Math.Abs(H - H1) ^ Expo + T1
                            FD_PT(P, T, D)
                            FH_TD(T, D, Hcal)
                            If H3 > H Then
                                H2 = H3
                                T2 = T3
                            Else
                                H1 = H3
                                T1 = T3
                            End If
                            iter = iter + 1
                        Loop
                    Else
                        FTbbl_P(P, Tbbl, Dbbl)
                        FH_TD(Tbbl, Dbbl, Hbbl)
                        If H <= Hbbl Then
                            D = Dbbl
                            CpGuess = 5
                            T = Tbbl
                            Hcal = Hbbl
                            iter = 0
                            Do Until Math.Abs((H - Hcal) / H) < 0.000001 Or iter > 50
                                dT = (H - Hcal) / CpGuess
                                T = T + (H - Hcal) / CpGuess
                                FD_PT(P, T, D)
                                FH_TD(T, D, Hnew)
                                CpGuess = (Hnew - Hcal) / dT
                                Hcal = Hnew
                                iter = iter + 1
                            Loop
                        Else
                            T = (H - Hbbl) / (Hdew - Hbbl) * (Tdew - Tbbl) + Tbbl
                        End If
                    End If
                End If
                ' Any path whose counter passed 50 ends with T = −999.
                If iter > 50 Then T = -999
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns T and D at P and S. Near the critical point (P above 0.999·PcM, S within 10 % of its
    ''' value at TcM) it uses the Newton step of FTD_PH; elsewhere it searches T with D from FD_PT.
    ''' </summary>
    Sub FTD_PS(ByRef P As Double, ByRef S As Double, ByRef T As Double, ByRef D As Double)
        Dim CpGuess, D1, Dbbl, Ddew As Double
        Dim iter As Integer
        Dim P1, Pw, S1, Sw, Sbbl, Sold, Snew, Sdew, T1, Tbbl, Tdew As Double
        Dim dD, dPdD, dPdT, dSdD, dSdT, dT, Frac As Double

        If P <= 0.99 * Prnmin Or S <= -999 Then
            T = -999
            D = -999
        Else
            If P > 0.999 * PcM Then
                FD_PT(P, TcM, D)
                FS_TD(TcM, D, Sold)
                If Math.Abs(S - Sold) / Sold < 0.1 Then
                    If P < PcM Then
                        FTdew_P(P, Tdew, Ddew)
                        FS_TD(Tdew, Ddew, Sdew)
                        If S > Sdew Then
                            P1 = P
                            T1 = Tdew
                            S1 = Sdew
                            D1 = Ddew
                        Else
                            FTbbl_P(P, Tbbl, Dbbl)
                            FS_TD(Tbbl, Dbbl, Sbbl)
                            If S < Sbbl Then
                                P1 = P
                                T1 = Tbbl
                                S1 = Sbbl
                                D1 = Dbbl
                            Else
                                Frac = (S - Sbbl) / (Sdew - Sbbl)
                                T = Frac * (Tdew - Tbbl) + Tbbl
                                D = Frac * (Ddew - Dbbl) + Dbbl
                                Exit Sub
                            End If
                        End If
                    Else
                        P1 = P
                        D1 = D
                        T1 = TcM
                        S1 = Sold
                    End If

                    ' The first T increment is the entropy gap times Tc, and the first D increment
                    ' is 1; as in FTD_PH, they only set the spacing for the first finite
                    ' differences.
                    dT = (S1 - S) * Tc
                    dD = 1
                    iter = 0
                    Do
                        T = T1 + dT
                        D = D1 + dD
                        FP_TD(T, D1, Pw)
                        dPdT = (Pw - P1) / dT
                        FS_TD(T, D1, Sw)
                        dSdT = (Sw - S1) / dT
                        FP_TD(T1, D, Pw)
                        dPdD = (Pw - P1) / dD
                        FS_TD(T1, D, Sw)
                        dSdD = (Sw - S1) / dD
                        ' This is the same elimination as in FTD_PH, with S in place of H. The
                        ' loop exits on 1e-6 relative agreement in both P and S or after 31
                        ' passes, and returns without setting −999.
                        dD = (S - S1 - dSdT / dPdT * (P - P1)) / (dSdD - dPdD * dSdT / dPdT)
                        dT = (P - P1) / dPdT - dPdD / dPdT * dD
                        T = T1 + dT
                        D = D1 + dD
                        FP_TD(T, D, P1)
                        FS_TD(T, D, S1)
                        T1 = T
                        D1 = D
                        iter = iter + 1
                    Loop Until Math.Abs(P - P1) / P < 0.000001 And Math.Abs(S - S1) / S < 0.000001 Or iter > 30
                    Exit Sub
                End If
            End If

            ' At or above Pc, outside the near-critical band, T starts at TcM, and each step
            ' assumes S rises as CpGuess·ln T: T = T1·exp((S − Sold)/CpGuess). CpGuess is then
            ' reset to the observed ΔS/ln(T/T1). With CpGuess = 1 and a gap of 0.05, T rises by
            ' about 5.1 %. T is floored at Trnmin, and a −999 from FD_PT returns T = −999.
            If P >= Pc Then
                FD_PT(P, TcM, D)
                FS_TD(TcM, D, Sold)
                CpGuess = 1
                T1 = TcM
                iter = 0
                Do Until Math.Abs(S - Sold) / S < 0.000001 Or iter > 50
                    T = T1 * Math.Exp((S - Sold) / CpGuess)
                    If T < Trnmin Then T = Trnmin
                    FD_PT(P, T, D)
                    If D = -999 Then
                        T = -999
                        Exit Sub
                    End If
                    FS_TD(T, D, Snew)
                    CpGuess = (Snew - Sold) / Math.Log(T / T1)
                    Sold = Snew
                    T1 = T
                    iter = iter + 1
                Loop
            Else
                FTdew_P(P, Tdew, Ddew)
                FS_TD(Tdew, Ddew, Sdew)
                ' Vapour uses the same update, starting from the dew point. Liquid starts CpGuess
                ' from FCp_TD at the bubble point and keeps T below Tbbl: any step that reaches
                ' Tbbl is pulled back to the midpoint of Tbbl and the last T.
                If S >= Sdew Then
                    CpGuess = 1
                    T = Tdew
                    T1 = T
                    Sold = Sdew
                    iter = 0
                    Do Until Math.Abs((S - Sold) / S) < 0.000001 Or iter > 50
                        T = T1 * Math.Exp((S - Sold) / CpGuess)
                        FD_PT(P, T, D)
                        FS_TD(T, D, Snew)
                        CpGuess = (Snew - Sold) / Math.Log(T / T1)
                        Sold = Snew
                        T1 = T
                        iter = iter + 1
                    Loop
                Else
                    FTbbl_P(P, Tbbl, Dbbl)
                    FS_TD(Tbbl, Dbbl, Sbbl)
                    If S <= Sbbl Then
                        FCp_TD(Tbbl, Dbbl, CpGuess)
                        T = Tbbl
                        T1 = T
                        Sold = Sbbl
                        iter = 0
                        Do Until Math.Abs((S - Sold) / S) < 0.000001 Or iter > 50
                            T = T1 * Math.Exp((S - Sold) / CpGuess)
                            If T >= Tbbl Then T = 0.5 * (Tbbl + T1)
                            If T < 0.99 * Trnmin Then T = Trnmin
                            FD_PT(P, T, D)
                            FS_TD(T, D, Snew)
                            CpGuess = (Snew - Sold) / Math.Log(T / T1)
                            Sold = Snew
                            T1 = T
                            iter = iter + 1
                        Loop
                    Else
                        ' For two-phase states, T is linear in the entropy fraction, and D is not
                        ' assigned on this path.
                        T = (S - Sbbl) / (Sdew - Sbbl) * (Tdew - Tbbl) + Tbbl
                    End If
                End If
            End If
            ' A search whose counter passed 50 is only reported to the debug output; T and D keep
            ' their last values.
            If iter > 50 Then Debug.Print("FTD_PS P=" & P & " S=" & S)
        End If
    End Sub

    ''' <summary>
    ''' Returns F = exp(LnF)·Pcal, with Pcal from FP_TD. When Fr and DFrd are both 0, Pcal = D·Ri·T,
    ''' LnF = 0 and F equals Pcal. This routine does no range test.
    ''' </summary>
    Sub FFug_TD(ByRef T As Double, ByRef D As Double, ByRef F As Double)
        Dim Del, DFrd As Double
        Dim Pcal, LnF As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        DFrd = DFr_dD(Tau, Del)
        FP_TD(T, D, Pcal)
        ' LnF is the log fugacity coefficient Fr + DFrd - ln Z, with Z = Pcal/(D·Ri·T).
        LnF = -Math.Log(Pcal / D / Ri / T) + Fr(Tau, Del) + DFrd
        F = Math.Exp(LnF) * Pcal
    End Sub

    ''' <summary>
    ''' Computes two-phase properties at P and T from the bubble and dew states at P plus fitted
    ''' corrections. Frac places T between Tbbl and Tdew, and each correction is a sum of
    ''' c·Frac^a·LnPr^b terms with LnPr = ln(Predap/P): added to H and S, relative for D and Cp.
    ''' Liquid-side sums use Frac and vapour-side sums use 1 − Frac. When Tbbl and Tdew differ by
    ''' 0.001 or less, the fits are skipped, XQ is 1 and the saturated values are returned.
    ''' </summary>
    Sub FVLeq_PT(ByRef P As Double, ByRef T As Double, ByRef XQ As Double, ByRef D As Double, ByRef H As Double, ByRef S As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FTbbl_P(P, Tbbl, Dbbl)
        FTdew_P(P, Tdew, Ddew)
        If Math.Abs(Tdew - Tbbl) > 0.001 Then
            Dim i As Integer
            Dim LnPr, Pratio As Double
            Dim Frac As Double = (T - Tbbl) / (Tdew - Tbbl)
            Pratio = Predap / P
            LnPr = Math.Log(Pratio)

            XQ = 0
            For i = 0 To nXQ - 1
                XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
            Next
            ' XQ = Frac + Frac·(1 − Frac)·sum, so it equals Frac at both ends whatever the
            ' coefficients are. With Frac = 0.5 and one constant term of 0.2, XQ = 0.5 + 0.25·0.2
            ' = 0.55.
            XQ = Frac + Frac * (1 - Frac) * XQ

            FH_TD(Tbbl, Dbbl, Hbbl)
            Hsl = Hbbl
            For i = 0 To nHsl - 1
                Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
            Next
            FH_TD(Tdew, Ddew, Hdew)
            Hsv = Hdew
            For i = 0 To nHsv - 1
                Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
            Next
            H = Hsl + XQ * (Hsv - Hsl)

            FS_TD(Tbbl, Dbbl, Sbbl)
            Ssl = Sbbl
            For i = 0 To nSsl - 1
                Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
            Next
            FS_TD(Tdew, Ddew, Sdew)
            Ssv = Sdew
            For i = 0 To nSsv - 1
                Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
            Next
            S = Ssl + XQ * (Ssv - Ssl)

            Dsl = 0
            For i = 0 To nDsl - 1
                Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
            Next
            ' Densities and heat capacities use the sum as a relative correction: a sum of −0.02
            ' gives Dsl = 0.98·Dbbl.
            Dsl = Dbbl * (1 + Dsl)
            Dsv = 0
            For i = 0 To nDsv - 1
                Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
            Next
            Dsv = Ddew * (1 + Dsv)
            D = Dsl + XQ * (Dsv - Dsl)

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            XQ = 1
            FH_TD(Tbbl, Dbbl, Hsl)
            FH_TD(Tdew, Ddew, Hsv)
            FS_TD(Tbbl, Dbbl, Ssl)
            FS_TD(Tdew, Ddew, Ssv)
            FCp_TD(Tbbl, Dbbl, Cpsl)
            FCp_TD(Tdew, Ddew, Cpsv)
            H = Hsl + XQ * (Hsv - Hsl)
            S = Ssl + XQ * (Ssv - Ssl)
            Dsl = Dbbl
            Dsv = Ddew
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at P and D. It searches for the Frac whose blended density Dsl +
    ''' XQ·(Dsv − Dsl) equals D, sets T linear in that Frac, and evaluates the other properties as
    ''' FVLeq_PT does.
    ''' </summary>
    Sub FVLeq_PD(ByRef P As Double, ByRef D As Double,
                 ByRef XQ As Double, ByRef T As Double, ByRef H As Double, ByRef S As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FTbbl_P(P, Tbbl, Dbbl)
        FTdew_P(P, Tdew, Ddew)
        Dim Dcal As Double
        Dim i As Integer
        Dim LnPr, Pratio, Frac As Double
        If Math.Abs(Tdew - Tbbl) > 0.001 Then
            Frac = (D - Dbbl) / (Ddew - Dbbl)
            Pratio = Predap / P
            LnPr = Math.Log(Pratio)
            ' Dcal starts equal to D, so the first pass keeps the linear estimate. Each later pass
            ' shifts Frac by the density error over Ddew − Dbbl until the relative error is below
            ' 1e-5. A shortfall of 5 with Ddew − Dbbl = −500 moves Frac by −0.01.
            Dcal = D
            Do
                Frac = Frac + (D - Dcal) / (Ddew - Dbbl)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ
                Dsl = 0
                For i = 0 To nDsl - 1
                    Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
                Next
                Dsl = Dbbl * (1 + Dsl)
                Dsv = 0
                For i = 0 To nDsv - 1
                    Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
                Next
                Dsv = Ddew * (1 + Dsv)
                Dcal = Dsl + XQ * (Dsv - Dsl)
            Loop Until Math.Abs((D - Dcal) / D) < 0.00001

            T = Frac * (Tdew - Tbbl) + Tbbl

            FH_TD(Tbbl, Dbbl, Hbbl)
            Hsl = Hbbl
            For i = 0 To nHsl - 1
                Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
            Next
            FH_TD(Tdew, Ddew, Hdew)
            Hsv = Hdew
            For i = 0 To nHsv - 1
                Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
            Next
            H = Hsl + XQ * (Hsv - Hsl)

            FS_TD(Tbbl, Dbbl, Sbbl)
            Ssl = Sbbl
            For i = 0 To nSsl - 1
                Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
            Next
            FS_TD(Tdew, Ddew, Sdew)
            Ssv = Sdew
            For i = 0 To nSsv - 1
                Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
            Next
            S = Ssl + XQ * (Ssv - Ssl)

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            ' Without temperature glide, XQ is the density fraction clipped to 0..1, and T, H and
            ' S are linear in it.
            XQ = (D - Dbbl) / (Ddew - Dbbl)
            If XQ > 1 Then
                XQ = 1
            ElseIf XQ < 0 Then
                XQ = 0
            End If
            T = XQ * (Tdew - Tbbl) + Tbbl
            FH_TD(Tbbl, Dbbl, Hsl)
            FH_TD(Tdew, Ddew, Hsv)
            H = XQ * (Hsv - Hsl) + Hsl
            Dsl = Dbbl
            Dsv = Ddew
            FS_TD(Tbbl, Dbbl, Ssl)
            FS_TD(Tdew, Ddew, Ssv)
            S = XQ * (Ssv - Ssl) + Ssl
            FCp_TD(Tbbl, Dbbl, Cpsl)
            FCp_TD(Tdew, Ddew, Cpsv)
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at P and H. It works like FVLeq_PD but matches the blended
    ''' enthalpy Hsl + XQ·(Hsv − Hsl) to H within 0.001 absolute; D is then the blended density at
    ''' the final XQ.
    ''' </summary>
    Sub FVLeq_PH(ByRef P As Double, ByRef H As Double, ByRef XQ As Double, ByRef T As Double, ByRef D As Double, ByRef S As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FTbbl_P(P, Tbbl, Dbbl)
        FTdew_P(P, Tdew, Ddew)
        Dim Hcal As Double
        Dim i As Integer
        Dim LnPr, Pratio, Frac As Double
        If Math.Abs(Tdew - Tbbl) > 0.001 Then
            Pratio = Predap / P
            LnPr = Math.Log(Pratio)
            FH_TD(Tbbl, Dbbl, Hbbl)
            FH_TD(Tdew, Ddew, Hdew)
            Frac = (H - Hbbl) / (Hdew - Hbbl)
            Hcal = H
            Do
                Frac = Frac + (H - Hcal) / (Hdew - Hbbl)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ
                Hsl = Hbbl
                For i = 0 To nHsl - 1
                    Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
                Next
                Hsv = Hdew
                For i = 0 To nHsv - 1
                    Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
                Next
                Hcal = Hsl + XQ * (Hsv - Hsl)
            Loop Until Math.Abs(H - Hcal) < 0.001

            T = Tbbl + Frac * (Tdew - Tbbl)

            FS_TD(Tbbl, Dbbl, Sbbl)
            Ssl = Sbbl
            For i = 0 To nSsl - 1
                Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
            Next
            FS_TD(Tdew, Ddew, Sdew)
            Ssv = Sdew
            For i = 0 To nSsv - 1
                Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
            Next
            S = Ssl + XQ * (Ssv - Ssl)

            Dsl = 0
            For i = 0 To nDsl - 1
                Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
            Next
            Dsl = Dbbl * (1 + Dsl)
            Dsv = 0
            For i = 0 To nDsv - 1
                Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
            Next
            Dsv = Ddew * (1 + Dsv)
            D = XQ * (Dsv - Dsl) + Dsl

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            FH_TD(Tbbl, Dbbl, Hsl)
            FH_TD(Tdew, Ddew, Hsv)
            ' Without glide, XQ is the enthalpy fraction clipped to 0..1.
            XQ = (H - Hsl) / (Hsv - Hsl)
            If XQ > 1 Then
                XQ = 1
            ElseIf XQ < 0 Then
                XQ = 0
            End If
            T = XQ * (Tdew - Tbbl) + Tbbl
            Dsl = Dbbl
            Dsv = Ddew
            D = XQ * (Dsv - Dsl) + Dsl
            FS_TD(Tbbl, Dbbl, Ssl)
            FS_TD(Tdew, Ddew, Ssv)
            S = XQ * (Ssv - Ssl) + Ssl
            FCp_TD(Tbbl, Dbbl, Cpsl)
            FCp_TD(Tdew, Ddew, Cpsv)
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at P and S with the same scheme as FVLeq_PH, using entropy and
    ''' converging to 1e-6 absolute.
    ''' </summary>
    Sub FVLeq_PS(ByRef P As Double, ByRef S As Double, ByRef XQ As Double, ByRef T As Double, ByRef D As Double, ByRef H As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FTbbl_P(P, Tbbl, Dbbl)
        FTdew_P(P, Tdew, Ddew)
        Dim i As Integer
        Dim LnPr, Pratio, Frac, Scal As Double
        If Math.Abs(Tdew - Tbbl) > 0.001 Then
            Pratio = Predap / P
            LnPr = Math.Log(Pratio)
            FS_TD(Tbbl, Dbbl, Sbbl)
            FS_TD(Tdew, Ddew, Sdew)
            Frac = (S - Sbbl) / (Sdew - Sbbl)
            Scal = S
            Do
                Frac = Frac + (S - Scal) / (Sdew - Sbbl)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ
                Ssl = Sbbl
                For i = 0 To nSsl - 1
                    Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
                Next
                Ssv = Sdew
                For i = 0 To nSsv - 1
                    Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
                Next
                Scal = Ssl + XQ * (Ssv - Ssl)
            Loop Until Math.Abs(S - Scal) < 0.000001

            T = Tbbl + Frac * (Tdew - Tbbl)

            FH_TD(Tbbl, Dbbl, Hbbl)
            Hsl = Hbbl
            For i = 0 To nHsl - 1
                Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
            Next
            FH_TD(Tdew, Ddew, Hdew)
            Hsv = Hdew
            For i = 0 To nHsv - 1
                Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
            Next
            H = Hsl + XQ * (Hsv - Hsl)

            Dsl = 0
            For i = 0 To nDsl - 1
                Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
            Next
            Dsl = Dbbl * (1 + Dsl)
            Dsv = 0
            For i = 0 To nDsv - 1
                Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
            Next
            Dsv = Ddew * (1 + Dsv)
            D = XQ * (Dsv - Dsl) + Dsl

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            FS_TD(Tbbl, Dbbl, Ssl)
            FS_TD(Tdew, Ddew, Ssv)
            XQ = (S - Ssl) / (Ssv - Ssl)
            If XQ > 1 Then
                XQ = 1
            ElseIf XQ < 0 Then
                XQ = 0
            End If
            T = XQ * (Tdew - Tbbl) + Tbbl
            Dsl = Dbbl
            Dsv = Ddew
            D = XQ * (Dsv - Dsl) + Dsl
            FH_TD(Tbbl, Dbbl, Hsl)
            FH_TD(Tdew, Ddew, Hsv)
            H = XQ * (Hsv - Hsl) + Hsl
            FCp_TD(Tbbl, Dbbl, Cpsl)
            FCp_TD(Tdew, Ddew, Cpsv)
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at T and D. P is unknown here, so for each trial Frac an inner
    ''' loop moves P until T sits at that Frac between the FTbbl_P and FTdew_P temperatures at P.
    ''' The outer loop then adjusts Frac until the blended density matches D to 1e-5 relative.
    ''' </summary>
    Sub FVLeq_TD(ByRef T As Double, ByRef D As Double, ByRef XQ As Double, ByRef P As Double, ByRef H As Double, ByRef S As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Pbbl, Pdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FPbbl_T(T, Pbbl, Dbbl)
        FPdew_T(T, Pdew, Ddew)
        Dim Dcal As Double
        Dim i As Integer
        Dim LnPr, Pratio, Frac, FracCal As Double
        If Math.Abs(Pdew - Pbbl) > 0.001 Then
            Frac = (D - Dbbl) / (Ddew - Dbbl)
            P = Pbbl + Frac * (Pdew - Pbbl)
            Dcal = D
            Do
                Frac = Frac + (D - Dcal) / (Ddew - Dbbl)
                FracCal = Frac
                Do
                    ' The inner pressure step is (Frac − FracCal) times Pdew − Pbbl, the
                    ' saturation pressures at T, which stay fixed. On the first pass FracCal
                    ' equals Frac, so P is unchanged and only the bubble and dew temperatures and
                    ' densities at P are refreshed. Those densities replace the Dbbl and Ddew
                    ' obtained at T.
                    P = P + (Frac - FracCal) * (Pdew - Pbbl)
                    FTbbl_P(P, Tbbl, Dbbl)
                    FTdew_P(P, Tdew, Ddew)
                    FracCal = (T - Tbbl) / (Tdew - Tbbl)
                Loop Until Math.Abs(Frac - FracCal) < 0.00001

                Pratio = Predap / P
                LnPr = Math.Log(Pratio)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ
                Dsl = 0
                For i = 0 To nDsl - 1
                    Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
                Next
                Dsl = Dbbl * (1 + Dsl)
                Dsv = 0
                For i = 0 To nDsv - 1
                    Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
                Next
                Dsv = Ddew * (1 + Dsv)
                Dcal = Dsl + XQ * (Dsv - Dsl)
            Loop Until Math.Abs((D - Dcal) / D) < 0.00001

            ' XQ is recomputed from the final Frac and LnPr, which gives the value from the last
            ' pass.
            XQ = 0
            For i = 0 To nXQ - 1
                XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
            Next
            XQ = Frac + Frac * (1 - Frac) * XQ

            FH_TD(Tbbl, Dbbl, Hbbl)
            Hsl = Hbbl
            For i = 0 To nHsl - 1
                Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
            Next
            FH_TD(Tdew, Ddew, Hdew)
            Hsv = Hdew
            For i = 0 To nHsv - 1
                Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
            Next
            H = Hsl + XQ * (Hsv - Hsl)

            FS_TD(Tbbl, Dbbl, Sbbl)
            Ssl = Sbbl
            For i = 0 To nSsl - 1
                Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
            Next
            FS_TD(Tdew, Ddew, Sdew)
            Ssv = Sdew
            For i = 0 To nSsv - 1
                Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
            Next
            S = Ssl + XQ * (Ssv - Ssl)

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            ' Without glide, XQ is the density fraction clipped to 0..1, P is linear in it, and
            ' the end states are taken at T with the saturated densities.
            XQ = (D - Dbbl) / (Ddew - Dbbl)
            If XQ > 1 Then
                XQ = 1
            ElseIf XQ < 0 Then
                XQ = 0
            End If
            P = XQ * (Pdew - Pbbl) + Pbbl
            Dsl = Dbbl
            Dsv = Ddew
            FH_TD(T, Dbbl, Hbbl)
            Hsl = Hbbl
            FH_TD(T, Ddew, Hdew)
            Hsv = Hdew
            H = XQ * (Hsv - Hsl) + Hsl
            FS_TD(T, Dbbl, Sbbl)
            Ssl = Sbbl
            FS_TD(T, Ddew, Sdew)
            Ssv = Sdew
            S = XQ * (Ssv - Ssl) + Ssl
            FCp_TD(T, Dbbl, Cpbbl)
            Cpsl = Cpbbl
            FCp_TD(T, Ddew, Cpdew)
            Cpsv = Cpdew
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at T and H. As in FVLeq_TD, an inner loop ties P to Frac, but the
    ''' outer loop matches the blended enthalpy within 0.001 absolute by a secant on Frac.
    ''' </summary>
    Sub FVLeq_TH(ByRef T As Double, ByRef H As Double, ByRef XQ As Double, ByRef P As Double, ByRef D As Double, ByRef S As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, dFdH, Hbbl, Hdew, Pbbl, Pdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FPbbl_T(T, Pbbl, Dbbl)
        FPdew_T(T, Pdew, Ddew)
        FH_TD(T, Dbbl, Hbbl)
        FH_TD(T, Ddew, Hdew)
        Dim dFrac, Hcal, HcalOld As Double
        Dim i As Integer
        Dim LnPr, Pratio, Frac, FracOld, FracCal As Double
        If Math.Abs(Pdew - Pbbl) > 0.001 Then
            Frac = (H - Hbbl) / (Hdew - Hbbl)
            P = Pbbl + Frac * (Pdew - Pbbl)
            Hcal = Hbbl
            dFrac = Frac
            Do
                ' dFdH is 0 on the first pass, so Frac keeps its linear estimate; after that the
                ' step is the enthalpy error times the last observed dFrac/ΔHcal. HcalOld starts
                ' at Hbbl and dFrac at Frac, so the first slope is Frac/(Hcal − Hbbl).
                If dFdH = 0 Then
                Else
                    dFrac = (H - Hcal) * dFdH
                    FracOld = Frac
                    Frac = Frac + dFrac
                    ' A step that drives Frac negative is replaced by half the previous Frac, and
                    ' dFrac records that actual change, −Frac, for the next slope.
                    If Frac < 0 Then
                        Frac = FracOld * 0.5
                        dFrac = -Frac
                    End If
                End If

                FracCal = Frac
                Do
                    P = P + (Frac - FracCal) * (Pdew - Pbbl)
                    FTbbl_P(P, Tbbl, Dbbl)
                    FTdew_P(P, Tdew, Ddew)
                    FracCal = (T - Tbbl) / (Tdew - Tbbl)
                Loop Until Math.Abs(Frac - FracCal) < 0.000001

                Pratio = Predap / P
                LnPr = Math.Log(Pratio)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ
                ' XQ is capped at 1 before the enthalpies are blended.
                If XQ > 1 Then XQ = 1

                FH_TD(Tbbl, Dbbl, Hbbl)
                Hsl = Hbbl
                For i = 0 To nHsl - 1
                    Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
                Next
                FH_TD(Tdew, Ddew, Hdew)
                Hsv = Hdew
                For i = 0 To nHsv - 1
                    Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
                Next
                HcalOld = Hcal
                Hcal = Hsl + XQ * (Hsv - Hsl)
                dFdH = dFrac / (Hcal - HcalOld)
            Loop Until Math.Abs(H - Hcal) < 0.001

            Dsl = 0
            For i = 0 To nDsl - 1
                Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
            Next
            Dsl = Dbbl * (1 + Dsl)
            Dsv = 0
            For i = 0 To nDsv - 1
                Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
            Next
            Dsv = Ddew * (1 + Dsv)
            D = Dsl + XQ * (Dsv - Dsl)

            FS_TD(Tbbl, Dbbl, Sbbl)
            Ssl = Sbbl
            For i = 0 To nSsl - 1
                Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
            Next
            FS_TD(Tdew, Ddew, Sdew)
            Ssv = Sdew
            For i = 0 To nSsv - 1
                Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
            Next
            S = Ssl + XQ * (Ssv - Ssl)

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            ' Without glide, XQ is the enthalpy fraction at T, with no clipping, and P, D and S
            ' are linear in it.
            XQ = (H - Hbbl) / (Hdew - Hbbl)
            P = XQ * (Pdew - Pbbl) + Pbbl
            Dsl = Dbbl
            Dsv = Ddew
            D = XQ * (Dsv - Dsl) + Dsl
            Hsl = Hbbl
            Hsv = Hdew
            FS_TD(T, Dbbl, Sbbl)
            Ssl = Sbbl
            FS_TD(T, Ddew, Sdew)
            Ssv = Sdew
            S = XQ * (Ssv - Ssl) + Ssl
            FCp_TD(T, Dbbl, Cpbbl)
            Cpsl = Cpbbl
            FCp_TD(T, Ddew, Cpdew)
            Cpsv = Cpdew
        End If
    End Sub

    ''' <summary>
    ''' Finds the two-phase state at T and S, the entropy counterpart of the nested loops in
    ''' FVLeq_TD, converging to 1e-6 absolute in S. Sbbl and Sdew are evaluated again at the current
    ''' P on each pass, so the Frac step denominator Sdew − Sbbl changes with P.
    ''' </summary>
    Sub FVLeq_TS(ByRef T As Double, ByRef S As Double, ByRef XQ As Double, ByRef P As Double, ByRef D As Double, ByRef H As Double, ByRef Hsl As Double, ByRef Hsv As Double, ByRef Ssl As Double, ByRef Ssv As Double, ByRef Dsl As Double, ByRef Dsv As Double, ByRef Cpsl As Double, ByRef Cpsv As Double)
        Dim Cpbbl, Cpdew, Dbbl, Ddew, Hbbl, Hdew, Pbbl, Pdew, Sbbl, Sdew, Tbbl, Tdew As Double
        FPbbl_T(T, Pbbl, Dbbl)
        FPdew_T(T, Pdew, Ddew)
        FS_TD(T, Dbbl, Sbbl)
        FS_TD(T, Ddew, Sdew)
        Dim i As Integer
        Dim LnPr, Pratio, Frac, FracCal, Scal As Double
        If Math.Abs(Pdew - Pbbl) > 0.001 Then
            Frac = (S - Sbbl) / (Sdew - Sbbl)
            P = Pbbl + Frac * (Pdew - Pbbl)
            Scal = S
            Do
                Frac = Frac + (S - Scal) / (Sdew - Sbbl)
                FracCal = Frac
                Do
                    P = P + (Frac - FracCal) * (Pdew - Pbbl)
                    FTbbl_P(P, Tbbl, Dbbl)
                    FTdew_P(P, Tdew, Ddew)
                    FracCal = (T - Tbbl) / (Tdew - Tbbl)
                Loop Until Math.Abs(Frac - FracCal) < 0.000001

                Pratio = Predap / P
                LnPr = Math.Log(Pratio)
                XQ = 0
                For i = 0 To nXQ - 1
                    XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
                Next
                XQ = Frac + Frac * (1 - Frac) * XQ

                FS_TD(Tbbl, Dbbl, Sbbl)
                Ssl = Sbbl
                For i = 0 To nSsl - 1
                    Ssl = Ssl + cSsl(i, 0) * Frac ^ cSsl(i, 1) * LnPr ^ cSsl(i, 2)
                Next
                FS_TD(Tdew, Ddew, Sdew)
                Ssv = Sdew
                For i = 0 To nSsv - 1
                    Ssv = Ssv + cSsv(i, 0) * (1 - Frac) ^ cSsv(i, 1) * LnPr ^ cSsv(i, 2)
                Next
                Scal = Ssl + XQ * (Ssv - Ssl)
            Loop Until Math.Abs(S - Scal) < 0.000001

            XQ = 0
            For i = 0 To nXQ - 1
                XQ = XQ + cXQ(i, 0) * Frac ^ cXQ(i, 1) * LnPr ^ cXQ(i, 2)
            Next
            XQ = Frac + Frac * (1 - Frac) * XQ

            Dsl = 0
            For i = 0 To nDsl - 1
                Dsl = Dsl + cDsl(i, 0) * Frac ^ cDsl(i, 1) * LnPr ^ cDsl(i, 2)
            Next
            Dsl = Dbbl * (1 + Dsl)
            Dsv = 0
            For i = 0 To nDsv - 1
                Dsv = Dsv + cDsv(i, 0) * (1 - Frac) ^ cDsv(i, 1) * LnPr ^ cDsv(i, 2)
            Next
            Dsv = Ddew * (1 + Dsv)
            D = Dsl + XQ * (Dsv - Dsl)

            FH_TD(Tbbl, Dbbl, Hbbl)
            Hsl = Hbbl
            For i = 0 To nHsl - 1
                Hsl = Hsl + cHsl(i, 0) * Frac ^ cHsl(i, 1) * LnPr ^ cHsl(i, 2)
            Next
            FH_TD(Tdew, Ddew, Hdew)
            Hsv = Hdew
            For i = 0 To nHsv - 1
                Hsv = Hsv + cHsv(i, 0) * (1 - Frac) ^ cHsv(i, 1) * LnPr ^ cHsv(i, 2)
            Next
            H = Hsl + XQ * (Hsv - Hsl)

            Cpsl = 0
            For i = 0 To nCpsl - 1
                Cpsl = Cpsl + cCpsl(i, 0) * Frac ^ cCpsl(i, 1) * LnPr ^ cCpsl(i, 2)
            Next
            FCp_TD(Tbbl, Dbbl, Cpbbl)
            Cpsl = Cpbbl * (1 + Cpsl)
            Cpsv = 0
            For i = 0 To nCpsv - 1
                Cpsv = Cpsv + cCpsv(i, 0) * (1 - Frac) ^ cCpsv(i, 1) * LnPr ^ cCpsv(i, 2)
            Next
            FCp_TD(Tdew, Ddew, Cpdew)
            Cpsv = Cpdew * (1 + Cpsv)
        Else
            ' Without glide, XQ is the entropy fraction at T, and P, D and H are linear in it.
            XQ = (S - Sbbl) / (Sdew - Sbbl)
            P = XQ * (Pdew - Pbbl) + Pbbl
            Dsl = Dbbl
            Dsv = Ddew
            D = XQ * (Dsv - Dsl) + Dsl
            FH_TD(T, Dbbl, Hbbl)
            Hsl = Hbbl
            FH_TD(T, Ddew, Hdew)
            Hsv = Hdew
            H = XQ * (Hsv - Hsl) + Hsl
            Ssl = Sbbl
            Ssv = Sdew
            FCp_TD(T, Dbbl, Cpbbl)
            Cpsl = Cpbbl
            FCp_TD(T, Ddew, Cpdew)
            Cpsv = Cpdew
        End If
    End Sub

    ''' <summary>
    ''' Fills twelve text fields at indices 0 to 11, so the caller's array needs at least twelve
    ''' elements. Pc and Dc use the format #0.0, so 4901.26 becomes "4901.3"; the other numbers use
    ''' CStr, which follows the current culture.
    ''' </summary>
    Sub FRData(ByRef RData() As String)
        RData(0) = sCASNo
        RData(1) = sName
        RData(2) = sCName
        RData(3) = sTWA
        RData(4) = sGWP
        RData(5) = sFlam
        RData(6) = CStr(MolW)
        RData(7) = CStr(Tc)
        RData(8) = Pc.ToString("#0.0")
        RData(9) = Dc.ToString("#0.0")
        RData(10) = CStr(Tb0)
        RData(11) = CStr(Ttrip)
    End Sub

    ''' <summary>
    ''' Returns J = 1 + 2·DFrd + D2Fr_dD2, the denominator used in FCp_TD, and two values, K and K2,
    ''' that share their first two terms. For the third term, K uses a central difference of
    ''' D2Fr_dD2/Del² over Del ± 0.00005 scaled by Del², and K2 uses D3Fr_dD3/Del. The two
    ''' derivatives are also written to the debug output.
    ''' </summary>
    Sub FJK_TD(ByRef T As Double, ByRef D As Double, ByRef J As Double, ByRef K As Double, ByRef K2 As Double)
        Dim D2Frdd, dDel, Del, DelP, DelM, DFrd, Gp, Gm As Double
        Dim Tau As Double = Tred / T
        Del = D / Dred
        dDel = 0.0001
        DFrd = DFr_dD(Tau, Del)
        D2Frdd = D2Fr_dD2(Tau, Del)
        Debug.Print("   Dfrd=" & DFrd & "    D2Frdd=" & D2Frdd)
        J = 1 + 2 * DFr_dD(Tau, Del) + D2Fr_dD2(Tau, Del)
        DelP = Del + 0.5 * dDel
        DelM = Del - 0.5 * dDel
        Gp = D2Fr_dD2(Tau, DelP) / DelP ^ 2
        Gm = D2Fr_dD2(Tau, DelM) / DelM ^ 2
        K = 2 * DFr_dD(Tau, Del) / Del + 4 * D2Fr_dD2(Tau, Del) / Del + Del ^ 2 * (Gp - Gm) / dDel
        K2 = 2 * DFr_dD(Tau, Del) / Del + 4 * D2Fr_dD2(Tau, Del) / Del + D3Fr_dD3(Tau, Del) / Del
    End Sub

    ''' <summary>
    ''' Returns the reduced variables Tau = Tred/T and Del = D/Dred together with Fr, DFr_dD,
    ''' D2Fr_dD2 and TFr_dT at that state, each evaluated once.
    ''' </summary>
    Sub FFr_TD(ByRef T As Double, ByRef D As Double, ByRef Tau As Double, ByRef Del As Double, ByRef FFr As Double, ByRef DFrd As Double, ByRef D2Frdd As Double, ByRef TFrT As Double)
        Tau = Tred / T
        Del = D / Dred
        FFr = Fr(Tau, Del)
        DFrd = DFr_dD(Tau, Del)
        TFrT = TFr_dT(Tau, Del)
        D2Frdd = D2Fr_dD2(Tau, Del)
    End Sub

End Class
