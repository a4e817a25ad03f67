Imports Rcycle
Imports Xunit

''' <summary>CycPF's inputs and outputs, named as frmMain.btnCyc_Click names them.</summary>
Public Class Cyc
    ''' <summary>
    ''' CycPF fills every field by reference. Po1 to Po6 and Pin are the cycle points, and T, h, s
    ''' and d hold temperature, enthalpy, entropy and density. sError keeps "OK" unless CycPF
    ''' replaces it.
    ''' </summary>
    Public PH, PL, TPo1, TPo2, TPo3, TPo4, TPo5, TPo6, TPin As Double
    Public hPo1, hPo2, hPo3, hPo4, hPo5, hPo6, hPin, sPo1, sPo2, sPo3, sPo4, sPo5, sPo6, sPin As Double
    Public dPo1, dPo2, dPo3, dPo4, dPo5, dPo6, dPin, Xq, TmH, TmL As Double
    Public sError As String = "OK"

    ''' <summary>
    ''' From the tests: i1 and i2 select 0 for pressure in MPa, 1 for dew temperature in ℃ and 2 for
    ''' the mean of dew and bubble temperatures. If i3 or i4 is 1, msc or msh is read as an outlet
    ''' temperature rather than degrees. x = 1 makes the expansion isentropic instead of
    ''' isenthalpic.
    ''' </summary>
    Sub New(ByVal i1 As Integer, ByVal i2 As Integer, ByVal i3 As Integer, ByVal i4 As Integer, ByVal x As Integer,
            ByVal Tcd As Double, ByVal Tev As Double, ByVal msc As Double, ByVal msh As Double)
        CycPF(i1, i2, i3, i4, x, Tcd, Tev, msc, msh, PH, PL, TPo1, TPo2, TPo3, TPo4, TPo5, TPo6, TPin,
              hPo1, hPo2, hPo3, hPo4, hPo5, hPo6, hPin, sPo1, sPo2, sPo3, sPo4, sPo5, sPo6, sPin,
              dPo1, dPo2, dPo3, dPo4, dPo5, dPo6, dPin, Xq, TmH, TmL, sError)
    End Sub
End Class

