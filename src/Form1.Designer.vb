<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。   
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Qvod地址栏 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.选择目录 = New System.Windows.Forms.Button()
        Me.QsedPath = New System.Windows.Forms.TextBox()
        Me.导入地址 = New System.Windows.Forms.Button()
        Me.导出种子 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.广告栏 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Qvod种子后缀 = New System.Windows.Forms.TextBox()
        Me.Qvod种子前缀 = New System.Windows.Forms.TextBox()
        Me.清空 = New System.Windows.Forms.Button()
        Me.粘贴 = New System.Windows.Forms.Button()
        Me.加载广告 = New System.Windows.Forms.Timer(Me.components)
        Me.自动轮播广告 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Qvod地址栏)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(546, 238)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Qvod地址输入(每个资源单独一行)"
        '
        'Qvod地址栏
        '
        Me.Qvod地址栏.Location = New System.Drawing.Point(6, 20)
        Me.Qvod地址栏.Multiline = True
        Me.Qvod地址栏.Name = "Qvod地址栏"
        Me.Qvod地址栏.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Qvod地址栏.Size = New System.Drawing.Size(532, 212)
        Me.Qvod地址栏.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.选择目录)
        Me.GroupBox2.Controls.Add(Me.QsedPath)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(617, 48)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Qsed种子保存路径"
        '
        '选择目录
        '
        Me.选择目录.Location = New System.Drawing.Point(544, 12)
        Me.选择目录.Name = "选择目录"
        Me.选择目录.Size = New System.Drawing.Size(69, 29)
        Me.选择目录.TabIndex = 6
        Me.选择目录.Text = "选择目录"
        Me.选择目录.UseVisualStyleBackColor = True
        '
        'QsedPath
        '
        Me.QsedPath.Location = New System.Drawing.Point(6, 20)
        Me.QsedPath.Name = "QsedPath"
        Me.QsedPath.Size = New System.Drawing.Size(532, 21)
        Me.QsedPath.TabIndex = 1
        '
        '导入地址
        '
        Me.导入地址.Location = New System.Drawing.Point(564, 19)
        Me.导入地址.Name = "导入地址"
        Me.导入地址.Size = New System.Drawing.Size(69, 44)
        Me.导入地址.TabIndex = 3
        Me.导入地址.Text = "导入地址"
        Me.导入地址.UseVisualStyleBackColor = True
        '
        '导出种子
        '
        Me.导出种子.Location = New System.Drawing.Point(564, 169)
        Me.导出种子.Name = "导出种子"
        Me.导出种子.Size = New System.Drawing.Size(69, 44)
        Me.导出种子.TabIndex = 4
        Me.导出种子.Text = "导出种子"
        Me.导出种子.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.广告栏)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 307)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(637, 32)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        '广告栏
        '
        Me.广告栏.AutoEllipsis = True
        Me.广告栏.AutoSize = True
        Me.广告栏.Cursor = System.Windows.Forms.Cursors.Hand
        Me.广告栏.ForeColor = System.Drawing.Color.Red
        Me.广告栏.Location = New System.Drawing.Point(8, 14)
        Me.广告栏.MinimumSize = New System.Drawing.Size(620, 0)
        Me.广告栏.Name = "广告栏"
        Me.广告栏.Size = New System.Drawing.Size(620, 12)
        Me.广告栏.TabIndex = 0
        Me.广告栏.Text = "底部信息栏"
        Me.广告栏.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "文本文件|*.txt|所有文件|*.*"
        '
        'Qvod种子后缀
        '
        Me.Qvod种子后缀.Location = New System.Drawing.Point(564, 345)
        Me.Qvod种子后缀.Multiline = True
        Me.Qvod种子后缀.Name = "Qvod种子后缀"
        Me.Qvod种子后缀.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Qvod种子后缀.Size = New System.Drawing.Size(149, 26)
        Me.Qvod种子后缀.TabIndex = 6
        Me.Qvod种子后缀.Text = """/></entry></qsed>"
        Me.Qvod种子后缀.Visible = False
        '
        'Qvod种子前缀
        '
        Me.Qvod种子前缀.Location = New System.Drawing.Point(439, 377)
        Me.Qvod种子前缀.Multiline = True
        Me.Qvod种子前缀.Name = "Qvod种子前缀"
        Me.Qvod种子前缀.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Qvod种子前缀.Size = New System.Drawing.Size(343, 24)
        Me.Qvod种子前缀.TabIndex = 7
        Me.Qvod种子前缀.Text = "<qsed version=""3.5.0.64""><entry><ref href="""
        Me.Qvod种子前缀.Visible = False
        '
        '清空
        '
        Me.清空.Location = New System.Drawing.Point(564, 69)
        Me.清空.Name = "清空"
        Me.清空.Size = New System.Drawing.Size(69, 44)
        Me.清空.TabIndex = 8
        Me.清空.Text = "清空"
        Me.清空.UseVisualStyleBackColor = True
        '
        '粘贴
        '
        Me.粘贴.Location = New System.Drawing.Point(564, 119)
        Me.粘贴.Name = "粘贴"
        Me.粘贴.Size = New System.Drawing.Size(69, 44)
        Me.粘贴.TabIndex = 9
        Me.粘贴.Text = "粘贴"
        Me.粘贴.UseVisualStyleBackColor = True
        '
        '加载广告
        '
        Me.加载广告.Interval = 1000
        '
        '自动轮播广告
        '
        Me.自动轮播广告.Interval = 10000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 345)
        Me.Controls.Add(Me.粘贴)
        Me.Controls.Add(Me.清空)
        Me.Controls.Add(Me.Qvod种子前缀)
        Me.Controls.Add(Me.Qvod种子后缀)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.导出种子)
        Me.Controls.Add(Me.导入地址)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QVOD地址转Qsed种子"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Qvod地址栏 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents QsedPath As System.Windows.Forms.TextBox
    Friend WithEvents 导入地址 As System.Windows.Forms.Button
    Friend WithEvents 导出种子 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents 选择目录 As System.Windows.Forms.Button
    Friend WithEvents Qvod种子后缀 As System.Windows.Forms.TextBox
    Friend WithEvents Qvod种子前缀 As System.Windows.Forms.TextBox
    Friend WithEvents 清空 As System.Windows.Forms.Button
    Friend WithEvents 粘贴 As System.Windows.Forms.Button
    Friend WithEvents 广告栏 As System.Windows.Forms.Label
    Friend WithEvents 加载广告 As System.Windows.Forms.Timer
    Friend WithEvents 自动轮播广告 As System.Windows.Forms.Timer

End Class
