<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnv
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
        Me.gboxTunit = New System.Windows.Forms.GroupBox()
        Me.rbtnTunitK = New System.Windows.Forms.RadioButton()
        Me.rbtnTunitC = New System.Windows.Forms.RadioButton()
        Me.btnEnv = New System.Windows.Forms.Button()
        Me.gboxPunit = New System.Windows.Forms.GroupBox()
        Me.rbtnPunitM = New System.Windows.Forms.RadioButton()
        Me.rbtnPunitK = New System.Windows.Forms.RadioButton()
        Me.chkUnit = New System.Windows.Forms.CheckBox()
        Me.gboxTunit.SuspendLayout()
        Me.gboxPunit.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxTunit
        '
        Me.gboxTunit.Controls.Add(Me.rbtnTunitK)
        Me.gboxTunit.Controls.Add(Me.rbtnTunitC)
        Me.gboxTunit.Location = New System.Drawing.Point(12, 24)
        Me.gboxTunit.Name = "gboxTunit"
        Me.gboxTunit.Size = New System.Drawing.Size(127, 64)
        Me.gboxTunit.TabIndex = 1
        Me.gboxTunit.TabStop = False
        Me.gboxTunit.Text = "温度の単位"
        '
        'rbtnTunitK
        '
        Me.rbtnTunitK.AutoSize = True
        Me.rbtnTunitK.Checked = True
        Me.rbtnTunitK.Location = New System.Drawing.Point(29, 42)
        Me.rbtnTunitK.Name = "rbtnTunitK"
        Me.rbtnTunitK.Size = New System.Drawing.Size(30, 16)
        Me.rbtnTunitK.TabIndex = 2
        Me.rbtnTunitK.TabStop = True
        Me.rbtnTunitK.Text = "K"
        Me.rbtnTunitK.UseVisualStyleBackColor = True
        '
        'rbtnTunitC
        '
        Me.rbtnTunitC.AutoSize = True
        Me.rbtnTunitC.Location = New System.Drawing.Point(29, 18)
        Me.rbtnTunitC.Name = "rbtnTunitC"
        Me.rbtnTunitC.Size = New System.Drawing.Size(35, 16)
        Me.rbtnTunitC.TabIndex = 1
        Me.rbtnTunitC.Text = "℃"
        Me.rbtnTunitC.UseVisualStyleBackColor = True
        '
        'btnEnv
        '
        Me.btnEnv.Location = New System.Drawing.Point(268, 121)
        Me.btnEnv.Name = "btnEnv"
        Me.btnEnv.Size = New System.Drawing.Size(60, 27)
        Me.btnEnv.TabIndex = 2
        Me.btnEnv.Text = "設定"
        Me.btnEnv.UseVisualStyleBackColor = True
        '
        'gboxPunit
        '
        Me.gboxPunit.Controls.Add(Me.rbtnPunitM)
        Me.gboxPunit.Controls.Add(Me.rbtnPunitK)
        Me.gboxPunit.Location = New System.Drawing.Point(163, 24)
        Me.gboxPunit.Name = "gboxPunit"
        Me.gboxPunit.Size = New System.Drawing.Size(117, 64)
        Me.gboxPunit.TabIndex = 3
        Me.gboxPunit.TabStop = False
        Me.gboxPunit.Text = "圧力の単位"
        '
        'rbtnPunitM
        '
        Me.rbtnPunitM.AutoSize = True
        Me.rbtnPunitM.Location = New System.Drawing.Point(11, 39)
        Me.rbtnPunitM.Name = "rbtnPunitM"
        Me.rbtnPunitM.Size = New System.Drawing.Size(45, 16)
        Me.rbtnPunitM.TabIndex = 1
        Me.rbtnPunitM.Text = "MPa"
        Me.rbtnPunitM.UseVisualStyleBackColor = True
        '
        'rbtnPunitK
        '
        Me.rbtnPunitK.AutoSize = True
        Me.rbtnPunitK.Checked = True
        Me.rbtnPunitK.Location = New System.Drawing.Point(11, 17)
        Me.rbtnPunitK.Name = "rbtnPunitK"
        Me.rbtnPunitK.Size = New System.Drawing.Size(42, 16)
        Me.rbtnPunitK.TabIndex = 0
        Me.rbtnPunitK.TabStop = True
        Me.rbtnPunitK.Text = "kPa"
        Me.rbtnPunitK.UseVisualStyleBackColor = True
        '
        'chkUnit
        '
        Me.chkUnit.AutoSize = True
        Me.chkUnit.Location = New System.Drawing.Point(18, 118)
        Me.chkUnit.Name = "chkUnit"
        Me.chkUnit.Size = New System.Drawing.Size(115, 16)
        Me.chkUnit.TabIndex = 4
        Me.chkUnit.Text = "defalt値として保存"
        Me.chkUnit.UseVisualStyleBackColor = True
        '
        'frmEnv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 169)
        Me.Controls.Add(Me.chkUnit)
        Me.Controls.Add(Me.gboxPunit)
        Me.Controls.Add(Me.btnEnv)
        Me.Controls.Add(Me.gboxTunit)
        Me.Name = "frmEnv"
        Me.Text = "計算環境の設定"
        Me.gboxTunit.ResumeLayout(False)
        Me.gboxTunit.PerformLayout()
        Me.gboxPunit.ResumeLayout(False)
        Me.gboxPunit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboxTunit As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnTunitC As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTunitK As System.Windows.Forms.RadioButton
    Friend WithEvents btnEnv As System.Windows.Forms.Button
    Friend WithEvents gboxPunit As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPunitM As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPunitK As System.Windows.Forms.RadioButton
    Friend WithEvents chkUnit As System.Windows.Forms.CheckBox
End Class
