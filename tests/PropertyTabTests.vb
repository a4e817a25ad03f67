Imports Rcycle
Imports Xunit

<Collection("forms")>
Public Class PropertyTabTests

    Private ReadOnly f As frmMain = Forms.Main()
    Private ReadOnly prop As New clsPRprop.comPRprop

    ''' <summary>
    ''' Each test starts on the property tab with ℃, MPa and R134a loaded.
    ''' </summary>
    Public Sub New()
        Forms.SetUnits(True, True)
        f.物性推算ToolStripMenuItem.PerformClick()
        Forms.Refrigerant("R134a")
    End Sub

    ''' <summary>
    ''' The indices select what each box means; cmbDin1 item 0 is pressure and cmbDin2 item 0 is
    ''' temperature. Only the text added by btnCal is returned.
    ''' </summary>
    Private Function Calc(ByVal first As Integer, ByVal v1 As String, ByVal second As Integer, ByVal v2 As String) As String
        f.cmbDin1.SelectedIndex = first : f.txtDin1.Text = v1
        f.cmbDin2.SelectedIndex = second : f.txtDin2.Text = v2
        Return Forms.Added(f.btnCal)
    End Function

    <Fact>
    Sub Property_tab_prints_a_state_from_pressure_and_temperature()
        Dim s As String = Calc(0, "0.5", 0, "30")
        Assert.Contains("【R134a】 P=0.5 MPa   T=30 ℃", s)
        Dim D As Double
        prop.FD_PT(500, 303.15, D)
        ' Rounding to 5 significant digits and parsing back reproduces the density as printed,
        ' without trailing zeros.
        Assert.Contains("ρ=" & CDbl((D * MolW).ToString("g5")).ToString() & " kg/m3", s)
        Assert.Contains("λ=", s)
    End Sub

    <Fact>
    Sub Phase_decisions_and_the_two_phase_branch()
        ' At 0.5 MPa R134a condenses at 15.73 ℃, so 30 ℃ is vapour and 5 ℃ is liquid. 8 MPa at 120
        ' ℃ is above both critical values.
        Assert.Contains("[気相]", Calc(0, "0.5", 0, "30"))
        Assert.Contains("[液相]", Calc(0, "0.5", 0, "5"))
        Assert.Contains("[超臨界]", Calc(0, "8", 0, "120"))
        Assert.Contains("[液相]", Calc(0, "0.5", 2, "180"))
        Assert.Contains("[超臨界]", Calc(0, "8", 3, "1.9"))
        Dim s As String = Calc(1, "0", 1, "100")
        Assert.Contains("[二相]  Xq=0.933", s)
        Assert.Contains("液相：ρ=1294.8 kg/m3", s)
        Assert.Contains("[二相]  Xq=0.153", Calc(0, "0.5", 2, "250"))
        ' Saturation from one value, and T-S in the dome of a blend takes P between Pbbl and Pdew.
        Assert.Contains("露点：P =0.2928MPa", Calc(1, "0", 0, ""))
        Forms.Refrigerant("R407C")
        ' Replace removes carriage returns so the two-line match works whatever line endings the
        ' box gives.
        Assert.Contains("[二相]  Xq=0.510" & vbLf & "    P =0.51323MPa", Calc(1, "0", 3, "1.4").Replace(vbCr, ""))
    End Sub

    <Fact>
    Sub Self_check_ends_with_few_supercritical_mismatches()
        For Each name As String In {"R134a", "R125", "R290"}
            Forms.Refrigerant(name)
            ' "test" runs the self-check. If the 超臨界温度 heading is missing, IndexOf gives -1 and
            ' Substring throws, so the test fails.
            Dim s As String = Calc(0, "test", 0, "")
            Dim i As Integer = s.IndexOf("超臨界温度")
            Assert.Contains("test mode end", s)
            ' Before the search above PcM started at TcM this part printed over 400 lines.
            Assert.True(s.Substring(i).Split(ControlChars.Lf).Length < 20, s.Substring(i))
        Next
    End Sub

    <Fact>
    Sub Refrigerant_menu_switches_the_label_and_the_next_result()
        Forms.Refrigerant("R290")
        Assert.StartsWith("R290　　計算可能範囲", f.lblRNo.Text)
        Dim s As String = Calc(0, "0.5", 0, "")
        Assert.Contains("【R290】", s)
        ' The dew temperature at 0.5 MPa changes with the refrigerant: 1.73 ℃ for R290 and 15.73 ℃
        ' for R134a.
        Assert.Contains("露点：T =1.73 ℃", s)
        Forms.Refrigerant("R134a")
        Assert.Contains("露点：T =15.73 ℃", Calc(0, "0.5", 0, ""))
    End Sub

    <Fact>
    Sub Data_dialog_shows_a_pure_fluid_and_a_blend()
        Dim d As frmRdata = Rcycle.My.MyProject.Forms.frmRdata
        Dim seen As New List(Of String)
        ' Each label click must keep frmRdata open until it closes, because seen is read right
        ' after the clicks. The timer ticks inside that loop, records the labels and closes the
        ' dialog.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub(o, e)
                                    If Not d.Visible Then Exit Sub
                                    seen.Add(d.lblRName1.Text & "|" & d.lblTc.Text & "|" & d.lblsPc.Text)
                                    d.Close()
                                End Sub
        closer.Start()
        ' Label has no PerformClick, so the protected OnClick is called by reflection to raise
        ' Click.
        Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        click.Invoke(f.lblRNo, {EventArgs.Empty})
        Forms.Refrigerant("R407C")
        click.Invoke(f.lblRNo, {EventArgs.Empty})
        closer.Dispose()
        Assert.Contains("R134a  CAS番号：811-97-2", seen(0))
        Assert.Contains("|101.06", seen(0))
        Assert.Contains("|臨界圧力(MPa)", seen(0))
        ' For a blend the dialog names the components and their mass fractions instead of a CAS
        ' number.
        Assert.Contains("R407C  混合冷媒：R32/125/134a(23/25/52wt%)", seen(1))
    End Sub

End Class
