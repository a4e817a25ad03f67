''' <summary>
''' Runs a refrigeration-cycle calculator and its output pane. On load, and on each refrigerant menu
''' choice, subProp.GetRefData loads that refrigerant's limits and constants into shared variables
''' such as RNo, Trnmax, Trnmin, Prnmax, Prnmin and MolW. subEnv is then called, and the range label
''' is rebuilt in the chosen units through cTunit and cPunit. The cycle button parses four inputs
''' and four selector indexes and passes them to CycPF. It turns the returned state points into COP,
''' work and capacity figures, then appends a table to rtxtAns1. The other handlers edit, print,
''' save or clear that box, switch tabs and the Enter-key button, and open other forms.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' One property object owned by the form. Every refrigerant selection reuses it to refill the
    ''' shared limits and constants through GetRefData.
    ''' </summary>
    Private subProp As New clsPRprop.comPRprop
    ''' <summary>
    ''' Starts with R32 and loads its data, then restores the saved units into frmEnv's radio
    ''' buttons. After that it calls subEnv and builds the range label, so cTunit and cPunit are
    ''' read only after subEnv has run.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load

        '*初期設定*******************
        RNo = "R32"


        ' The results come back through the arguments into the shared variables that the label and
        ' the cycle calculation read later.
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, _
                                TcM, DcM, MolW)
        ' After the call, an RNo of "-999" is treated as a failure, and End stops the whole
        ' application at once. The check must therefore follow GetRefData directly, before
        ' anything uses the limits.
        If RNo = "-999" Then End

        ' The units come from the application settings. Any stored temperature unit other than "K"
        ' checks the C button, and any pressure unit other than "kPa" checks the M button, so
        ' unexpected values fall to the second option.
        sTunit = My.Settings._sTunit
        sPunit = My.Settings._sPunit

        If sTunit = "K" Then
            frmEnv.rbtnTunitK.Checked = True
        Else
            frmEnv.rbtnTunitC.Checked = True
        End If

        If sPunit = "kPa" Then
            frmEnv.rbtnPunitK.Checked = True
        Else
            frmEnv.rbtnPunitM.Checked = True
        End If

        Call subEnv()

        ' Stored limits are converted for display by subtracting cTunit from temperatures and
        ' dividing pressures by cPunit. For example, a Trnmin of 200 with a cTunit of 273.15 would
        ' print -73.15. The minimum pressure gets four decimals and the maximum only one.
        lblRNo.Text = RNo & "　　" & _
                         "計算可能範囲：温度=" & _
                          (Trnmin - cTunit).ToString("#0.00") & "～" _
                         & (Trnmax - cTunit).ToString("#0.00") & _
                        sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                        "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit


        '冷凍サイクルタブをアクティブに
        Me.TabControl1.SelectedIndex = 0
        ' Enter now runs the cycle calculation, and focus starts on the high-side selector. The
        ' menu handlers below later swap AcceptButton between btnCyc and btnCal.
        Me.AcceptButton = Me.btnCyc
        Me.ActiveControl = cmbCycH

    End Sub

    ''' <summary>
    ''' Parses the inputs, runs CycPF and appends either a results block or the error text from
    ''' CycPF to rtxtAns1. The first input that fails to parse shows a message box and leaves the
    ''' output untouched.
    ''' </summary>
    Private Sub btnCyc_Click(sender As Object, e As EventArgs) Handles btnCyc.Click

        '冷凍サイクル計算実行
        '変数定義****************************
        ' Tev      蒸発温度 周囲温度
        ' Tcd      凝縮温度
        ' msc　　　サブクール量
        ' msh      スーパーヒート量
        ' Xq       膨張弁出口の乾き度
        ' x        減圧器の条件　0：　h一定、１：s一定
        ' PH, PL   高圧側・低圧側の圧力
        'sError     エラーメッセージ

        Dim Tcd, Tev, msc, msh As Double
        ' Each index is the selected item of the combo box that belongs to the value parsed next
        ' to it. CycPF receives the index and the value in pairs, so it decides how each number is
        ' read.
        Dim i1, i2, i3, i4 As Integer
        Dim x As Integer 'Hかsの一定条件

        Dim Xq As Double
        Dim PH, PL As Double

        Dim sError As String

        Dim TPin, hPin, sPin, dPin As Double

        Dim TPo1, hPo1, sPo1, dPo1 As Double
        Dim TPo2, hPo2, sPo2, dPo2 As Double
        Dim TPo3, hPo3, sPo3, dPo3 As Double
        Dim TPo4, hPo4, sPo4, dPo4 As Double
        Dim TPo5, hPo5, sPo5, dPo5 As Double
        Dim TPo6, hPo6, sPo6, dPo6 As Double

        Dim TmH, TmL As Double '代表温度


        '入力値チェック**************************
        '高圧側温度
        i1 = cmbCycH.SelectedIndex
        ' CDbl throws on empty or non-numeric text, and the catch reports it as "not entered" and
        ' exits. The same pattern guards all four inputs, so CycPF only ever sees four parsed
        ' doubles.
        Try
            Tcd = CDbl(txtCycH.Text)
        Catch ex As Exception
            MsgBox("高圧側が入力されていません", , "入力エラー")
            Exit Sub
        End Try
        i2 = cmbCycL.SelectedIndex

        '低圧側温度
        Try
            Tev = CDbl(txtCycL.Text)
        Catch ex As Exception
            MsgBox("低圧側が入力されていません", , "入力エラー")
            Exit Sub
        End Try
        i3 = cmbSC.SelectedIndex

        'サブクール量
        Try
            msc = CDbl(txtSC.Text)
        Catch ex As Exception
            MsgBox("サブクールが入力されていません", , "入力エラー")
            Exit Sub
        End Try
        i4 = cmbSH.SelectedIndex

        'スーパーヒート量
        Try
            msh = CDbl(txtSH.Text)
        Catch ex As Exception
            MsgBox("スーパーヒートが入力されていません", , "入力エラー")
            Exit Sub
        End Try

        'いかん@　減圧過程
        If rbtnch.Checked = False Then
            ' x is 1 only when rbtnch is checked. Any other state of the radio group passes 0.
            x = 0
        Else
            x = 1
        End If

        'エラー初期化
        sError = "OK"

        ' CycPF returns everything through its arguments: both pressures and seven state points
        ' (Pin and Po1 to Po6), each with T, h, s and d, plus Xq, TmH and TmL. Because sError is
        ' preset to "OK", any other value it leaves there counts as a failure.
        Call CycPF(i1, i2, i3, i4, x, Tcd, Tev, msc, msh, PH, PL, _
                   TPo1, TPo2, TPo3, TPo4, TPo5, TPo6, TPin, _
                   hPo1, hPo2, hPo3, hPo4, hPo5, hPo6, hPin, _
                   sPo1, sPo2, sPo3, sPo4, sPo5, sPo6, sPin, _
                   dPo1, dPo2, dPo3, dPo4, dPo5, dPo6, dPin, _
                   Xq, TmH, TmL, sError)
        '次の改行
        If rtxtAns1.TextLength > 0 Then
            ' SelectedText inserts at the caret and replaces any selection. A separating line
            ' break is written only when the box already holds text, so the first result starts at
            ' the top.
            rtxtAns1.SelectedText = ControlChars.CrLf
        End If


        If sError = "OK" Then
            Dim sLine As String = ""

            ' u12 is the outlet minus inlet enthalpy across the compressor, and u12sh is the drop
            ' across the expansion valve. Both COPs divide by the net work u12 - u12sh. For
            ' example, with hPin=420, hPo1=460 and hPo4=hPo5=260, u12=40 and u12sh=0. Cooling COP
            ' is then (420-260)/40=4.000 and heating COP is (460-260)/40=5.000.
            Dim u12 As Double = hPo1 - hPin
            Dim u12sh = hPo4 - hPo5
            ' The volumetric figures multiply by the suction mass density dPin × MolW (dPin is
            ' molar), giving kJ per m3 of gas entering the compressor.
            Dim u12i = u12 * dPin * MolW
            Dim u12shi = u12sh * dPin * MolW
            Dim ucVi = hPo1 - hPo4
            Dim ucV = ucVi * dPin * MolW
            Dim uevi = hPin - hPo5
            Dim uev = uevi * dPin * MolW
            Dim COPc1 = ucVi / (u12 - u12sh)
            Dim COPc2 = uevi / (u12 - u12sh)
            '結果表示*******************************************************
            rtxtAns1.SelectedText = " ******************* 冷凍サイクル基本性能 [" & RNo & "] *********************************" & ControlChars.CrLf
            ' Cooling is listed first, though COPc2 is computed after COPc1. Each figure is
            ' formatted to three decimals.
            rtxtAns1.SelectedText = "  COP(冷却)=" & COPc2.ToString("##0.000") _
                & "  COP(加熱)=" & COPc1.ToString("##0.000") & ControlChars.CrLf
            ' The unit text sits inside the custom format string, so it is copied literally after
            ' the number: 40 prints as "40.0kJ/kg".
            rtxtAns1.SelectedText = "  圧縮仕事(質量基準)=" & u12.ToString("####0.0kJ/kg") _
                & "  圧縮仕事(容積基準)=" & u12i.ToString("####0.0kJ/m3") & ControlChars.CrLf
            ' The recovered-power line appears only when the expansion step gives a positive
            ' enthalpy drop. With equal hPo4 and hPo5 it is left out.
            If u12sh > 0 Then
                rtxtAns1.SelectedText = "  回収動力(質量基準)=" & u12sh.ToString("####0.0kJ/kg") _
                    & "  回収動力(容積基準)=" & u12shi.ToString("####0.0kJ/m3") & ControlChars.CrLf
            End If
            rtxtAns1.SelectedText = "  加熱能力(質量基準)=" & ucVi.ToString("####0.0kJ/kg") _
                & "   加熱能力(容積基準)=" & ucV.ToString("####0.0kJ/m3") & ControlChars.CrLf
            rtxtAns1.SelectedText = "  冷却能力(質量基準)=" & uevi.ToString("####0.0kJ/kg") _
                & "  冷却能力(容積基準)=" & uev.ToString("####0.0kJ/m3") & ControlChars.CrLf

            rtxtAns1.SelectedText = " " & "--------------------------------------------------------------------------------" & ControlChars.CrLf
            ' The column headings use the current unit strings, so the table matches the converted
            ' values that sPTHSD writes.
            rtxtAns1.SelectedText = "                P(" & sPunit _
                & ")    T(" & sTunit & ")     H(kJ/kg)  S(kJ/kgK) ρ(kg/m3)    Xq" & ControlChars.CrLf

            '圧縮機入口
            Call sPTHSD(PL, TPin, hPin, sPin, dPin, sLine)
            rtxtAns1.SelectedText = " 　 圧縮機入口：" & sLine & ControlChars.CrLf
            '圧縮機出口
            Call sPTHSD(PH, TPo1, hPo1, sPo1, dPo1, sLine)
            rtxtAns1.SelectedText = "  　圧縮機出口：" & sLine & ControlChars.CrLf
            '高圧側露点
            Call sPTHSD(PH, TPo2, hPo2, sPo2, dPo2, sLine)
            rtxtAns1.SelectedText = "  　高圧側露点：" & sLine & ControlChars.CrLf
            '高圧側沸点
            Call sPTHSD(PH, TPo3, hPo3, sPo3, dPo3, sLine)
            rtxtAns1.SelectedText = "  　高圧側沸点：" & sLine & ControlChars.CrLf
            '膨張弁入口
            Call sPTHSD(PH, TPo4, hPo4, sPo4, dPo4, sLine)
            rtxtAns1.SelectedText = "  　膨張弁入口：" & sLine & ControlChars.CrLf
            '膨張弁出口
            Call sPTHSD(PL, TPo5, hPo5, sPo5, dPo5, sLine)
            ' Only the expansion-valve outlet row gets the extra quality column from Xq.
            rtxtAns1.SelectedText = "  　膨張弁出口：" & sLine & Xq.ToString("  0.000") & ControlChars.CrLf
            '低圧側露点
            Call sPTHSD(PL, TPo6, hPo6, sPo6, dPo6, sLine)
            rtxtAns1.SelectedText = "  　低圧側露点：" & sLine & ControlChars.CrLf

            rtxtAns1.SelectedText = " " & "--------------------------------------------------------------------------------" & ControlChars.CrLf
            ' TmH and TmL are shifted by cTunit like the other displayed temperatures, so they
            ' follow the chosen unit.
            rtxtAns1.SelectedText = "  代表温度(Δh／Δs)　高圧側=" & (TmH - cTunit).ToString("####0.0") & sTunit & "  低圧側=" & (TmL - cTunit).ToString("####0.0") & sTunit & ControlChars.CrLf

        Else
            rtxtAns1.SelectedText = " 入力エラー：" & sError & ControlChars.CrLf
        End If

        ' Scrolls so the text just inserted at the caret is visible.
        rtxtAns1.ScrollToCaret()

    End Sub
    '物性推算タブ
    Private Sub btnCal_Click(sender As Object, e As EventArgs) Handles btnCal.Click
        ' The property-estimation tab's button delegates all of its work to RProp.
        RProp()
    End Sub

    '*****************************************************
    'コピー
    '*****************************************************
    Private Sub COPYToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles COPYToolStripMenuItem.Click
        ' Copy and Cut act only on a non-empty selection, so an empty selection leaves the
        ' clipboard unchanged.
        If rtxtAns1.SelectionLength > 0 Then
            rtxtAns1.Copy()
        End If
    End Sub
    '*****************************************************
    '切り取り
    '*****************************************************
    Private Sub CUTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CUTToolStripMenuItem.Click
        If rtxtAns1.SelectionLength > 0 Then
            rtxtAns1.Cut()
        End If
    End Sub

    '*****************************************************
    '貼り付け
    '*****************************************************
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        Dim iData As IDataObject = Clipboard.GetDataObject

        ' Pasting is attempted only when the clipboard holds text in some form. Anything else is
        ' ignored silently.
        If Not iData Is Nothing AndAlso iData.GetDataPresent(DataFormats.Text) Then
            ' Unicode text: Mono's RichTextBox pastes through RTF, which garbles Japanese.
            rtxtAns1.Paste(DataFormats.GetFormat(DataFormats.UnicodeText))
        End If
    End Sub

    '*****************************************************
    '元に戻す
    '*****************************************************
    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click

        ' ClearUndo right after Undo keeps only one step: a second Undo does nothing until the box
        ' is edited again.
        If rtxtAns1.CanUndo Then
            rtxtAns1.Undo()
            rtxtAns1.ClearUndo()
        End If

    End Sub
    ''' <summary>
    ''' In this class, AcceptButton is set only here, in the cycle menu handler and on load. The
    ''' Enter key follows whichever tab was last chosen through the menu.
    ''' </summary>
    Private Sub 物性推算ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 物性推算ToolStripMenuItem.Click
        Me.TabControl1.SelectedIndex = 1
        Me.AcceptButton = Me.btnCal
    End Sub

    Private Sub 冷凍サイクルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 冷凍サイクルToolStripMenuItem.Click
        Me.TabControl1.SelectedIndex = 0
        Me.AcceptButton = Me.btnCyc
    End Sub

    ''' <summary>
    ''' Each refrigerant item repeats the load sequence for its own RNo: load the data, call subEnv
    ''' and rebuild the range label. The unit settings are not reread here.
    ''' </summary>
    Private Sub R32ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R32ToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R32"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit
    End Sub

    Private Sub R125ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R125ToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R125"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R134aToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R134aToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R134a"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R143aToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R143aToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R143a"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R152aToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R152aToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R152a"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R290ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R290ToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R290"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R410AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R410AToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R410A"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R744ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R744ToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R744"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R1234yfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R1234yfToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R1234yf"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    ''' <summary>
    ''' frmEnv is shown through its default instance without blocking, so this form stays usable
    ''' while units are changed.
    ''' </summary>
    Private Sub 単位ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単位ToolStripMenuItem.Click
        frmEnv.Visible = True
    End Sub

    Private Sub R600aToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R600aToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R600a"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R507AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R507AToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R507A"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R404AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R404AToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R404A"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit

    End Sub

    Private Sub R407CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles R407CToolStripMenuItem.Click
        '＊＊＊冷媒選択＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        RNo = "R407C"
        Call subProp.GetRefData(RNo, Trnmax, Trnmin, Prnmax, Prnmin, Drnmax, PcM, TcM, DcM, MolW)
        '*****************************************************

        Call subEnv()

        lblRNo.Text = RNo & "　　" & _
                "計算可能範囲：温度=" & (Trnmin - cTunit).ToString("#0.00") & "～" _
                 & (Trnmax - cTunit).ToString("#0.00") & _
                sTunit & "  圧力=" & (Prnmin / cPunit).ToString("#0.0000") & _
                "～" & (Prnmax / cPunit).ToString("#0.0") & sPunit
    End Sub

    ''' <summary>
    ''' A new PrintDocument is made for each request, with pd_PrintPage attached. Printing starts
    ''' only if the dialog returns OK.
    ''' </summary>
    Private Sub 計算結果の印刷PToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算結果の印刷PToolStripMenuItem.Click


        '印刷ドキュメントイベントハンドラとダイアログ設定
        Dim pd As New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim dlg As New PrintDialog()

        If dlg.ShowDialog() = DialogResult.OK Then

            pd.Print()
        End If
    End Sub
    ''' <summary>
    ''' Prints rtxtAns1 one page per call. The Static pos_char keeps the read position between page
    ''' events, so each call continues where the last page stopped. It returns to 0 only when the
    ''' text runs out.
    ''' </summary>
    Private Sub pd_PrintPage( _
        ByVal sender As System.Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        '印刷中のキャラクタ位置
        Static pos_char As Integer = 0

        '描画文字列
        Dim ft As New Font("ＭＳ Ｐゴシック", 10)
        Dim s As String = rtxtAns1.Text

        '先頭ページで改行コードを置き換え
        If pos_char = 0 Then
            ' CRLF is replaced before lone CR so that each line break becomes exactly one LF. In
            ' the reverse order, a CRLF would become two LFs and print an extra blank line.
            s = s.Replace(vbCrLf, vbLf)
            s = s.Replace(vbCr, vbLf)
        End If

        '描画開始位置(マージン部分を除く)
        Dim x As Integer = e.MarginBounds.Left
        ' Drawing starts at the top-left of the margin rectangle. The outer loop stops when the
        ' next line would cross the bottom margin or the text is used up.
        Dim y As Integer = e.MarginBounds.Top

        'ページの下端まで印刷
        Do Until e.MarginBounds.Bottom <= y + ft.Height OrElse _
                 pos_char >= s.Length

            '1行文字列を取得して描画
            Dim str_line As String = ""

            ' Builds one printed line a character at a time and measures the width after each
            ' addition. Reaching an LF or the end of the text moves pos_char past it and ends the
            ' line.
            Do

                '次の行または文字列終了なら描画
                If pos_char >= s.Length OrElse _
                     s(pos_char) = vbLf Then
                    pos_char += 1
                    Exit Do
                End If

                '印刷文字を追加
                str_line &= s(pos_char)

                '幅を超えてなければ次の文字へ
                Dim str_size As SizeF = _
                    e.Graphics.MeasureString(str_line, ft)

                '幅を超えた場合は戻して行確定
                If str_size.Width > e.MarginBounds.Width Then
                    ' The character that overflowed is dropped without moving pos_char, so it
                    ' starts the next line. If 80 characters fit, the 81st is measured, removed,
                    ' and printed first on the following line.
                    str_line = _
                         str_line.Substring(0, str_line.Length - 1)
                    Exit Do
                End If

                pos_char += 1

            Loop While True

            '文字描画
            e.Graphics.DrawString(str_line, ft, Brushes.Black, x, y)

            '行高さ加算
            y += ft.GetHeight(e.Graphics)
        Loop

        '終了判定(ページ内容を印刷終了)
        If pos_char >= s.Length Then
            ' The job ends here. Resetting pos_char lets the next print request start from the
            ' first character.
            e.HasMorePages = False
            pos_char = 0
        Else
            e.HasMorePages = True
        End If
        ' The font is created and released on each page, so nothing stays allocated between pages.
        ft.Dispose()

    End Sub


    '*******************************************************
    '　　計算結果の実行　2012.8.1
    '*******************************************************
    Private Sub 計算結果の保存SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算結果の保存SToolStripMenuItem.Click
        ' Saves rtxtAns1 in a form chosen by the file-type filter.
        Dim rsType As RichTextBoxStreamType

        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "テキストファイル(*.txt)|*.txt" & _
                         "|RTF(リッチテキストファイル)(*.rtf)|*.rtf" & _
                         "|すべてのファイル(*.*)|*.*"

        'ダイアログを表示して、[OK]選択なら保存を行う
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        '[ファイルの種類]に応じた保存形式を選択
        Select Case SaveFileDialog1.FilterIndex
            ' FilterIndex is 1-based and follows the order of the Filter string: text, RTF, then
            ' all files, which is saved as Unicode plain text.
            Case 1
                rsType = RichTextBoxStreamType.PlainText
            Case 2
                rsType = RichTextBoxStreamType.RichText
            Case 3
                rsType = RichTextBoxStreamType.UnicodePlainText
        End Select

        'ファイル保存
        ' Mono's RichTextBox saves plain text as ASCII and writes characters above 255 into RTF as
        ' \'XXXX, so both would lose the Japanese text; they are written here as UTF-8 text and
        ' with RTF's \uN? escape instead.
        Select Case rsType
            Case RichTextBoxStreamType.PlainText
                IO.File.WriteAllText(SaveFileDialog1.FileName, rtxtAns1.Text)
            Case RichTextBoxStreamType.RichText
                IO.File.WriteAllText(SaveFileDialog1.FileName, System.Text.RegularExpressions.Regex.Replace(rtxtAns1.Rtf, "\\'([0-9A-Fa-f]{4})", _
                    Function(m) "\u" & ((Convert.ToInt32(m.Groups(1).Value, 16) Xor &H8000) - &H8000) & "?"))
            Case Else
                ' Only the "all files" choice reaches this branch, so SaveFile always receives
                ' UnicodePlainText here.
                rtxtAns1.SaveFile(SaveFileDialog1.FileName, rsType)
        End Select

    End Sub

    ''' <summary>
    ''' End stops the process at once, so normal form-closing events do not run.
    ''' </summary>
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        End

    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click

        Try
            ' Opens the documentation page with the system's default handler. Any failure,
            ' whatever its cause, is reported as needing an internet connection.
            System.Diagnostics.Process.Start("http://docs.example/tools/RCycle_DOC.html")
        Catch ex As Exception
            MsgBox("インターネット接続環境が必要です", , "確認")
        End Try

    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        ' Mono's SelectAll selects nothing while the box is not focused, as when the menu is open.
        rtxtAns1.Select(0, rtxtAns1.TextLength)
    End Sub


    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click

        ' The output is erased only after the user answers Yes. There is no way to undo this from
        ' the menu afterwards.
        Dim ans As DialogResult = MessageBox.Show("消去しますか？", "確認", MessageBoxButtons.YesNo)
        If ans = DialogResult.Yes Then
            rtxtAns1.Clear()
        End If

    End Sub

    Private Sub lblRNo_Click(sender As Object, e As EventArgs) Handles lblRNo.Click
        ' Clicking the range label hands off to RData.
        RData()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub バージョンToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョンToolStripMenuItem.Click
        ' The about box is modal, so this form waits until it is closed.
        AboutBox1.ShowDialog()


    End Sub



End Class
