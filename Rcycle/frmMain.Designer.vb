<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算結果の保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算結果の印刷PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.冷媒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R125ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R134aToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R143aToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R152aToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R290ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R404AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R407CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R410AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R507AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R600aToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R744ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R1234yfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.環境設定EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.冷凍サイクルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.物性推算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rtxtAns1 = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.COPYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CUTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gboxdp = New System.Windows.Forms.GroupBox()
        Me.rbtncs = New System.Windows.Forms.RadioButton()
        Me.rbtnch = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCycH = New System.Windows.Forms.Label()
        Me.cmbSH = New System.Windows.Forms.ComboBox()
        Me.cmbSC = New System.Windows.Forms.ComboBox()
        Me.cmbCycL = New System.Windows.Forms.ComboBox()
        Me.cmbCycH = New System.Windows.Forms.ComboBox()
        Me.btnCyc = New System.Windows.Forms.Button()
        Me.txtSH = New System.Windows.Forms.TextBox()
        Me.txtSC = New System.Windows.Forms.TextBox()
        Me.txtCycL = New System.Windows.Forms.TextBox()
        Me.txtCycH = New System.Windows.Forms.TextBox()
        Me.lblRNo = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gboxSim = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSim = New System.Windows.Forms.Label()
        Me.txtDin2 = New System.Windows.Forms.TextBox()
        Me.txtDin1 = New System.Windows.Forms.TextBox()
        Me.cmbDin2 = New System.Windows.Forms.ComboBox()
        Me.cmbDin1 = New System.Windows.Forms.ComboBox()
        Me.btnCal = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.バージョンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gboxdp.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gboxSim.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.冷媒ToolStripMenuItem, Me.環境設定EToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(625, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.計算結果の保存SToolStripMenuItem, Me.計算結果の印刷PToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '計算結果の保存SToolStripMenuItem
        '
        Me.計算結果の保存SToolStripMenuItem.Name = "計算結果の保存SToolStripMenuItem"
        Me.計算結果の保存SToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.計算結果の保存SToolStripMenuItem.Text = "計算結果の保存(&S)"
        '
        '計算結果の印刷PToolStripMenuItem
        '
        Me.計算結果の印刷PToolStripMenuItem.Name = "計算結果の印刷PToolStripMenuItem"
        Me.計算結果の印刷PToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.計算結果の印刷PToolStripMenuItem.Text = "計算結果の印刷(&P)"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.終了ToolStripMenuItem.Text = "終了(&E)"
        '
        '冷媒ToolStripMenuItem
        '
        Me.冷媒ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.R32ToolStripMenuItem, Me.R125ToolStripMenuItem, Me.R134aToolStripMenuItem, Me.R143aToolStripMenuItem, Me.R152aToolStripMenuItem, Me.R290ToolStripMenuItem, Me.R404AToolStripMenuItem, Me.R407CToolStripMenuItem, Me.R410AToolStripMenuItem, Me.R507AToolStripMenuItem, Me.R600aToolStripMenuItem, Me.R744ToolStripMenuItem, Me.R1234yfToolStripMenuItem})
        Me.冷媒ToolStripMenuItem.Name = "冷媒ToolStripMenuItem"
        Me.冷媒ToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.冷媒ToolStripMenuItem.Text = "冷媒(&R)"
        '
        'R32ToolStripMenuItem
        '
        Me.R32ToolStripMenuItem.Name = "R32ToolStripMenuItem"
        Me.R32ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R32ToolStripMenuItem.Text = "R32"
        '
        'R125ToolStripMenuItem
        '
        Me.R125ToolStripMenuItem.Name = "R125ToolStripMenuItem"
        Me.R125ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R125ToolStripMenuItem.Text = "R125"
        '
        'R134aToolStripMenuItem
        '
        Me.R134aToolStripMenuItem.Name = "R134aToolStripMenuItem"
        Me.R134aToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R134aToolStripMenuItem.Text = "R134a"
        '
        'R143aToolStripMenuItem
        '
        Me.R143aToolStripMenuItem.Name = "R143aToolStripMenuItem"
        Me.R143aToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R143aToolStripMenuItem.Text = "R143a"
        '
        'R152aToolStripMenuItem
        '
        Me.R152aToolStripMenuItem.Name = "R152aToolStripMenuItem"
        Me.R152aToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R152aToolStripMenuItem.Text = "R152a"
        '
        'R290ToolStripMenuItem
        '
        Me.R290ToolStripMenuItem.Name = "R290ToolStripMenuItem"
        Me.R290ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R290ToolStripMenuItem.Text = "R290"
        '
        'R404AToolStripMenuItem
        '
        Me.R404AToolStripMenuItem.Name = "R404AToolStripMenuItem"
        Me.R404AToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R404AToolStripMenuItem.Text = "R404A"
        '
        'R407CToolStripMenuItem
        '
        Me.R407CToolStripMenuItem.Name = "R407CToolStripMenuItem"
        Me.R407CToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R407CToolStripMenuItem.Text = "R407C"
        '
        'R410AToolStripMenuItem
        '
        Me.R410AToolStripMenuItem.Name = "R410AToolStripMenuItem"
        Me.R410AToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R410AToolStripMenuItem.Text = "R410A"
        '
        'R507AToolStripMenuItem
        '
        Me.R507AToolStripMenuItem.Name = "R507AToolStripMenuItem"
        Me.R507AToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R507AToolStripMenuItem.Text = "R507A"
        '
        'R600aToolStripMenuItem
        '
        Me.R600aToolStripMenuItem.Name = "R600aToolStripMenuItem"
        Me.R600aToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R600aToolStripMenuItem.Text = "R600a"
        '
        'R744ToolStripMenuItem
        '
        Me.R744ToolStripMenuItem.Name = "R744ToolStripMenuItem"
        Me.R744ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R744ToolStripMenuItem.Text = "R744"
        '
        'R1234yfToolStripMenuItem
        '
        Me.R1234yfToolStripMenuItem.Name = "R1234yfToolStripMenuItem"
        Me.R1234yfToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.R1234yfToolStripMenuItem.Text = "R1234yf"
        '
        '環境設定EToolStripMenuItem
        '
        Me.環境設定EToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.環境設定EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.冷凍サイクルToolStripMenuItem, Me.物性推算ToolStripMenuItem, Me.単位ToolStripMenuItem})
        Me.環境設定EToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.環境設定EToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Red
        Me.環境設定EToolStripMenuItem.Name = "環境設定EToolStripMenuItem"
        Me.環境設定EToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.環境設定EToolStripMenuItem.Text = "環境設定(&E)"
        '
        '冷凍サイクルToolStripMenuItem
        '
        Me.冷凍サイクルToolStripMenuItem.Name = "冷凍サイクルToolStripMenuItem"
        Me.冷凍サイクルToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.冷凍サイクルToolStripMenuItem.Text = "冷凍サイクル"
        '
        '物性推算ToolStripMenuItem
        '
        Me.物性推算ToolStripMenuItem.Name = "物性推算ToolStripMenuItem"
        Me.物性推算ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.物性推算ToolStripMenuItem.Text = "物性推算"
        '
        '単位ToolStripMenuItem
        '
        Me.単位ToolStripMenuItem.Name = "単位ToolStripMenuItem"
        Me.単位ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.単位ToolStripMenuItem.Text = "単位"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem, Me.バージョンToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "Rcycleについて"
        '
        'rtxtAns1
        '
        Me.rtxtAns1.BackColor = System.Drawing.SystemColors.Info
        Me.rtxtAns1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.rtxtAns1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rtxtAns1.Location = New System.Drawing.Point(0, 158)
        Me.rtxtAns1.Name = "rtxtAns1"
        Me.rtxtAns1.Size = New System.Drawing.Size(624, 316)
        Me.rtxtAns1.TabIndex = 3
        Me.rtxtAns1.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COPYToolStripMenuItem, Me.CUTToolStripMenuItem, Me.PasteToolStripMenuItem, Me.UndoToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.ClearToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(144, 136)
        '
        'COPYToolStripMenuItem
        '
        Me.COPYToolStripMenuItem.Name = "COPYToolStripMenuItem"
        Me.COPYToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.COPYToolStripMenuItem.Text = "コピー(&C)"
        '
        'CUTToolStripMenuItem
        '
        Me.CUTToolStripMenuItem.Name = "CUTToolStripMenuItem"
        Me.CUTToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.CUTToolStripMenuItem.Text = "切り取り(&T)"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.PasteToolStripMenuItem.Text = "貼り付け(&P)"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.UndoToolStripMenuItem.Text = "元に戻す(&U)"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SelectAllToolStripMenuItem.Text = "すべて選択(&A)"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ClearToolStripMenuItem.Text = "すべて削除(&D)"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.gboxdp)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblCycH)
        Me.TabPage1.Controls.Add(Me.cmbSH)
        Me.TabPage1.Controls.Add(Me.cmbSC)
        Me.TabPage1.Controls.Add(Me.cmbCycL)
        Me.TabPage1.Controls.Add(Me.cmbCycH)
        Me.TabPage1.Controls.Add(Me.btnCyc)
        Me.TabPage1.Controls.Add(Me.txtSH)
        Me.TabPage1.Controls.Add(Me.txtSC)
        Me.TabPage1.Controls.Add(Me.txtCycL)
        Me.TabPage1.Controls.Add(Me.txtCycH)
        Me.TabPage1.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.TabPage1.Location = New System.Drawing.Point(4, 7)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TabPage1.Size = New System.Drawing.Size(616, 96)
        Me.TabPage1.TabIndex = 0
        '
        'gboxdp
        '
        Me.gboxdp.Controls.Add(Me.rbtncs)
        Me.gboxdp.Controls.Add(Me.rbtnch)
        Me.gboxdp.Location = New System.Drawing.Point(482, 5)
        Me.gboxdp.Name = "gboxdp"
        Me.gboxdp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gboxdp.Size = New System.Drawing.Size(105, 60)
        Me.gboxdp.TabIndex = 8
        Me.gboxdp.TabStop = False
        Me.gboxdp.Text = "減圧過程"
        '
        'rbtncs
        '
        Me.rbtncs.AutoSize = True
        Me.rbtncs.Checked = True
        Me.rbtncs.Location = New System.Drawing.Point(15, 18)
        Me.rbtncs.Name = "rbtncs"
        Me.rbtncs.Size = New System.Drawing.Size(80, 16)
        Me.rbtncs.TabIndex = 0
        Me.rbtncs.TabStop = True
        Me.rbtncs.Text = "等エンタルピ"
        Me.rbtncs.UseVisualStyleBackColor = True
        '
        'rbtnch
        '
        Me.rbtnch.AutoSize = True
        Me.rbtnch.Location = New System.Drawing.Point(15, 38)
        Me.rbtnch.Name = "rbtnch"
        Me.rbtnch.Size = New System.Drawing.Size(79, 16)
        Me.rbtnch.TabIndex = 1
        Me.rbtnch.Text = "等エントロピ"
        Me.rbtnch.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(264, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "圧縮機入口"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(264, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "高圧側出口"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "低圧側"
        '
        'lblCycH
        '
        Me.lblCycH.AutoSize = True
        Me.lblCycH.Location = New System.Drawing.Point(26, 5)
        Me.lblCycH.Name = "lblCycH"
        Me.lblCycH.Size = New System.Drawing.Size(41, 12)
        Me.lblCycH.TabIndex = 11
        Me.lblCycH.Text = "高圧側"
        '
        'cmbSH
        '
        Me.cmbSH.FormattingEnabled = True
        Me.cmbSH.Location = New System.Drawing.Point(266, 56)
        Me.cmbSH.Name = "cmbSH"
        Me.cmbSH.Size = New System.Drawing.Size(115, 20)
        Me.cmbSH.TabIndex = 6
        '
        'cmbSC
        '
        Me.cmbSC.FormattingEnabled = True
        Me.cmbSC.Location = New System.Drawing.Point(266, 18)
        Me.cmbSC.Name = "cmbSC"
        Me.cmbSC.Size = New System.Drawing.Size(115, 20)
        Me.cmbSC.TabIndex = 4
        '
        'cmbCycL
        '
        Me.cmbCycL.FormattingEnabled = True
        Me.cmbCycL.Location = New System.Drawing.Point(27, 56)
        Me.cmbCycL.Name = "cmbCycL"
        Me.cmbCycL.Size = New System.Drawing.Size(120, 20)
        Me.cmbCycL.TabIndex = 2
        '
        'cmbCycH
        '
        Me.cmbCycH.FormattingEnabled = True
        Me.cmbCycH.Location = New System.Drawing.Point(27, 19)
        Me.cmbCycH.Name = "cmbCycH"
        Me.cmbCycH.Size = New System.Drawing.Size(120, 20)
        Me.cmbCycH.TabIndex = 0
        '
        'btnCyc
        '
        Me.btnCyc.Location = New System.Drawing.Point(482, 71)
        Me.btnCyc.Name = "btnCyc"
        Me.btnCyc.Size = New System.Drawing.Size(80, 24)
        Me.btnCyc.TabIndex = 9
        Me.btnCyc.Text = "計算"
        Me.btnCyc.UseVisualStyleBackColor = True
        '
        'txtSH
        '
        Me.txtSH.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtSH.Location = New System.Drawing.Point(387, 56)
        Me.txtSH.Name = "txtSH"
        Me.txtSH.Size = New System.Drawing.Size(68, 19)
        Me.txtSH.TabIndex = 7
        '
        'txtSC
        '
        Me.txtSC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtSC.Location = New System.Drawing.Point(387, 18)
        Me.txtSC.Name = "txtSC"
        Me.txtSC.Size = New System.Drawing.Size(68, 19)
        Me.txtSC.TabIndex = 5
        '
        'txtCycL
        '
        Me.txtCycL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCycL.Location = New System.Drawing.Point(156, 56)
        Me.txtCycL.Name = "txtCycL"
        Me.txtCycL.Size = New System.Drawing.Size(68, 19)
        Me.txtCycL.TabIndex = 3
        '
        'txtCycH
        '
        Me.txtCycH.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCycH.Location = New System.Drawing.Point(156, 19)
        Me.txtCycH.Name = "txtCycH"
        Me.txtCycH.Size = New System.Drawing.Size(68, 19)
        Me.txtCycH.TabIndex = 1
        '
        'lblRNo
        '
        Me.lblRNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblRNo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRNo.ForeColor = System.Drawing.Color.Blue
        Me.lblRNo.Location = New System.Drawing.Point(3, 31)
        Me.lblRNo.Name = "lblRNo"
        Me.lblRNo.Size = New System.Drawing.Size(610, 24)
        Me.lblRNo.TabIndex = 1
        Me.lblRNo.Text = "lblRNO"
        Me.lblRNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.TabControl1.ItemSize = New System.Drawing.Size(42, 3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 48)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(4, 1)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(624, 107)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.gboxSim)
        Me.TabPage2.Controls.Add(Me.txtDin2)
        Me.TabPage2.Controls.Add(Me.txtDin1)
        Me.TabPage2.Controls.Add(Me.cmbDin2)
        Me.TabPage2.Controls.Add(Me.cmbDin1)
        Me.TabPage2.Controls.Add(Me.btnCal)
        Me.TabPage2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabPage2.Location = New System.Drawing.Point(4, 7)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(616, 96)
        Me.TabPage2.TabIndex = 1
        '
        'gboxSim
        '
        Me.gboxSim.Controls.Add(Me.Label5)
        Me.gboxSim.Controls.Add(Me.Label4)
        Me.gboxSim.Controls.Add(Me.lblSim)
        Me.gboxSim.Location = New System.Drawing.Point(277, 5)
        Me.gboxSim.Name = "gboxSim"
        Me.gboxSim.Size = New System.Drawing.Size(325, 75)
        Me.gboxSim.TabIndex = 25
        Me.gboxSim.TabStop = False
        Me.gboxSim.Text = "記　号"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "μ：粘度　λ：熱伝導率　Pr：プラントル数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Cp：定圧比熱　Cv：定容比熱　w：音速　Xq：乾き度"
        '
        'lblSim
        '
        Me.lblSim.AutoSize = True
        Me.lblSim.Location = New System.Drawing.Point(14, 19)
        Me.lblSim.Name = "lblSim"
        Me.lblSim.Size = New System.Drawing.Size(293, 12)
        Me.lblSim.TabIndex = 0
        Me.lblSim.Text = "P：圧力　T：温度　ρ：密度　H：比エンタルピ　S：比エントロピ"
        '
        'txtDin2
        '
        Me.txtDin2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDin2.Location = New System.Drawing.Point(147, 44)
        Me.txtDin2.Name = "txtDin2"
        Me.txtDin2.Size = New System.Drawing.Size(60, 19)
        Me.txtDin2.TabIndex = 24
        '
        'txtDin1
        '
        Me.txtDin1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDin1.Location = New System.Drawing.Point(147, 16)
        Me.txtDin1.Name = "txtDin1"
        Me.txtDin1.Size = New System.Drawing.Size(60, 19)
        Me.txtDin1.TabIndex = 23
        '
        'cmbDin2
        '
        Me.cmbDin2.FormattingEnabled = True
        Me.cmbDin2.Location = New System.Drawing.Point(20, 42)
        Me.cmbDin2.Name = "cmbDin2"
        Me.cmbDin2.Size = New System.Drawing.Size(122, 20)
        Me.cmbDin2.TabIndex = 22
        '
        'cmbDin1
        '
        Me.cmbDin1.FormattingEnabled = True
        Me.cmbDin1.Location = New System.Drawing.Point(20, 16)
        Me.cmbDin1.Name = "cmbDin1"
        Me.cmbDin1.Size = New System.Drawing.Size(122, 20)
        Me.cmbDin1.TabIndex = 21
        '
        'btnCal
        '
        Me.btnCal.BackColor = System.Drawing.Color.LightBlue
        Me.btnCal.Location = New System.Drawing.Point(179, 69)
        Me.btnCal.Name = "btnCal"
        Me.btnCal.Size = New System.Drawing.Size(80, 22)
        Me.btnCal.TabIndex = 20
        Me.btnCal.Text = "推算"
        Me.btnCal.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TabPage3.Location = New System.Drawing.Point(4, 7)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(616, 96)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'バージョンToolStripMenuItem
        '
        Me.バージョンToolStripMenuItem.Name = "バージョンToolStripMenuItem"
        Me.バージョンToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.バージョンToolStripMenuItem.Text = "バージョン"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 473)
        Me.Controls.Add(Me.lblRNo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.rtxtAns1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Rcycle2.00"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gboxdp.ResumeLayout(False)
        Me.gboxdp.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.gboxSim.ResumeLayout(False)
        Me.gboxSim.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 冷媒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R32ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R125ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R134aToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R143aToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R152aToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R290ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R410AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R744ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 環境設定EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R1234yfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtxtAns1 As System.Windows.Forms.RichTextBox
    Friend WithEvents 物性推算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 冷凍サイクルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbSH As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSC As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCycL As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCycH As System.Windows.Forms.ComboBox
    Friend WithEvents btnCyc As System.Windows.Forms.Button
    Friend WithEvents txtSH As System.Windows.Forms.TextBox
    Friend WithEvents txtSC As System.Windows.Forms.TextBox
    Friend WithEvents txtCycL As System.Windows.Forms.TextBox
    Friend WithEvents txtCycH As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents COPYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CUTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R600aToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCycH As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents gboxdp As System.Windows.Forms.GroupBox
    Friend WithEvents rbtncs As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnch As System.Windows.Forms.RadioButton
    Friend WithEvents R507AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R404AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R407CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents 計算結果の保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 計算結果の印刷PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gboxSim As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSim As System.Windows.Forms.Label
    Friend WithEvents txtDin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDin1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbDin2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDin1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnCal As System.Windows.Forms.Button
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblRNo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents バージョンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
