''' <summary>
''' On load, arranges five pairs of labels into a two-row grid, and closes when OK is clicked.
''' </summary>
Public Class frmRdata
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

    Private Sub frmRdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Add takes column then row, so each "lbls" label goes in row 0 above its matching value
        ' label in row 1, across columns 0 to 4.
        TableLayoutPanel2.Controls.Add(Me.lblsTC, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.lblTc, 0, 1)
        TableLayoutPanel2.Controls.Add(Me.lblsPc, 1, 0)
        TableLayoutPanel2.Controls.Add(Me.lblPc, 1, 1)
        TableLayoutPanel2.Controls.Add(Me.lblsDc, 2, 0)
        TableLayoutPanel2.Controls.Add(Me.lblDc, 2, 1)
        TableLayoutPanel2.Controls.Add(Me.lblsTb, 3, 0)
        TableLayoutPanel2.Controls.Add(Me.lblTb0, 3, 1)
        TableLayoutPanel2.Controls.Add(Me.lblsTtrip, 4, 0)
        TableLayoutPanel2.Controls.Add(Me.lblTtrip, 4, 1)


    End Sub
End Class
