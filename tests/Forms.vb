Imports Rcycle

''' <summary>
''' The program's own default forms, shown once under Xvfb as the application framework shows them.
''' Every test that touches a form is in the collection "forms", so they run one after another.
''' </summary>
Module Forms

    Function Main() As frmMain
        Dim f As frmMain = Rcycle.My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Return f
    End Function

    ''' <summary>Units through the dialog as a user sets them: ℃ or K, MPa or kPa, then 設定.</summary>
    Sub SetUnits(ByVal celsius As Boolean, ByVal mpa As Boolean, Optional ByVal save As Boolean = False)
        Main().単位ToolStripMenuItem.PerformClick()
        Dim env As frmEnv = Rcycle.My.MyProject.Forms.frmEnv
        env.rbtnTunitC.Checked = celsius
        env.rbtnTunitK.Checked = Not celsius
        env.rbtnPunitM.Checked = mpa
        env.rbtnPunitK.Checked = Not mpa
        env.chkUnit.Checked = save
        env.btnEnv.PerformClick()
    End Sub

    ''' <summary>Picks a refrigerant from the 冷媒 menu.</summary>
    Sub Refrigerant(ByVal name As String)
        For Each item As ToolStripMenuItem In Main().冷媒ToolStripMenuItem.DropDownItems
            If item.Text = name Then item.PerformClick()
        Next
    End Sub

    ''' <summary>Runs a button and returns only the text it added to the result box.</summary>
    Function Added(ByVal button As Button) As String
        Dim box As RichTextBox = Main().rtxtAns1
        Dim before As Integer = box.TextLength
        box.Select(before, 0)
        button.PerformClick()
        Return box.Text.Substring(before)
    End Function

End Module