<Collection("forms")>
Public Class CycleTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts on the cycle tab in ℃ and
    ''' MPa.
    ''' </summary>
    Private ReadOnly f As frmMain = Forms.Main()
    ''' <summary>
    ''' This instance never calls GetRefData. The saturation values compared with CycPF therefore
    ''' depend on the fluid the 冷媒 menu loaded into the library.
    ''' </summary>
    Private ReadOnly prop As New clsPRprop.comPRprop

    Public Sub New()
        Forms.SetUnits(True, True)
        f.冷凍サイクルToolStripMenuItem.PerformClick()
    End Sub

    Private Function Value(ByVal text As String, ByVal name As String) As Double
        ' Takes the first "name=number" match, for example "COP(冷却)=4.12" gives 4.12. Exponents
        ' are not matched. If the name is missing, the group is empty and CDbl throws.
        Dim m = System.Text.RegularExpressions.Regex.Match(text, System.Text.RegularExpressions.Regex.Escape(name) & "=(-?[0-9.]+)")
        Return CDbl(m.Groups(1).Value)
    End Function

    <Fact>
    Sub Cycle_button_prints_R134a_from_temperatures()
        Forms.Refrigerant("R134a")
        f.cmbCycH.SelectedIndex = 1 : f.txtCycH.Text = "40"
        f.cmbCycL.SelectedIndex = 1 : f.txtCycL.Text = "0"
        f.cmbSC.SelectedIndex = 0 : f.txtSC.Text = "5"
        f.cmbSH.SelectedIndex = 0 : f.txtSH.Text = "5"
        f.rbtncs.Checked = True
        Dim s As String = Forms.Added(f.btnCyc)
        Assert.Contains("冷凍サイクル基本性能 [R134a]", s)
        ' Heating COP exceeds cooling COP by exactly 1, because heating capacity is cooling
        ' capacity plus compressor work.
        Assert.Equal(Value(s, "COP(冷却)") + 1, Value(s, "COP(加熱)"), 2)
        Assert.Contains("膨張弁出口", s)

        Dim c As New Cyc(1, 1, 0, 0, 0, 40, 0, 5, 5)
        Dim P, D As Double
        prop.FPdew_T(313.15, P, D)
        Assert.Equal(P, c.PH, 6)
        prop.FPdew_T(273.15, P, D)
        Assert.Equal(P, c.PL, 6)
        ' With x = 0 the expansion valve keeps enthalpy, so the valve inlet and outlet enthalpies
        ' match.
        Assert.Equal(c.hPo4, c.hPo5)
        ' The compression from suction (Pin) to discharge (Po1) is checked as isentropic.
        Assert.Equal(c.sPin, c.sPo1, 4)
        Assert.True(c.Xq > 0 And c.Xq < 1)
        ' Per-volume figures use the suction mass density.
        Assert.Equal((c.hPin - c.hPo5) * c.dPin * MolW, Value(s, "冷却能力(容積基準)"), 0)
    End Sub

    <Fact>
    Sub Mean_temperatures_isentropic_expansion_and_supercritical_rows()
        Forms.Refrigerant("R407C")
        ' R407C has a glide, so the "mean temperature" choice puts PH strictly between the dew and
        ' bubble pressures at 45 ℃.
        Dim c As New Cyc(2, 2, 0, 0, 1, 45, 5, 5, 5)
        Assert.Equal("OK", c.sError)
        Dim Pdew, Pbbl, T, Tb, D As Double
        prop.FPdew_T(318.15, Pdew, D)
        prop.FPbbl_T(318.15, Pbbl, D)
        Assert.InRange(c.PH, Pdew, Pbbl)
        Assert.True(Pbbl - Pdew > 50)
        prop.FTdew_P(c.PL, T, D)
        prop.FTbbl_P(c.PL, Tb, D)
        Assert.Equal(278.15, 0.5 * (T + Tb), 3)
        Assert.Equal(c.sPo4, c.sPo5, 4)
        ' Isentropic expansion recovers work, so the outlet enthalpy lies below the inlet's.
        Assert.True(c.hPo5 < c.hPo4 - 1)

        Forms.Refrigerant("R744")
        ' At 10 MPa R744 is above its critical pressure, so the high side has no dew or bubble
        ' point. TPo2 and TPo3 carry the -999 marker, and i3 = 1 makes 35 the gas cooler outlet
        ' temperature of 308.15 K.
        c = New Cyc(0, 1, 1, 0, 0, 10, 0, 35, 5)
        Assert.Equal("OK", c.sError)
        Assert.Equal(-999.0, c.TPo2)
        Assert.Equal(-999.0, c.TPo3)
        Assert.Equal(308.15, c.TPo4, 6)
        Assert.True(c.hPo1 > c.hPin And c.hPin > c.hPo5)
        Dim row As String = ""
        ' sPTHSD formats one table row. Given the -999 temperature, it is expected to label the
        ' row 超臨界.
        sPTHSD(c.PH, c.TPo2, c.hPo2, c.sPo2, c.dPo2, row)
        Assert.Contains("超臨界", row)
    End Sub

    <Fact>
    Sub Wrong_inputs_give_a_message_and_no_rows()
        Forms.Refrigerant("R134a")
        ' These cases run in order: 500 ℃ is out of range; 101.5 ℃ is above R134a's critical
        ' temperature; 80 MPa is out of range; a low side at or above the high side; a low side
        ' above PcM; a subcool given with the high side above PcM; and suction 10 K below the dew
        ' point.
        Assert.Contains("計算範囲外", New Cyc(1, 1, 0, 0, 0, 500, 0, 5, 5).sError)
        Assert.Contains("臨界温度以上", New Cyc(1, 1, 0, 0, 0, 101.5, 0, 5, 5).sError)
        Assert.Contains("計算範囲外", New Cyc(0, 0, 0, 0, 0, 80, 0.3, 5, 5).sError)
        Assert.Contains("高圧側以上", New Cyc(0, 0, 0, 0, 0, 0.3, 1, 5, 5).sError)
        Assert.Contains("低圧側の圧力が臨界圧力以上", New Cyc(0, 0, 0, 0, 0, 6, 4.5, 5, 5).sError)
        Assert.Contains("サブクール", New Cyc(0, 0, 0, 0, 0, 5, 0.3, 5, 5).sError)
        Assert.Contains("露点より低い", New Cyc(1, 1, 0, 1, 0, 40, 0, 5, -10).sError)

        f.cmbCycH.SelectedIndex = 0 : f.txtCycH.Text = "0.3"
        f.cmbCycL.SelectedIndex = 0 : f.txtCycL.Text = "1"
        f.txtSC.Text = "5" : f.txtSH.Text = "5"
        ' The same inverted pressures entered through the form must print only the error and no
        ' state table.
        Dim s As String = Forms.Added(f.btnCyc)
        Assert.Contains("入力エラー：", s)
        Assert.DoesNotContain("圧縮機入口", s)
    End Sub

End Class
