Imports Rcycle
Imports Xunit

<Collection("forms")>
Public Class AppTests

    <Fact>
    Sub Start_loads_R32_and_shows_its_range()
        ' The default form is left on R134a here, so the R32 checked below can only come from the
        ' new frmMain loading it when it is shown. This also changes the refrigerant that later
        ' tests see.
        Forms.Refrigerant("R134a")
        Using f As New frmMain()
            f.Show()
            ' RNo, sTunit, sPunit and PcM are the program's shared module state. The assertions
            ' read them after Show, not from the form. PcM is in kPa, so 5782.6 is R32's critical
            ' pressure.
            Assert.Equal("R32", RNo)
            Assert.Equal(Rcycle.My.MySettings.Default._sTunit, sTunit)
            Assert.Equal(Rcycle.My.MySettings.Default._sPunit, sPunit)
            Assert.StartsWith("R32　　計算可能範囲：温度=", f.lblRNo.Text)
            Assert.Equal(5782.6, PcM, 1)
        End Using
    End Sub

    <Fact>
    Sub Units_dialog_relabels_and_saves_the_default()
        Dim f As frmMain = Forms.Main()
        Try
            ' K, kPa and save. The combo items and the range label must all switch units at once.
            ' The label uses 4 decimals for Prnmin and 1 for Prnmax.
            Forms.SetUnits(False, False, True)
            Assert.Equal("凝縮温度(K)", f.cmbCycH.Items(1))
            Assert.Equal("圧  力(kPa)", f.cmbCycL.Items(0))
            Assert.Equal("圧  力(kPa)", f.cmbDin1.Items(0))
            Assert.EndsWith("K  圧力=" & (Prnmin).ToString("#0.0000") & "～" & Prnmax.ToString("#0.0") & "kPa", f.lblRNo.Text)
            Assert.Equal("K", Rcycle.My.MySettings.Default._sTunit)
            Assert.Equal("kPa", Rcycle.My.MySettings.Default._sPunit)
            ' This change is not saved, so the stored default stays "K" while the form shows ℃.
            Forms.SetUnits(True, True)
            Assert.Equal("温  度(℃)", f.cmbDin2.Items(0))
            Assert.Contains("℃  圧力=", f.lblRNo.Text)
            Assert.Equal("K", Rcycle.My.MySettings.Default._sTunit)
        Finally
            ' Reload drops the in-memory setting changes made here, so other tests start from the
            ' stored units.
            Rcycle.My.MySettings.Default.Reload()
        End Try
    End Sub

    <Fact>
    Sub Edit_menu_cuts_and_pastes_the_results_with_their_Japanese_text()
        Dim f As frmMain = Forms.Main()
        f.rtxtAns1.Clear()
        ' Setting SelectedText on an empty box inserts at the caret. This is how text is appended,
        ' as Forms.Added also relies on.
        f.rtxtAns1.SelectedText = "【R134a】 露点" & vbLf
        f.SelectAllToolStripMenuItem.PerformClick()
        f.CUTToolStripMenuItem.PerformClick()
        Assert.Equal("", f.rtxtAns1.Text)
        f.PasteToolStripMenuItem.PerformClick()
        ' Cut leaves the text on the clipboard. Each paste inserts it at the caret, so two pastes
        ' give the text twice.
        f.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("【R134a】 露点" & vbLf & "【R134a】 露点" & vbLf, f.rtxtAns1.Text)
    End Sub

End Class
