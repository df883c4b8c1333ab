<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnTotal = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtnAbout = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBLine = New System.Windows.Forms.RadioButton()
        Me.RBCell = New System.Windows.Forms.RadioButton()
        Me.TB1 = New System.Windows.Forms.TextBox()
        Me.TB0 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NC1 = New System.Windows.Forms.NumericUpDown()
        Me.NC0 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LBFiles = New System.Windows.Forms.ListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnFindDir = New System.Windows.Forms.Button()
        Me.TBDir = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NC0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'BtnTotal
        '
        Me.BtnTotal.Enabled = False
        Me.BtnTotal.Location = New System.Drawing.Point(372, 76)
        Me.BtnTotal.Name = "BtnTotal"
        Me.BtnTotal.Size = New System.Drawing.Size(99, 34)
        Me.BtnTotal.TabIndex = 2
        Me.BtnTotal.Text = "数据汇总(&T)"
        Me.BtnTotal.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(372, 156)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(99, 34)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "退　出(&Q)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 382)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(492, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Image = My.Resources.Resources.luigi
        Me.ToolStripStatusLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 17)
        Me.ToolStripStatusLabel1.Text = "处理进程"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 200
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(300, 16)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Image = My.Resources.Resources.mcqueen4
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(96, 17)
        Me.ToolStripStatusLabel2.Text = "闪闪红星软件"
        '
        'BtnAbout
        '
        Me.BtnAbout.Location = New System.Drawing.Point(372, 116)
        Me.BtnAbout.Name = "BtnAbout"
        Me.BtnAbout.Size = New System.Drawing.Size(99, 34)
        Me.BtnAbout.TabIndex = 7
        Me.BtnAbout.Text = "关　于(&A)"
        Me.BtnAbout.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.yy
        Me.PictureBox1.Location = New System.Drawing.Point(372, 202)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(99, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBLine)
        Me.GroupBox1.Controls.Add(Me.RBCell)
        Me.GroupBox1.Controls.Add(Me.TB1)
        Me.GroupBox1.Controls.Add(Me.TB0)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NC1)
        Me.GroupBox1.Controls.Add(Me.NC0)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(337, 75)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "合并数据范围："
        '
        'RBLine
        '
        Me.RBLine.AutoSize = True
        Me.RBLine.Location = New System.Drawing.Point(178, 20)
        Me.RBLine.Name = "RBLine"
        Me.RBLine.Size = New System.Drawing.Size(59, 16)
        Me.RBLine.TabIndex = 31
        Me.RBLine.Text = "按行："
        Me.RBLine.UseVisualStyleBackColor = True
        '
        'RBCell
        '
        Me.RBCell.AutoSize = True
        Me.RBCell.Checked = True
        Me.RBCell.Location = New System.Drawing.Point(6, 20)
        Me.RBCell.Name = "RBCell"
        Me.RBCell.Size = New System.Drawing.Size(83, 16)
        Me.RBCell.TabIndex = 30
        Me.RBCell.TabStop = True
        Me.RBCell.Text = "按单元格："
        Me.RBCell.UseVisualStyleBackColor = True
        '
        'TB1
        '
        Me.TB1.Location = New System.Drawing.Point(86, 41)
        Me.TB1.Name = "TB1"
        Me.TB1.Size = New System.Drawing.Size(32, 21)
        Me.TB1.TabIndex = 29
        Me.TB1.Text = "P4"
        '
        'TB0
        '
        Me.TB0.Location = New System.Drawing.Point(25, 41)
        Me.TB0.Name = "TB0"
        Me.TB0.Size = New System.Drawing.Size(32, 21)
        Me.TB0.TabIndex = 28
        Me.TB0.Text = "A4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(252, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "至"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "至"
        '
        'NC1
        '
        Me.NC1.Enabled = False
        Me.NC1.Location = New System.Drawing.Point(272, 42)
        Me.NC1.Maximum = New Decimal(New Integer() {16384, 0, 0, 0})
        Me.NC1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NC1.Name = "NC1"
        Me.NC1.Size = New System.Drawing.Size(50, 21)
        Me.NC1.TabIndex = 25
        Me.NC1.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'NC0
        '
        Me.NC0.Enabled = False
        Me.NC0.Location = New System.Drawing.Point(198, 42)
        Me.NC0.Maximum = New Decimal(New Integer() {16384, 0, 0, 0})
        Me.NC0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NC0.Name = "NC0"
        Me.NC0.Size = New System.Drawing.Size(50, 21)
        Me.NC0.TabIndex = 24
        Me.NC0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LBFiles)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(337, 239)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "要合并的文件列表："
        '
        'LBFiles
        '
        Me.LBFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBFiles.FormattingEnabled = True
        Me.LBFiles.HorizontalScrollbar = True
        Me.LBFiles.ItemHeight = 12
        Me.LBFiles.Location = New System.Drawing.Point(3, 17)
        Me.LBFiles.Name = "LBFiles"
        Me.LBFiles.Size = New System.Drawing.Size(331, 219)
        Me.LBFiles.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnFindDir)
        Me.GroupBox3.Controls.Add(Me.TBDir)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(468, 43)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "请选择要合并的Excel表目录："
        '
        'BtnFindDir
        '
        Me.BtnFindDir.Location = New System.Drawing.Point(359, 11)
        Me.BtnFindDir.Name = "BtnFindDir"
        Me.BtnFindDir.Size = New System.Drawing.Size(99, 26)
        Me.BtnFindDir.TabIndex = 2
        Me.BtnFindDir.Text = "选择文件夹(&F)"
        Me.BtnFindDir.UseVisualStyleBackColor = True
        '
        'TBDir
        '
        Me.TBDir.Location = New System.Drawing.Point(3, 14)
        Me.TBDir.Name = "TBDir"
        Me.TBDir.ReadOnly = True
        Me.TBDir.Size = New System.Drawing.Size(331, 21)
        Me.TBDir.TabIndex = 1
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 404)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnAbout)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnTotal)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.Text = "教职工基础信息采集表数据合并工具（obrinix）"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NC0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnTotal As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnAbout As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBLine As System.Windows.Forms.RadioButton
    Friend WithEvents RBCell As System.Windows.Forms.RadioButton
    Friend WithEvents TB1 As System.Windows.Forms.TextBox
    Friend WithEvents TB0 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NC1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NC0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LBFiles As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnFindDir As System.Windows.Forms.Button
    Friend WithEvents TBDir As System.Windows.Forms.TextBox

End Class
