<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRdata
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button
        Me.lblRname = New System.Windows.Forms.Label
        Me.lblRName1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblSEdata = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSEdata1 = New System.Windows.Forms.Label
        Me.lblMolW = New System.Windows.Forms.Label
        Me.lblsTC = New System.Windows.Forms.Label
        Me.lblTc = New System.Windows.Forms.Label
        Me.lblsPc = New System.Windows.Forms.Label
        Me.lblPc = New System.Windows.Forms.Label
        Me.lblsDc = New System.Windows.Forms.Label
        Me.lblDc = New System.Windows.Forms.Label
        Me.lblsTb = New System.Windows.Forms.Label
        Me.lblsTtrip = New System.Windows.Forms.Label
        Me.lblTb0 = New System.Windows.Forms.Label
        Me.lblTtrip = New System.Windows.Forms.Label
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(381, 246)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'lblRname
        '
        Me.lblRname.AutoSize = True
        Me.lblRname.Location = New System.Drawing.Point(17, 13)
        Me.lblRname.Name = "lblRname"
        Me.lblRname.Size = New System.Drawing.Size(65, 12)
        Me.lblRname.TabIndex = 1
        Me.lblRname.Text = "◆冷媒名称"
        '
        'lblRName1
        '
        Me.lblRName1.AutoSize = True
        Me.lblRName1.Location = New System.Drawing.Point(29, 36)
        Me.lblRName1.Name = "lblRName1"
        Me.lblRName1.Size = New System.Drawing.Size(87, 12)
        Me.lblRName1.TabIndex = 2
        Me.lblRName1.Text = "冷媒番号：R32" & Global.Microsoft.VisualBasic.ChrW(12288)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblTtrip, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTb0, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsTtrip, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsTb, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsDc, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPc, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsPc, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblsTC, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTc, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDc, 2, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(31, 176)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(505, 46)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'lblSEdata
        '
        Me.lblSEdata.AutoSize = True
        Me.lblSEdata.Location = New System.Drawing.Point(17, 65)
        Me.lblSEdata.Name = "lblSEdata"
        Me.lblSEdata.Size = New System.Drawing.Size(97, 12)
        Me.lblSEdata.TabIndex = 4
        Me.lblSEdata.Text = "◆安全、環境特性"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "◆基本物性"
        '
        'lblSEdata1
        '
        Me.lblSEdata1.AutoSize = True
        Me.lblSEdata1.Location = New System.Drawing.Point(29, 88)
        Me.lblSEdata1.Name = "lblSEdata1"
        Me.lblSEdata1.Size = New System.Drawing.Size(53, 12)
        Me.lblSEdata1.TabIndex = 5
        Me.lblSEdata1.Text = "許容濃度"
        '
        'lblMolW
        '
        Me.lblMolW.AutoSize = True
        Me.lblMolW.Location = New System.Drawing.Point(29, 145)
        Me.lblMolW.Name = "lblMolW"
        Me.lblMolW.Size = New System.Drawing.Size(41, 12)
        Me.lblMolW.TabIndex = 6
        Me.lblMolW.Text = "分子量"
        '
        'lblsTC
        '
        Me.lblsTC.AutoSize = True
        Me.lblsTC.Location = New System.Drawing.Point(3, 0)
        Me.lblsTC.Name = "lblsTC"
        Me.lblsTC.Size = New System.Drawing.Size(38, 12)
        Me.lblsTC.TabIndex = 7
        Me.lblsTC.Text = "Label1"
        '
        'lblTc
        '
        Me.lblTc.AutoSize = True
        Me.lblTc.Location = New System.Drawing.Point(3, 23)
        Me.lblTc.Name = "lblTc"
        Me.lblTc.Size = New System.Drawing.Size(38, 12)
        Me.lblTc.TabIndex = 8
        Me.lblTc.Text = "Label1"
        '
        'lblsPc
        '
        Me.lblsPc.AutoSize = True
        Me.lblsPc.Location = New System.Drawing.Point(104, 0)
        Me.lblsPc.Name = "lblsPc"
        Me.lblsPc.Size = New System.Drawing.Size(38, 12)
        Me.lblsPc.TabIndex = 9
        Me.lblsPc.Text = "Label1"
        '
        'lblPc
        '
        Me.lblPc.AutoSize = True
        Me.lblPc.Location = New System.Drawing.Point(104, 23)
        Me.lblPc.Name = "lblPc"
        Me.lblPc.Size = New System.Drawing.Size(38, 12)
        Me.lblPc.TabIndex = 10
        Me.lblPc.Text = "Label1"
        '
        'lblsDc
        '
        Me.lblsDc.AutoSize = True
        Me.lblsDc.Location = New System.Drawing.Point(205, 0)
        Me.lblsDc.Name = "lblsDc"
        Me.lblsDc.Size = New System.Drawing.Size(38, 12)
        Me.lblsDc.TabIndex = 12
        Me.lblsDc.Text = "Label1"
        '
        'lblDc
        '
        Me.lblDc.AutoSize = True
        Me.lblDc.Location = New System.Drawing.Point(205, 23)
        Me.lblDc.Name = "lblDc"
        Me.lblDc.Size = New System.Drawing.Size(38, 12)
        Me.lblDc.TabIndex = 11
        Me.lblDc.Text = "Label1"
        '
        'lblsTb
        '
        Me.lblsTb.AutoSize = True
        Me.lblsTb.Location = New System.Drawing.Point(306, 0)
        Me.lblsTb.Name = "lblsTb"
        Me.lblsTb.Size = New System.Drawing.Size(38, 12)
        Me.lblsTb.TabIndex = 13
        Me.lblsTb.Text = "Label1"
        '
        'lblsTtrip
        '
        Me.lblsTtrip.AutoSize = True
        Me.lblsTtrip.Location = New System.Drawing.Point(407, 0)
        Me.lblsTtrip.Name = "lblsTtrip"
        Me.lblsTtrip.Size = New System.Drawing.Size(38, 12)
        Me.lblsTtrip.TabIndex = 13
        Me.lblsTtrip.Text = "Label1"
        '
        'lblTb0
        '
        Me.lblTb0.AutoSize = True
        Me.lblTb0.Location = New System.Drawing.Point(306, 23)
        Me.lblTb0.Name = "lblTb0"
        Me.lblTb0.Size = New System.Drawing.Size(38, 12)
        Me.lblTb0.TabIndex = 14
        Me.lblTb0.Text = "Label1"
        '
        'lblTtrip
        '
        Me.lblTtrip.AutoSize = True
        Me.lblTtrip.Location = New System.Drawing.Point(407, 23)
        Me.lblTtrip.Name = "lblTtrip"
        Me.lblTtrip.Size = New System.Drawing.Size(38, 12)
        Me.lblTtrip.TabIndex = 14
        Me.lblTtrip.Text = "Label1"
        '
        'frmRdata
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 291)
        Me.Controls.Add(Me.lblMolW)
        Me.Controls.Add(Me.lblSEdata1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSEdata)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.lblRName1)
        Me.Controls.Add(Me.lblRname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRdata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "冷媒情報"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lblRname As System.Windows.Forms.Label
    Friend WithEvents lblRName1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSEdata As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSEdata1 As System.Windows.Forms.Label
    Friend WithEvents lblMolW As System.Windows.Forms.Label
    Friend WithEvents lblsTC As System.Windows.Forms.Label
    Friend WithEvents lblTtrip As System.Windows.Forms.Label
    Friend WithEvents lblTb0 As System.Windows.Forms.Label
    Friend WithEvents lblsTtrip As System.Windows.Forms.Label
    Friend WithEvents lblsTb As System.Windows.Forms.Label
    Friend WithEvents lblsDc As System.Windows.Forms.Label
    Friend WithEvents lblPc As System.Windows.Forms.Label
    Friend WithEvents lblsPc As System.Windows.Forms.Label
    Friend WithEvents lblTc As System.Windows.Forms.Label
    Friend WithEvents lblDc As System.Windows.Forms.Label

End Class
