' Calculates refrigerant thermodynamic and transport properties, and a vapour-compression cycle,
' through one COM property object, then formats the results as text for the main form. RProp reads
' one or two inputs from frmMain and converts them to K, kPa and molar density. It then settles
' the phase by comparison with saturation values and appends lines built by the sPTDHSunit,
' sCpCvwunit, sTrnunit and sDHSCpunit helpers. CycPF turns the cycle inputs into pressures through
' PSat and fills every state point through ByRef arguments. All routines share subProp, the range
' and critical fields, and the unit fields, which hold the chosen units only after subEnv has run.
Option Strict Off
Option Explicit On

Module mdlProp
	
	''' <summary>
	''' One property object is shared by every routine here, so all saturation, flash and
	''' single-state calls go through the same instance.
	''' </summary>
	Dim subProp As New clsPRprop.comPRprop
	'COMクラスの利用で高速化
	
	Public Trnmax As Double
	''' <summary>
	''' Calculation limits in internal units: temperatures in K, pressures in kPa and Drnmax as a
	''' molar density. Inputs are converted before they are compared with these limits.
	''' </summary>
	Public Trnmin As Double
	Public Prnmax As Double
	Public Prnmin As Double
	Public Drnmax As Double
	''' <summary>
	''' Display unit labels and their conversion factors. cTunit is added to a display temperature
	''' to get K (273.15 for ℃, 0 for K), while cPunit multiplies a display pressure to get kPa (1
	''' or 1000).
	''' </summary>
	Public sTunit As String 
	Public cTunit As Double
	Public sPunit As String
	Public cPunit As Double 
	
	''' <summary>
	''' Critical point in internal units, kPa, K and molar density. Each phase test below compares
	''' against these values.
	''' </summary>
	Public PcM As Double'臨界圧力
	Public TcM As Double
	Public DcM As Double
	''' <summary>
	''' Dividing a density in kg/m3 by MolW gives the molar density the property routines take, and
	''' multiplying converts back for display.
	''' </summary>
	Public MolW As Double'分子量
	
	''' <summary>
	''' Label printed at the head of every result block and in the range caption.
	''' </summary>
	Public RNo As String
	
	''' <summary>
	''' Reads the two input boxes and their unit combos, builds a key PTD from the chosen pair (P,
	''' T, PT, PD, PH, PS, TD, TH or TS), and writes the matching result at the caret of rtxtAns1.
	''' Assigning SelectedText inserts text at the caret, so each result is added rather than
	''' replacing earlier ones.
	''' </summary>
	Public Sub RProp()
		Dim Cp, Cv, W, ThC, Vis, Pr As Double
		Dim Cpl, Cvl, Wl, ThCl, Visl, Prl As Double
		Dim Cpv, Cvv, Wv, ThCv, Visv, Prv As Double
		Dim PTD As String
		Dim P, T, D, H, S As Double
		Dim Dl, Dv, Hl, Hv, Sl, Sv As Double
		Dim HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas As Double
		Dim J, JK1, JK2 As Double
		Dim Kappa As Double
		
		Dim sPhase(3) As String
		Dim iPhase, i As Integer
		Dim Din1, Din2, Pdew, Pbbl, Tdew, Tbbl, Xq, Dmy As Double
		Dim sLine As String
		
		frmMain.rtxtAns1.ScrollToCaret()
		
		' Typing "test" in the first box runs the self-check instead of a calculation; it is
		' tested before the numeric parse, which would reject it.
		If frmMain.txtDin1.Text = "test" Then
			Call test_mode()
			Exit Sub
		End If
		
		' Every formatter skips an argument equal to -999, so passing Dmy leaves that field out of
		' the line.
		Dmy = -999
		
		' Indexed by iPhase: 0 two-phase, 1 liquid, 2 gas, 3 supercritical.
		sPhase(0) = "[二相]"
		sPhase(1) = "[液相]"
		sPhase(2) = "[気相]"
		sPhase(3) = "[超臨界]"
		
		Try
			' CDbl throws on an empty or non-numeric entry, and the first input is required, so
			' the routine stops here.
			Din1 = CDbl(frmMain.txtDin1.Text)
		Catch ex As Exception
			MsgBox("圧力または温度が入力されていません。", , "入力エラー")
			Exit Sub
		End Try
		
		Try
			Din2 = CDbl(frmMain.txtDin2.Text)
		Catch ex As Exception
			' A missing second value leaves PTD as a single letter, which selects a saturation
			' calculation.
			Din2 = -999
		End Try
		
		PTD = ""
		Select Case frmMain.cmbDin1.SelectedIndex
			Case 0 '圧力
				' Example: 1.2 entered with MPa chosen gives P = 1000 × 1.2 = 1200 kPa; 25 entered
				' in ℃ gives T = 273.15 + 25 = 298.15 K.
				P = cPunit * Din1 '(kpa)
				If P > Prnmax Or P < Prnmin Then
					MsgBox("圧力の計算可能範囲は" & CStr(Prnmin) & " < P <" & CStr(Prnmax) & "(kPa)です。", , "入力エラー")
					Exit Sub
				End If
				PTD = "P"
			Case 1 '温度
				T = cTunit + Din1 '(K)
				If T > Trnmax Or T < Trnmin Then
					MsgBox("温度の計算可能範囲は" & CStr(Trnmin) & " < T <" & CStr(Trnmax) & "(K)です。", , "入力エラー")
					Exit Sub
				End If
				PTD = "T"
		End Select
		
		If Din2 <> -999 Then
			Select Case frmMain.cmbDin2.SelectedIndex
				Case 0 '温度
					' A temperature as the second input counts only after a pressure. With a
					' temperature as the first input PTD stays "T" and the second value is
					' ignored.
					If PTD = "P" Then
						T = cTunit + Din2
						If T > Trnmax Or T < Trnmin Then
							MsgBox("温度の計算可能範囲は" & CStr(Trnmin) & " < T <" & CStr(Trnmax) & "(K)です。", , "入力エラー")
							Exit Sub
						End If
						PTD = PTD & "T"
					End If
				Case 1 '密度(kg/m3)
					' Example: 1200 kg/m3 with MolW = 100 gives D = 12 in molar units. The error
					' text shows the limit back in kg/m3 as Drnmax × MolW, and zero or negative
					' densities are refused.
					D = Din2 / MolW
					If D > Drnmax Or D <= 0 Then
						MsgBox("密度の計算可能範囲は  ρ <" & CStr(Drnmax * MolW) & "(kg/m3)です。", , "入力エラー")
						Exit Sub
					End If
					PTD = PTD & "D"
				Case 2 'エンタルピ
					H = Din2
					PTD = PTD & "H"
				Case 3 'エントロピ
					S = Din2
					PTD = PTD & "S"
			End Select
		End If
		
		' Separates this result from earlier output with a blank line; an empty box gets no
		' leading newline.
		If frmMain.rtxtAns1.TextLength > 0 Then
			frmMain.rtxtAns1.SelectedText = vbNewLine
		End If
		
		sLine = ""
			' A key not listed here, such as a bare "D" when cmbDin1 has no selection, matches no
			' case and writes nothing beyond the separator.
			Select Case PTD
				Case "P"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 圧力基準飽和　　P=" & CStr(Din1) & " " & sPunit & vbNewLine
					' Saturation is defined only up to the critical pressure; P equal to PcM still
					' proceeds.
					If P > PcM Then
						frmMain.rtxtAns1.SelectedText = "   臨界圧力(" & PcM.ToString("#####0.0 kPa") & ")以下を入力してください" & vbNewLine
						frmMain.rtxtAns1.SelectedText = vbNewLine
						Exit Sub
					End If
					' Dew point first: FTdew_P fills T and the vapour density Dv, and every
					' property call after it is evaluated at that (T, Dv) state.
					subProp.FTdew_P(P, T, Dv)
					subProp.FH_TD(T, Dv, Hv)
					subProp.FS_TD(T, Dv, Sv)
					subProp.FCp_TD(T, Dv, Cpv)
					subProp.FCv_TD(T, Dv, Cvv)
					subProp.FW_TD(T, Dv, Wv)
					subProp.FThC_TD(T, Dv, ThCv)
					subProp.FVis_TD(T, Dv, Visv)
					' Prandtl number μ·Cp/λ. With μ in mPa·s, Cp in kJ/kgK and λ in W/mK, the
					' factors 10^-3 and 10^3 cancel, so the plain product is dimensionless.
					Prv = Visv * Cpv / ThCv
					
					sPTDHSunit(Dmy, T, Dv, Hv, Sv, sLine)
					frmMain.rtxtAns1.SelectedText = "   露点：" & sLine & vbNewLine
					sCpCvwunit(Cpv, Cvv, Wv, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					sTrnunit(Visv, ThCv, Prv, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					
					' The bubble point overwrites T, so the second block reports the liquid side.
					' For a mixture the two temperatures differ, while a pure fluid gives the same
					' T.
					subProp.FTbbl_P(P, T, Dl)
					subProp.FH_TD(T, Dl, Hl)
					subProp.FS_TD(T, Dl, Sl)
					subProp.FCp_TD(T, Dl, Cpl)
					subProp.FCv_TD(T, Dl, Cvl)
					subProp.FW_TD(T, Dl, Wl)
					subProp.FThC_TD(T, Dl, ThCl)
					subProp.FVis_TD(T, Dl, Visl)
					Prl = Visl * Cpl / ThCl
					
					sPTDHSunit(Dmy, T, Dl, Hl, Sl, sLine)
					frmMain.rtxtAns1.SelectedText = "   沸点：" & sLine & vbNewLine
					sCpCvwunit(Cpl, Cvl, Wl, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					sTrnunit(Visl, ThCl, Prl, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					
				Case "T"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 温度基準飽和　　T=" & CStr(Din1) & " " & sTunit & vbNewLine
					If T > TcM Then
						frmMain.rtxtAns1.SelectedText = "   臨界温度(" & (TcM - cTunit).ToString("#####0.00") & sTunit & ")以下を入力してください" & vbNewLine
						frmMain.rtxtAns1.SelectedText = vbNewLine
						Exit Sub
					End If
					' Here P is the output: dew pressure for the vapour block, then bubble
					' pressure for the liquid block. The lines print P and drop T, which is
					' already in the header.
					subProp.FPdew_T(T, P, Dv)
					subProp.FH_TD(T, Dv, Hv)
					subProp.FS_TD(T, Dv, Sv)
					subProp.FCp_TD(T, Dv, Cpv)
					subProp.FCv_TD(T, Dv, Cvv)
					subProp.FW_TD(T, Dv, Wv)
					subProp.FThC_TD(T, Dv, ThCv)
					subProp.FVis_TD(T, Dv, Visv)
					Prv = Visv * Cpv / ThCv
					
					sPTDHSunit(P, Dmy, Dv, Hv, Sv, sLine)
					frmMain.rtxtAns1.SelectedText = "   露点：" & sLine & vbNewLine
					sCpCvwunit(Cpv, Cvv, Wv, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					sTrnunit(Visv, ThCv, Prv, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					
					subProp.FPbbl_T(T, P, Dl)
					subProp.FH_TD(T, Dl, Hl)
					subProp.FS_TD(T, Dl, Sl)
					subProp.FCp_TD(T, Dl, Cpl)
					subProp.FCv_TD(T, Dl, Cvl)
					subProp.FW_TD(T, Dl, Wl)
					subProp.FThC_TD(T, Dl, ThCl)
					subProp.FVis_TD(T, Dl, Visl)
					Prl = Visl * Cpl / ThCl
					
					sPTDHSunit(P, Dmy, Dl, Hl, Sl, sLine)
					frmMain.rtxtAns1.SelectedText = "   沸点：" & sLine & vbNewLine
					sCpCvwunit(Cpl, Cvl, Wl, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					sTrnunit(Visl, ThCl, Prl, sLine)
					frmMain.rtxtAns1.SelectedText = "         " & sLine & vbNewLine
					
				Case "TD"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 T=" & CStr(Din1) & " " & sTunit & "  ρ=" & CStr(Din2) & " kg/m3" & vbNewLine
					' Below TcM the phase follows from comparing D with the saturated densities at
					' this T. Equality with Dl or Dv counts as two-phase here, while the PD case
					' uses >= and <=. iPhase is set now only for two-phase; the other paths set it
					' after the property call.
					If T < TcM Then
						subProp.FPbbl_T(T, Pbbl, Dl)
						subProp.FPdew_T(T, Pdew, Dv)
						If D > Dl Then
							i = 1
						ElseIf D < Dv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							' The two-phase solver returns quality Xq, pressure, mixture H and S,
							' and the density, H, S and Cp of each coexisting phase, which are
							' printed as separate gas and liquid lines.
							Call subProp.FVLeq_TD(T, D, Xq, P, H, S, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							' sPhase is rebuilt on every call, so appending Xq here does not carry
							' over to the next result.
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(P, Dmy, Dmy, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' Above TcM the gas and supercritical labels are split by the
							' resulting pressure: strictly above PcM counts as supercritical.
							Call subProp.FP_TD(T, D, P)
							If i = 3 Then
								If P > PcM Then
									iPhase = 3
								Else
									iPhase = 2
								End If
							Else
								iPhase = i
							End If
							Call subProp.FH_TD(T, D, H)
							Call subProp.FS_TD(T, D, S)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(P, Dmy, Dmy, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							
							' Only J from FJK_TD is written to the output, and only this TD path
							' calls it.
							Call subProp.FJK_TD(T, D, J, JK1, JK2)
							frmMain.rtxtAns1.SelectedText = "  J=  " & CStr(J) & vbNewLine
					End Select
					
				Case "PT"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 P=" & CStr(Din1) & " " & sPunit & "   T=" & CStr(Din2) & " " & sTunit & vbNewLine
					' The phase is found from P against the bubble and dew pressures at T. For a
					' mixture Pdew < Pbbl, so P ≤ Pdew is gas, P ≥ Pbbl is liquid, and values
					' strictly between are two-phase.
					If T < TcM Then
						subProp.FPbbl_T(T, Pbbl, Dl)
						subProp.FPdew_T(T, Pdew, Dv)
						If P <= Pdew Then
							iPhase = 2
						ElseIf P >= Pbbl Then 
							iPhase = 1
						Else
							iPhase = 0
						End If
					Else
						' Above the critical temperature P equal to PcM already counts as
						' supercritical, unlike the strict test in the TD case.
						If P >= PcM Then
							iPhase = 3
						Else
							iPhase = 2
						End If
					End If
					
					Select Case iPhase
						Case 0
							' In this path the two-phase solver also returns the mixture density
							' D, so the line prints P, D, H and S.
							Call subProp.FVLeq_PT(P, T, Xq, D, H, S, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(P, Dmy, D, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' Single-phase states need the density first; every other property is
							' then evaluated at (T, D).
							Call subProp.FD_PT(P, T, D)
							Call subProp.FH_TD(T, D, H)
							Call subProp.FS_TD(T, D, S)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FKappa_TD(T, D, Kappa)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							
							Call sPTDHSunit(Dmy, Dmy, D, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
					
				Case "PD"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 P=" & CStr(Din1) & " " & sPunit & "  ρ=" & CStr(Din2) & " kg/m3" & vbNewLine
					' Same density test as TD, but the saturated densities come from bubble and
					' dew temperatures at P. A density equal to Dl or Dv is classed as liquid or
					' gas here.
					If P < PcM Then
						subProp.FTbbl_P(P, Tbbl, Dl)
						subProp.FTdew_P(P, Tdew, Dv)
						If D >= Dl Then
							i = 1
						ElseIf D <= Dv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							Call subProp.FVLeq_PD(P, D, Xq, T, H, S, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(Dmy, T, Dmy, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' FT_PD returns T from (P, D). Above PcM the label is supercritical
							' when T ≥ TcM and liquid otherwise, whereas the T-based cases fall
							' back to gas.
							Call subProp.FT_PD(P, D, T, Xq)
							If i = 3 Then
								If T >= TcM Then
									iPhase = 3
								Else
									iPhase = 1
								End If
							Else
								iPhase = i
							End If
							Call subProp.FH_TD(T, D, H)
							Call subProp.FS_TD(T, D, S)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FKappa_TD(T, D, Kappa)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(Dmy, T, Dmy, H, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
					
				Case "PH"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 P=" & CStr(Din1) & " " & sPunit & "   H=" & CStr(Din2) & " kJ/kg" & vbNewLine
					' Hl and Hv are the saturated enthalpies at the bubble and dew points of this
					' pressure. H below Hl is liquid, H at or above Hv is gas, and H equal to Hl
					' is two-phase.
					If P < PcM Then
						subProp.FTbbl_P(P, Tbbl, Dl)
						subProp.FTdew_P(P, Tdew, Dv)
						subProp.FH_TD(Tbbl, Dl, Hl)
						subProp.FH_TD(Tdew, Dv, Hv)
						If H < Hl Then
							i = 1
						ElseIf H >= Hv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							' The two-phase flash at fixed P and H returns T, D and S, so H is not
							' printed again below the header.
							Call subProp.FVLeq_PH(P, H, Xq, T, D, S, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(Dmy, T, D, Dmy, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' FTD_PH gives both T and D, so no separate enthalpy call is needed
							' before the remaining properties.
							Call subProp.FTD_PH(P, H, T, D)
							If i = 3 Then
								If T >= TcM Then
									iPhase = 3
								Else
									iPhase = 1
								End If
							Else
								iPhase = i
							End If
							Call subProp.FS_TD(T, D, S)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(Dmy, T, D, Dmy, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
					
				Case "PS"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 P=" & CStr(Din1) & " " & sPunit & "   S=" & CStr(Din2) & " kJ/kgK" & vbNewLine
					' Same scheme as PH with entropy: S < Sl is liquid, S ≥ Sv is gas, and values
					' between are two-phase.
					If P < PcM Then
						subProp.FTbbl_P(P, Tbbl, Dl)
						subProp.FTdew_P(P, Tdew, Dv)
						subProp.FS_TD(Tbbl, Dl, Sl)
						subProp.FS_TD(Tdew, Dv, Sv)
						If S < Sl Then
							i = 1
						ElseIf S >= Sv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							Call subProp.FVLeq_PS(P, S, Xq, T, D, H, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(Dmy, T, D, H, Dmy, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' FTD_PS gives T and D at (P, S); above PcM the label again depends on
							' T against TcM.
							Call subProp.FTD_PS(P, S, T, D)
							If i = 3 Then
								If T >= TcM Then
									iPhase = 3
								Else
									iPhase = 1
								End If
							Else
								iPhase = i
							End If
							Call subProp.FH_TD(T, D, H)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FKappa_TD(T, D, Kappa)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(Dmy, T, D, H, Dmy, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
					
				Case "TH"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 T=" & CStr(Din1) & " " & sTunit & "   H=" & CStr(Din2) & " kJ/kg" & vbNewLine
					' The saturated enthalpies here are taken at the given T, at the bubble and
					' dew densities, rather than at the temperatures of one pressure.
					If T < TcM Then
						subProp.FPbbl_T(T, Pbbl, Dl)
						subProp.FPdew_T(T, Pdew, Dv)
						subProp.FH_TD(T, Dl, Hl)
						subProp.FH_TD(T, Dv, Hv)
						If H < Hl Then
							i = 1
						ElseIf H >= Hv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							Call subProp.FVLeq_TH(T, H, Xq, P, D, S, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							
							sPTDHSunit(P, Dmy, D, Dmy, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' FD_TH returns the density, and the pressure then comes from (T, D)
							' so it can be printed and tested against PcM above TcM.
							Call subProp.FD_TH(T, H, D, Xq)
							Call subProp.FP_TD(T, D, P)
							If i = 3 Then
								If P >= PcM Then
									iPhase = 3
								Else
									iPhase = 2
								End If
							Else
								iPhase = i
							End If
							Call subProp.FS_TD(T, D, S)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(P, Dmy, D, Dmy, S, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
					
				Case "TS"
					frmMain.rtxtAns1.SelectedText = "【" & RNo & "】 T=" & CStr(Din1) & " " & sTunit & "   S=" & CStr(Din2) & "kJ/kgK" & vbNewLine
					' Entropy analogue of TH, using saturated entropies at the given T.
					If T < TcM Then
						subProp.FPbbl_T(T, Pbbl, Dl)
						subProp.FPdew_T(T, Pdew, Dv)
						subProp.FS_TD(T, Dl, Sl)
						subProp.FS_TD(T, Dv, Sv)
						If S < Sl Then
							i = 1
						ElseIf S >= Sv Then 
							i = 2
						Else
							i = 0
							iPhase = 0
						End If
					Else
						i = 3
					End If
					
					Select Case i
						Case 0
							Call subProp.FVLeq_TS(T, S, Xq, P, D, H, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
							sPhase(0) = "  " & sPhase(0) & "  Xq=" & Xq.ToString("0.000")
							' Pressure interpolated linearly by quality between bubble (Xq = 0)
							' and dew (Xq = 1) pressure, replacing the P returned above. Example:
							' Pbbl = 1000, Pdew = 900, Xq = 0.25 gives 975 kPa; a pure fluid gives
							' the saturation pressure.
							P = Xq * (Pdew - Pbbl) + Pbbl 
							
							frmMain.rtxtAns1.SelectedText = sPhase(0) & vbNewLine
							sPTDHSunit(P, Dmy, D, H, Dmy, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sDHSCpunit(DGas, HGas, SGas, CpGas, sLine)
							frmMain.rtxtAns1.SelectedText = "   　　気相：" & sLine & vbNewLine
							sDHSCpunit(DLiq, HLiq, SLiq, CpLiq, sLine)
							frmMain.rtxtAns1.SelectedText = " 　　  液相：" & sLine & vbNewLine
							
						Case 1, 2, 3
							' FD_TS returns the density; pressure follows from FP_TD exactly as in
							' TH.
							Call subProp.FD_TS(T, S, D, Xq)
							Call subProp.FP_TD(T, D, P)
							If i = 3 Then
								If P >= PcM Then
									iPhase = 3
								Else
									iPhase = 2
								End If
							Else
								iPhase = i
							End If
							Call subProp.FH_TD(T, D, H)
							Call subProp.FCp_TD(T, D, Cp)
							Call subProp.FCv_TD(T, D, Cv)
							Call subProp.FW_TD(T, D, W)
							Call subProp.FThC_TD(T, D, ThC)
							Call subProp.FVis_TD(T, D, Vis)
							Pr = Vis * Cp / ThC
							
							frmMain.rtxtAns1.SelectedText = "   " & sPhase(iPhase) & vbNewLine
							sPTDHSunit(P, Dmy, D, H, Dmy, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sCpCvwunit(Cp, Cv, W, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
							sTrnunit(Vis, ThC, Pr, sLine)
							frmMain.rtxtAns1.SelectedText = "    " & sLine & vbNewLine
					End Select
			End Select
    
		' Scrolls so the newly appended lines are visible; the call at the start does the same for
		' the caret before writing.
		frmMain.rtxtAns1.ScrollToCaret()
		
	End Sub
	
	''' <summary>
	''' Refrigeration cycle for the 計算 button. Inputs are in display units (K = value + cTunit,
	''' kPa = value × cPunit); outputs are in K, kPa, kJ/kg, kJ/kgK and molar density. Points: in
	''' compressor inlet, 1 compressor outlet, 2 and 3 high-side dew and bubble points (-999 above
	''' PcM), 4 and 5 expansion-valve inlet and outlet, 6 low-side dew point. sError stays "OK" on
	''' success and holds a message otherwise.
	''' </summary>
	Sub CycPF(ByRef i1 As Integer, ByRef i2 As Integer, ByRef i3 As Integer, ByRef i4 As Integer, ByRef x As Integer, ByRef Tcd As Double, ByRef Tev As Double, ByRef msc As Double, ByRef msh As Double, ByRef PH As Double, ByRef PL As Double, _
	                 ByRef TPo1 As Double, ByRef TPo2 As Double, ByRef TPo3 As Double, ByRef TPo4 As Double, ByRef TPo5 As Double, ByRef TPo6 As Double, ByRef TPin As Double, _
	                 ByRef hPo1 As Double, ByRef hPo2 As Double, ByRef hPo3 As Double, ByRef hPo4 As Double, ByRef hPo5 As Double, ByRef hPo6 As Double, ByRef hPin As Double, _
	                 ByRef sPo1 As Double, ByRef sPo2 As Double, ByRef sPo3 As Double, ByRef sPo4 As Double, ByRef sPo5 As Double, ByRef sPo6 As Double, ByRef sPin As Double, _
	                 ByRef dPo1 As Double, ByRef dPo2 As Double, ByRef dPo3 As Double, ByRef dPo4 As Double, ByRef dPo5 As Double, ByRef dPo6 As Double, ByRef dPin As Double, _
	                 ByRef Xq As Double, ByRef TmH As Double, ByRef TmL As Double, ByRef sError As String)
		Dim HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas As Double
		
		' Each guard below replaces this value with a message and returns, so the caller checks
		' sError before using any output.
		sError = "OK"
		'高圧側・低圧側の圧力
		Call PSat(i1, Tcd, PH, "高圧側", sError)
		If sError <> "OK" Then Exit Sub
		Call PSat(i2, Tev, PL, "低圧側", sError)
		If sError <> "OK" Then Exit Sub
		' A low-side pressure at or above the high side, or a low side at or above PcM, leaves no
		' evaporating range, so the cycle stops.
		If PL >= PH Then
			sError = "低圧側の圧力が高圧側以上です"
			Exit Sub
		End If
		If PL >= PcM Then
			sError = "低圧側の圧力が臨界圧力以上です"
			Exit Sub
		End If
		
		'高圧側露点・沸点（臨界圧力以上では無し）
		If PH < PcM Then
			' Points 2 and 3 use the dew and bubble points at PH, and point 3 is the reference for
			' the subcooling below.
			subProp.FTdew_P(PH, TPo2, dPo2)
			subProp.FH_TD(TPo2, dPo2, hPo2)
			subProp.FS_TD(TPo2, dPo2, sPo2)
			subProp.FTbbl_P(PH, TPo3, dPo3)
			subProp.FH_TD(TPo3, dPo3, hPo3)
			subProp.FS_TD(TPo3, dPo3, sPo3)
		Else
			' sPTHSD prints a supercritical placeholder for a temperature of -999. The enthalpy,
			' entropy and density of points 2 and 3 keep whatever the caller passed in.
			TPo2 = -999
			TPo3 = -999
		End If
		
		'膨張弁入口　0：サブクール(K)、1：出口温度
		If i3 = 0 Then
			' Subcooling is measured from the bubble point TPo3, which has no value at or above
			' PcM.
			If PH >= PcM Then
				sError = "臨界圧力以上ではサブクールを指定できません"
				Exit Sub
			End If
			' Example: bubble point 313.15 K and msc = 5 K give TPo4 = 308.15 K; in the other mode
			' an outlet of 35 ℃ gives 35 + 273.15 = 308.15 K.
			TPo4 = TPo3 - msc
		Else
			TPo4 = msc + cTunit
		End If
		If TPo4 > Trnmax Or TPo4 < Trnmin Then
			sError = "膨張弁入口温度が計算範囲外です"
			Exit Sub
		End If
		' At or above the bubble point the valve inlet is the saturated liquid itself.
		If PH < PcM And TPo4 >= TPo3 Then
			TPo4 = TPo3
			dPo4 = dPo3
		Else
			' A temperature below the bubble point, or any temperature at PH ≥ PcM, is a
			' single-phase state at PH, so the density comes from FD_PT.
			subProp.FD_PT(PH, TPo4, dPo4)
		End If
		subProp.FH_TD(TPo4, dPo4, hPo4)
		subProp.FS_TD(TPo4, dPo4, sPo4)
		
		'低圧側露点と圧縮機入口　0：スーパーヒート(K)、1：入口温度
		subProp.FTdew_P(PL, TPo6, dPo6)
		subProp.FH_TD(TPo6, dPo6, hPo6)
		subProp.FS_TD(TPo6, dPo6, sPo6)
		If i4 = 0 Then
			TPin = TPo6 + msh
		Else
			TPin = msh + cTunit
		End If
		If TPin > Trnmax Or TPin < Trnmin Then
			sError = "圧縮機入口温度が計算範囲外です"
			Exit Sub
		End If
		' The compressor inlet must not be below the low-side dew point. When it is exactly equal,
		' the inlet state reuses the dew density already computed instead of solving FD_PT on the
		' saturation line.
		If TPin < TPo6 Then
			sError = "圧縮機入口温度が低圧側露点より低いです"
			Exit Sub
		End If
		If TPin = TPo6 Then
			dPin = dPo6
		Else
			subProp.FD_PT(PL, TPin, dPin)
		End If
		subProp.FH_TD(TPin, dPin, hPin)
		subProp.FS_TD(TPin, dPin, sPin)
		
		'圧縮機出口（等エントロピ圧縮）
		subProp.FTD_PS(PH, sPin, TPo1, dPo1)
		subProp.FH_TD(TPo1, dPo1, hPo1)
		subProp.FS_TD(TPo1, dPo1, sPo1)
		
		'膨張弁出口　x=0：h一定、1：s一定
		If x = 0 Then
			' x = 0 keeps enthalpy constant across the valve and x = 1 keeps entropy constant.
			' Either way the outlet comes from a two-phase flash at PL, which also fills Xq.
			hPo5 = hPo4
			subProp.FVLeq_PH(PL, hPo5, Xq, TPo5, dPo5, sPo5, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
		Else
			sPo5 = sPo4
			subProp.FVLeq_PS(PL, sPo5, Xq, TPo5, dPo5, hPo5, HLiq, HGas, SLiq, SGas, DLiq, DGas, CpLiq, CpGas)
		End If
		
		'代表温度(Δh／Δs)
		TmH = (hPo1 - hPo4) / (sPo1 - sPo4)
		' Dividing Δh by Δs along an isobar gives the entropy-averaged temperature, since dh = T
		' ds at constant pressure. TmH uses points 1 and 4 on PH, and TmL uses point 5 and the
		' inlet on PL. Example: Δh = 200 kJ/kg over Δs = 0.6 kJ/kgK gives 333.3 K.
		TmL = (hPin - hPo5) / (sPin - sPo5)
		
	End Sub
	
	''' <summary>
	''' Pressure P (kPa) of one side of the cycle from the combo index i: 0 the pressure Tin in
	''' display units, 1 the dew pressure at the temperature Tin, 2 the pressure whose mean of dew
	''' and bubble temperatures is Tin. sError gets a message naming sSide when Tin is out of range.
	''' </summary>
	Private Sub PSat(ByRef i As Integer, ByRef Tin As Double, ByRef P As Double, ByRef sSide As String, ByRef sError As String)
		Dim T, Pbbl, Tdew, Tbbl, Dsat, Pl, Ph As Double
		Dim iter As Integer
		
		' Mode 0 only scales and range-checks the pressure. It returns without the critical test
		' the temperature modes apply.
		If i = 0 Then
			P = Tin * cPunit
			If P > Prnmax Or P < Prnmin Then sError = sSide & "の圧力が計算範囲外です"
			Exit Sub
		End If
		
		T = Tin + cTunit
		If T > Trnmax Or T < Trnmin Then
			sError = sSide & "の温度が計算範囲外です"
			Exit Sub
		End If
		' Temperature modes need a saturation curve, so temperatures at or above TcM are refused.
		If T >= TcM Then
			sError = sSide & "の温度が臨界温度以上です"
			Exit Sub
		End If
		
		' The dew pressure at T is the answer for mode 1 and the lower bracket for mode 2.
		subProp.FPdew_T(T, P, Dsat)
		If i = 2 Then
			' The mean temperature rises with P from below T at the dew pressure to above T at
			' the bubble pressure, so the two bracket it; a pure fluid gives Pl = Ph.
			subProp.FPbbl_T(T, Pbbl, Dsat)
			Pl = P
			Ph = Pbbl
			iter = 0
			' Bisection stops when the bracket is narrower than 10^-7 of Ph or after 100 halvings.
			' When Pl equals Ph the loop is skipped and P is that value. Example: Pl = 900, Ph =
			' 1000 first tries 950, which becomes Ph if the mean temperature there exceeds T.
			Do While (Ph - Pl) / Ph > 0.0000001 And iter < 100
				P = 0.5 * (Pl + Ph)
				subProp.FTdew_P(P, Tdew, Dsat)
				subProp.FTbbl_P(P, Tbbl, Dsat)
				If 0.5 * (Tdew + Tbbl) > T Then
					Ph = P
				Else
					Pl = P
				End If
				iter = iter + 1
			Loop
			' Returns the midpoint of the final bracket rather than the last trial pressure.
			P = 0.5 * (Pl + Ph)
		End If
		
	End Sub
	
	''' <summary>
	''' Sets the unit labels and factors from frmEnv, then fills the unit-bearing combos and the
	''' range caption. The first call adds the items and selects index 0; later calls only relabel
	''' them, so the user's selections are kept.
	''' </summary>
	Sub subEnv()
		
		If frmEnv.rbtnTunitC.Checked = True Then
			sTunit = "℃"
			cTunit = 273.15
		Else
			sTunit = "K"
			cTunit = 0
		End If
		
		If frmEnv.rbtnPunitK.Checked = True Then
			sPunit = "kPa"
			cPunit = 1
		Else
			sPunit = "MPa"
			cPunit = 1000
		End If
		
		If frmMain.cmbCycH.Items.Count < 1 Then
			frmMain.cmbCycH.Items.Add("圧  力(" & sPunit & ")")
			frmMain.cmbCycH.Items.Add("凝縮温度(" & sTunit & ")")
			frmMain.cmbCycH.Items.Add("平均温度(" & sTunit & ")")
			frmMain.cmbCycH.SelectedIndex = 0
		Else
			frmMain.cmbCycH.Items(0) = "圧  力(" & sPunit & ")"
			frmMain.cmbCycH.Items(1) = "凝縮温度(" & sTunit & ")"
			frmMain.cmbCycH.Items(2) = "平均温度(" & sTunit & ")"
		End If
		
		If frmMain.cmbCycL.Items.Count < 1 Then
			frmMain.cmbCycL.Items.Add("圧  力(" & sPunit & ")")
			frmMain.cmbCycL.Items.Add("蒸発温度(" & sTunit & ")")
			frmMain.cmbCycL.Items.Add("平均温度(" & sTunit & ")")
			frmMain.cmbCycL.SelectedIndex = 0
		Else
			frmMain.cmbCycL.Items(0) = "圧  力(" & sPunit & ")"
			frmMain.cmbCycL.Items(1) = "蒸発温度(" & sTunit & ")"
			frmMain.cmbCycL.Items(2) = "平均温度(" & sTunit & ")"
		End If
		
		If frmMain.cmbSC.Items.Count < 1 Then
			frmMain.cmbSC.Items.Add("サブクール(K)")
			frmMain.cmbSC.Items.Add("出口温度(" & sTunit & ")")
			frmMain.cmbSC.SelectedIndex = 0
		Else
			' Item 0 of cmbSC, like item 0 of cmbSH and items 1 to 3 of cmbDin2, carries no
			' temperature or pressure unit, so only the unit-bearing item is rewritten.
			frmMain.cmbSC.Items(1) = "出口温度(" & sTunit & ")"
		End If
		
		If frmMain.cmbSH.Items.Count < 1 Then
			frmMain.cmbSH.Items.Add("スーパーヒート(K)")
			frmMain.cmbSH.Items.Add("入口温度(" & sTunit & ")")
			frmMain.cmbSH.SelectedIndex = 0
		Else
			frmMain.cmbSH.Items(1) = "入口温度(" & sTunit & ")"
		End If
		
		If frmMain.cmbDin1.Items.Count < 1 Then
			frmMain.cmbDin1.Items.Add("圧  力(" & sPunit & ")")
			frmMain.cmbDin1.Items.Add("温  度(" & sTunit & ")")
			frmMain.cmbDin1.SelectedIndex = 0
		Else
			frmMain.cmbDin1.Items(0) = "圧  力(" & sPunit & ")"
			frmMain.cmbDin1.Items(1) = "温  度(" & sTunit & ")"
		End If
		
		If frmMain.cmbDin2.Items.Count < 1 Then
			frmMain.cmbDin2.Items.Add("温  度(" & sTunit & ")")
			frmMain.cmbDin2.Items.Add("密　度(kg/m3)")
			frmMain.cmbDin2.Items.Add("エンタルピ(kJ/kg)")
			frmMain.cmbDin2.Items.Add("エントロピ(kJ/kgK)")
			frmMain.cmbDin2.SelectedIndex = 0
		Else
			frmMain.cmbDin2.Items(0) = "温  度(" & sTunit & ")"
		End If
		
		' Limits are shown in display units: Trnmin − cTunit and Prnmin / cPunit. The "～" inside
		' the format strings is a literal joining the two bounds.
		frmMain.lblRNo.Text = RNo & "　　計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00～") & (Trnmax - cTunit).ToString("#0.00") & sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000～") & (Prnmax / cPunit).ToString("#0.0") & sPunit
		
	End Sub
	
	''' <summary>
	''' Formats a kPa value in display units with the number of decimals chosen by magnitude, giving
	''' a six-character string for positive values. Example: 12.3456 MPa shown as "12.346", and
	''' 1234.5 kPa as "1234.5".
	''' </summary>
	Function FsP(ByRef PK As Double) As String
		
		Dim P As Double
		
		P = PK / cPunit
		
		If P >= 10000 Then
			FsP = P.ToString("000000")
		ElseIf P >= 1000 Then 
			FsP = P.ToString("0000.0")
		ElseIf P >= 100 Then 
			FsP = P.ToString("000.00")
		ElseIf P >= 10 Then 
			FsP = P.ToString("00.000")
		Else
			FsP = P.ToString("0.0000")
		End If
		
	End Function
	
	''' <summary>
	''' Builds one row of five fixed 10-character columns: P, T, H, S and density in kg/m3. Each
	''' piece is padded with spaces and cut with Substring(0, 10), so longer values are truncated
	''' rather than widening the row.
	''' </summary>
	Sub sPTHSD(ByRef PK As Double, ByRef TK As Double, ByRef H As Double, ByRef S As Double, ByRef DM As Double, ByRef sLine As String)
		
		Dim Dk As Double
		
		sLine = ""
		
		' A temperature of -999 marks a point with no value, such as a high-side saturation point
		' above PcM, and prints a placeholder row instead.
		If TK = -999 Then
			sLine = "  --- 超臨界　-----         "
		Else
			' Rounding through "g5" and back through CDbl keeps five significant digits and drops
			' trailing zeros. Example: 1234.567 becomes "1234.6".
			sLine = sLine & (CDbl((PK / cPunit).ToString("g5")).ToString() & "          ").Substring(0, 10)
			sLine = sLine & (TK - cTunit).ToString("#0.00          ").Substring(0, 10)
			sLine = sLine & H.ToString("#0.00          ").Substring(0, 10)
			sLine = sLine & S.ToString("#0.0000          ").Substring(0, 10)
			Dk = DM * MolW
			sLine = sLine & (CDbl(Dk.ToString("g5")).ToString() & "          ").Substring(0, 10)
		End If
		
	End Sub
	
	''' <summary>
	''' Builds a labelled line from whichever of P, T, ρ, H and S are not -999, in that order. Each
	''' field is padded and cut to 18 characters, or 17 for density, so the columns line up between
	''' lines.
	''' </summary>
	Sub sPTDHSunit(ByRef PK As Double, ByRef TK As Double, ByRef DM As Double, ByRef H As Double, ByRef S As Double, ByRef sLine As String)
		Dim Dk As Double
		
		sLine = ""
		
		If PK <> -999 Then
			sLine = "P ="
			' The pressure is shown in display units with five significant digits, e.g. 1234.567
			' kPa in MPa mode becomes "P =1.2346MPa".
			sLine = (sLine & CDbl((PK / cPunit).ToString("g5")).ToString() & sPunit & "          ").Substring(0, 18)
		End If
		
		If TK <> -999 Then
			sLine = sLine & ("T =" & (TK - cTunit).ToString("#0.00 ") & sTunit & "         ").Substring(0, 18)
		End If
		
		If DM <> -999 Then
			Dk = DM * MolW
			sLine = sLine & ("ρ=" & CDbl(Dk.ToString("g5")).ToString() & " kg/m3          ").Substring(0, 17)
		End If
		
		If H <> -999 Then
			sLine = sLine & ("H =" & H.ToString("#0.00") & " kJ/kg          ").Substring(0, 18)
		End If
		
		If S <> -999 Then
			sLine = sLine & ("S =" & S.ToString("#0.0000") & " kJ/kgK          ").Substring(0, 18)
		End If
		
	End Sub
	
	''' <summary>
	''' Fixed-width line of Cp, Cv, their ratio and sound speed. Cp and Cv keep four significant
	''' digits, and the ratio is computed from the unrounded values.
	''' </summary>
	Sub sCpCvwunit(ByRef Cp As Double, ByRef Cv As Double, ByRef w As Double, ByRef sLine As String)
		sLine = "Cp="
		sLine = (sLine & CDbl(Cp.ToString("g4")).ToString() & " kJ/kgK          ").Substring(0, 18)
		sLine = sLine & ("Cv=" & CDbl(Cv.ToString("g4")).ToString() & " kJ/kgK                ").Substring(0, 18)
		sLine = sLine & ("Cp/Cv=" & (Cp / Cv).ToString("#0.000") & "            ").Substring(0, 18)
		sLine = sLine & ("w =" & w.ToString("#0.0") & " m/s             ").Substring(0, 18)
	End Sub
	
	''' <summary>
	''' Viscosity and conductivity are shown to three significant digits and Pr to two decimals, in
	''' fields of 17, 17 and 18 characters.
	''' </summary>
	Sub sTrnunit(ByRef Vis As Double, ByRef ThC As Double, ByRef Pr As Double, ByRef sLine As String)
		sLine = "μ="
		sLine = (sLine & CDbl(Vis.ToString("g3")).ToString() & " mPas             ").Substring(0, 17)
		sLine = sLine & ("λ=" & CDbl(ThC.ToString("g3")).ToString() & " W/mK            ").Substring(0, 17)
		sLine = sLine & ("Pr=" & Pr.ToString("#0.00") & "                    ").Substring(0, 18)
	End Sub
	
	''' <summary>
	''' Line for one coexisting phase: density, H and S when not -999, and Cp always.
	''' </summary>
	Sub sDHSCpunit(ByRef DM As Double, ByRef H As Double, ByRef S As Double, ByRef Cp As Double, ByRef sLine As String)
		Dim sCp As String
		Dim Dk As Double
		
		sLine = ""
		If DM <> -999 Then
			Dk = DM * MolW
			sLine = sLine & ("ρ=" & CDbl(Dk.ToString("g5")).ToString() & " kg/m3          ").Substring(0, 16)
		End If
		
		If H <> -999 Then
			' Here Substring cuts only the formatted number and unit, so with the "H =" or "S ="
			' prefix these fields are 19 characters wide, against 16 for density and Cp.
			sLine = sLine & "H =" & H.ToString("#0.00 kJ/kg          ").Substring(0, 16)
		End If
		
		If S <> -999 Then
			sLine = sLine & "S =" & S.ToString("#0.0000 kJ/kgK          ").Substring(0, 16)
		End If
		
		' The number of decimals falls as Cp grows, keeping about four or five digits. Examples:
		' 1.5 gives "1.500", 25.3 gives "25.30", and 12345.6 gives "12346".
		If Cp >= 1000 Then
			sCp = Cp.ToString("##0000")
		ElseIf Cp >= 100 Then 
			sCp = Cp.ToString("000.0")
		ElseIf Cp >= 10 Then 
			sCp = Cp.ToString("00.00")
		Else
			sCp = Cp.ToString("0.000")
		End If
		sLine = sLine & ("Cp=" & sCp & " kJ/kgK          ").Substring(0, 16)
		
	End Sub
	
	''' <summary>
	''' Fills the refrigerant data dialog from the property object's data array and shows it
	''' modally.
	''' </summary>
	Sub RData()
		
		Dim sMessage As String
		Dim vlRdata(12) As String
		
		' FRData fills the string slots read below: 0 identifier, 1 and 2 name and formula (or
		' components and wt%), 3 allowable concentration in ppm, 4 GWP, 5 flammable range, 6 molar
		' mass, and 7 to 11 critical T, P and density, normal boiling point and triple point.
		subProp.FRData(vlRdata)
		
		sMessage = RNo
		
		' The string "-999" in slot 0 marks a mixture, and slots 1 and 2 then hold the components
		' and their weight percentages.
		If vlRdata(0) = "-999" Then
			sMessage = sMessage & "  混合冷媒：" & vlRdata(1) & "(" & vlRdata(2) & "wt%)"
		Else
			sMessage = sMessage & "  CAS番号：" & vlRdata(0) & "  名称：" & vlRdata(1) & "  化学式：" & vlRdata(2)
		End If
		
		frmRdata.lblRName1.Text = sMessage
		
		sMessage = "許容濃度：" & vlRdata(3) & "ppm  爆発範囲："
		' "不燃" (non-flammable) is shown without the vol% unit that a numeric range gets.
		If vlRdata(5) = "不燃" Then
			sMessage = sMessage & vlRdata(5) & "  GWP(100年)：" & vlRdata(4)
		Else
			sMessage = sMessage & vlRdata(5) & "vol%  GWP(100年)：" & vlRdata(4)
		End If
		
		frmRdata.lblSEdata1.Text = sMessage
		
		sMessage = "分子量:" & vlRdata(6)
		
		frmRdata.lblMolW.Text = sMessage
		'-----------------
		frmRdata.lblsTC.Text = "臨界温度(" & sTunit & ")"
		frmRdata.lblsPc.Text = "臨界圧力(" & sPunit & ")"
		frmRdata.lblsDc.Text = "臨界密度(kg/m3)"
		frmRdata.lblsTb.Text = "標準沸点(" & sTunit & ")"
		frmRdata.lblsTtrip.Text = " 三重点(" & sTunit & ")"
		
		' With Option Strict Off a Double can go straight into Text. Temperatures are converted
		' from K by subtracting cTunit, and the critical pressure from kPa by dividing by cPunit.
		frmRdata.lblTc.Text = CDbl(vlRdata(7)) - cTunit
		frmRdata.lblPc.Text = CDbl(vlRdata(8)) / cPunit
		' The critical density is stored as a molar value and multiplied by the molar mass in slot
		' 6 to display kg/m3.
		frmRdata.lblDc.Text = (CDbl(vlRdata(9)) * CDbl(vlRdata(6))).ToString("#.##")
		frmRdata.lblTb0.Text = CDbl(vlRdata(10)) - cTunit
		frmRdata.lblTtrip.Text = CDbl(vlRdata(11)) - cTunit
		
		'----------------------------------------------
		frmRdata.ShowDialog()
		
	End Sub
	
	''' <summary>
	''' Self-check of the inverse property routines. For a known state (T, density) it computes P, H
	''' and S, feeds them back to FD_PT, FTD_PH, FTD_PS, FD_TH and FD_TS, and prints any case whose
	''' density differs from the known one by more than a relative 10^-4.
	''' </summary>
	Private Sub test_mode()
		
		Dim D1, DV, DD, X, Y As Double
		Dim T1 As Double
		Dim P1 As Double
		Dim H1 As Double
		Dim S1 As Double
		
		frmMain.rtxtAns1.SelectedText = "  test mode" & vbNewLine
		
		' Subcritical sweep from 10 K above Trnmin in 10 K steps. It continues while T1 ≤ TcM, and
		' the body runs at least once.
		T1 = Trnmin + 10
		Do 
			
			Call subProp.FPdew_T(T1, P1, DV)
			Call subProp.FH_TD(T1, DV, H1)
			Call subProp.FS_TD(T1, DV, S1)
			
			' Saturated vapour test: the known density is the dew density DV. X only receives the
			' temperature output of the P-based calls and is not checked.
			Call subProp.FD_PT(P1, T1, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_PT：" & CStr(P1) & "  " & CStr(T1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FTD_PH(P1, H1, X, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FTD_PH：" & CStr(P1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FTD_PS(P1, S1, X, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FTD_PS：" & CStr(P1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FD_TH(T1, H1, D1, X)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_TH：" & CStr(T1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FD_TS(T1, S1, D1, X)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_TS：" & CStr(T1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			' Liquid test: the bubble density plus 0.01 gives a state just inside the
			' compressed-liquid region, and P, H and S are recomputed there.
			Call subProp.FPbbl_T(T1, P1, DV)
			DV = DV + 0.01
			Call subProp.FP_TD(T1, DV, P1)
			Call subProp.FH_TD(T1, DV, H1)
			Call subProp.FS_TD(T1, DV, S1)
			
			Call subProp.FD_PT(P1, T1, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_PT：" & CStr(P1) & "  " & CStr(T1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FTD_PH(P1, H1, X, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FTD_PH：" & CStr(P1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FTD_PS(P1, S1, X, D1)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FTD_PS：" & CStr(P1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FD_TH(T1, H1, D1, X)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_TH：" & CStr(T1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			Call subProp.FD_TS(T1, S1, D1, X)
			DD = System.Math.Abs(DV - D1) / DV
			If DD > 0.0001 Then
				frmMain.rtxtAns1.SelectedText = "   FD_TS：" & CStr(T1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
			End If
			
			T1 = T1 + 10
		Loop Until T1 > TcM
		
		frmMain.rtxtAns1.SelectedText = "   超臨界温度" & vbNewLine
		' Supercritical sweep: it starts from the first T1 past TcM and steps 10 K until T1
		' exceeds 500.
		Do 
			' X now scales density: 0.1 × DcM upward in steps of 0.1 × DcM until X exceeds 2. Y
			' takes the throwaway outputs instead.
			X = 0.1
			Do 
				DV = X * DcM
				
				Call subProp.FP_TD(T1, DV, P1)
				Call subProp.FH_TD(T1, DV, H1)
				Call subProp.FS_TD(T1, DV, S1)
				
				Call subProp.FD_PT(P1, T1, D1)
				DD = System.Math.Abs(DV - D1) / DV
				If DD > 0.0001 Then
					frmMain.rtxtAns1.SelectedText = "   FD_PT：" & CStr(P1) & "  " & CStr(T1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
				End If
				
				Call subProp.FTD_PH(P1, H1, Y, D1)
				DD = System.Math.Abs(DV - D1) / DV
				If DD > 0.0001 Then
					frmMain.rtxtAns1.SelectedText = "   FTD_PH：" & CStr(P1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
				End If
				
				Call subProp.FTD_PS(P1, S1, Y, D1)
				DD = System.Math.Abs(DV - D1) / DV
				If DD > 0.0001 Then
					frmMain.rtxtAns1.SelectedText = "   FTD_PS：" & CStr(P1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
				End If
				
				Call subProp.FD_TH(T1, H1, D1, Y)
				DD = System.Math.Abs(DV - D1) / DV
				If DD > 0.0001 Then
					frmMain.rtxtAns1.SelectedText = "   FD_TH：" & CStr(T1) & "  " & CStr(H1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
				End If
				
				Call subProp.FD_TS(T1, S1, D1, Y)
				DD = System.Math.Abs(DV - D1) / DV
				If DD > 0.0001 Then
					frmMain.rtxtAns1.SelectedText = "   FD_TS：" & CStr(T1) & "  " & CStr(S1) & "  " & CStr(DV) & "  " & CStr(D1) & vbNewLine
				End If
				
				X = X + 0.1
			Loop Until X > 2
			
			T1 = T1 + 10
		Loop Until T1 > 500
		
		frmMain.rtxtAns1.SelectedText = "  test mode end" & vbNewLine
		
	End Sub
	
End Module
