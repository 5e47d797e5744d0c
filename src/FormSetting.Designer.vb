<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
    Inherits System.Windows.Forms.Form

    'Form 将覆盖 Dispose 以清理组件列表。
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetting))
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelSr15 = New System.Windows.Forms.Label
        Me.LabelSr13 = New System.Windows.Forms.Label
        Me.LabelSr10 = New System.Windows.Forms.Label
        Me.LabelSr11 = New System.Windows.Forms.Label
        Me.LabelSr12 = New System.Windows.Forms.Label
        Me.LabelSr14 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LabelSrByte2 = New System.Windows.Forms.Label
        Me.LabelSrByte1 = New System.Windows.Forms.Label
        Me.TableLayoutPanelSR2 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelSrValue2 = New System.Windows.Forms.Label
        Me.LabelSr8 = New System.Windows.Forms.Label
        Me.LabelSrControl2 = New System.Windows.Forms.Label
        Me.LabelSrBitsSet2 = New System.Windows.Forms.Label
        Me.LabelSr9 = New System.Windows.Forms.Label
        Me.CheckBoxSrBit15 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit14 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit13 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit12 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit11 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit10 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit9 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit8 = New System.Windows.Forms.CheckBox
        Me.LabelSrBit8 = New System.Windows.Forms.Label
        Me.LabelSrBit9 = New System.Windows.Forms.Label
        Me.LabelSrBit10 = New System.Windows.Forms.Label
        Me.LabelSrBit11 = New System.Windows.Forms.Label
        Me.LabelSrBit12 = New System.Windows.Forms.Label
        Me.LabelSrBit13 = New System.Windows.Forms.Label
        Me.LabelSrBit14 = New System.Windows.Forms.Label
        Me.LabelSrBit15 = New System.Windows.Forms.Label
        Me.TableLayoutPanelSR1 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelSrValue1 = New System.Windows.Forms.Label
        Me.LabelSr0 = New System.Windows.Forms.Label
        Me.LabelSrControl1 = New System.Windows.Forms.Label
        Me.LabelSr7 = New System.Windows.Forms.Label
        Me.LabelSrBitsSet1 = New System.Windows.Forms.Label
        Me.LabelSr1 = New System.Windows.Forms.Label
        Me.LabelSr5 = New System.Windows.Forms.Label
        Me.LabelSr2 = New System.Windows.Forms.Label
        Me.LabelSr3 = New System.Windows.Forms.Label
        Me.LabelSr4 = New System.Windows.Forms.Label
        Me.LabelSr6 = New System.Windows.Forms.Label
        Me.CheckBoxSrBit7 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit6 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit5 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit4 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit3 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit2 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit1 = New System.Windows.Forms.CheckBox
        Me.CheckBoxSrBit0 = New System.Windows.Forms.CheckBox
        Me.LabelSrBit0 = New System.Windows.Forms.Label
        Me.LabelSrBit1 = New System.Windows.Forms.Label
        Me.LabelSrBit2 = New System.Windows.Forms.Label
        Me.LabelSrBit3 = New System.Windows.Forms.Label
        Me.LabelSrBit4 = New System.Windows.Forms.Label
        Me.LabelSrBit5 = New System.Windows.Forms.Label
        Me.LabelSrBit6 = New System.Windows.Forms.Label
        Me.LabelSrBit7 = New System.Windows.Forms.Label
        Me.ButtonWrite = New System.Windows.Forms.Button
        Me.ButtonRead = New System.Windows.Forms.Button
        Me.TextBoxSrByte1 = New System.Windows.Forms.TextBox
        Me.TextBoxSrByte2 = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanelSR2.SuspendLayout()
        Me.TableLayoutPanelSR1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(404, 232)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 24)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "取消(&C)"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOk.Location = New System.Drawing.Point(316, 232)
        Me.ButtonOk.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(80, 24)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "确定(&O)"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 500
        '
        'LabelSr15
        '
        Me.LabelSr15.BackColor = System.Drawing.Color.Transparent
        Me.LabelSr15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr15.Location = New System.Drawing.Point(65, 24)
        Me.LabelSr15.Name = "LabelSr15"
        Me.LabelSr15.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr15.TabIndex = 8
        Me.LabelSr15.Text = "(REV)"
        Me.LabelSr15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr15, "Reserved")
        '
        'LabelSr13
        '
        Me.LabelSr13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr13.Location = New System.Drawing.Point(163, 24)
        Me.LabelSr13.Name = "LabelSr13"
        Me.LabelSr13.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr13.TabIndex = 8
        Me.LabelSr13.Text = "(REV)"
        Me.LabelSr13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr13, "Reserved")
        '
        'LabelSr10
        '
        Me.LabelSr10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr10.Location = New System.Drawing.Point(310, 24)
        Me.LabelSr10.Name = "LabelSr10"
        Me.LabelSr10.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr10.TabIndex = 8
        Me.LabelSr10.Text = "(REV)"
        Me.LabelSr10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr10, "Reserved")
        '
        'LabelSr11
        '
        Me.LabelSr11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr11.Location = New System.Drawing.Point(261, 24)
        Me.LabelSr11.Name = "LabelSr11"
        Me.LabelSr11.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr11.TabIndex = 8
        Me.LabelSr11.Text = "(REV)"
        Me.LabelSr11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr11, "Reserved")
        '
        'LabelSr12
        '
        Me.LabelSr12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr12.Location = New System.Drawing.Point(212, 24)
        Me.LabelSr12.Name = "LabelSr12"
        Me.LabelSr12.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr12.TabIndex = 8
        Me.LabelSr12.Text = "(REV)"
        Me.LabelSr12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr12, "Reserved")
        '
        'LabelSr14
        '
        Me.LabelSr14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr14.Location = New System.Drawing.Point(114, 24)
        Me.LabelSr14.Name = "LabelSr14"
        Me.LabelSr14.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr14.TabIndex = 8
        Me.LabelSr14.Text = "(REV)"
        Me.LabelSr14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabelSr14, "Reserved")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(476, 220)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LabelSrByte2)
        Me.TabPage1.Controls.Add(Me.LabelSrByte1)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanelSR2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanelSR1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(468, 194)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " Memory Register Setting"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LabelSrByte2
        '
        Me.LabelSrByte2.AutoSize = True
        Me.LabelSrByte2.Location = New System.Drawing.Point(12, 100)
        Me.LabelSrByte2.Name = "LabelSrByte2"
        Me.LabelSrByte2.Size = New System.Drawing.Size(143, 12)
        Me.LabelSrByte2.TabIndex = 13
        Me.LabelSrByte2.Text = "Configuration Register:"
        '
        'LabelSrByte1
        '
        Me.LabelSrByte1.AutoSize = True
        Me.LabelSrByte1.Location = New System.Drawing.Point(12, 8)
        Me.LabelSrByte1.Name = "LabelSrByte1"
        Me.LabelSrByte1.Size = New System.Drawing.Size(101, 12)
        Me.LabelSrByte1.TabIndex = 13
        Me.LabelSrByte1.Text = "Status Register:"
        '
        'TableLayoutPanelSR2
        '
        Me.TableLayoutPanelSR2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelSR2.ColumnCount = 9
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrValue2, 0, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr8, 8, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrControl2, 0, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr15, 1, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBitsSet2, 0, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr9, 7, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr13, 3, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr10, 6, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr11, 5, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr12, 4, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSr14, 2, 1)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit15, 1, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit14, 2, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit13, 3, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit12, 4, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit11, 5, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit10, 6, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit9, 7, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.CheckBoxSrBit8, 8, 0)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit8, 8, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit9, 7, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit10, 6, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit11, 5, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit12, 4, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit13, 3, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit14, 2, 2)
        Me.TableLayoutPanelSR2.Controls.Add(Me.LabelSrBit15, 1, 2)
        Me.TableLayoutPanelSR2.Location = New System.Drawing.Point(8, 116)
        Me.TableLayoutPanelSR2.Name = "TableLayoutPanelSR2"
        Me.TableLayoutPanelSR2.RowCount = 3
        Me.TableLayoutPanelSR2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR2.Size = New System.Drawing.Size(454, 68)
        Me.TableLayoutPanelSR2.TabIndex = 13
        '
        'LabelSrValue2
        '
        Me.LabelSrValue2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrValue2.Location = New System.Drawing.Point(4, 45)
        Me.LabelSrValue2.Name = "LabelSrValue2"
        Me.LabelSrValue2.Size = New System.Drawing.Size(54, 22)
        Me.LabelSrValue2.TabIndex = 13
        Me.LabelSrValue2.Text = "Value"
        Me.LabelSrValue2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr8
        '
        Me.LabelSr8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr8.Location = New System.Drawing.Point(408, 24)
        Me.LabelSr8.Name = "LabelSr8"
        Me.LabelSr8.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr8.TabIndex = 8
        Me.LabelSr8.Text = "SRP1"
        Me.LabelSr8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrControl2
        '
        Me.LabelSrControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrControl2.Location = New System.Drawing.Point(4, 24)
        Me.LabelSrControl2.Name = "LabelSrControl2"
        Me.LabelSrControl2.Size = New System.Drawing.Size(54, 20)
        Me.LabelSrControl2.TabIndex = 13
        Me.LabelSrControl2.Text = "Control"
        Me.LabelSrControl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBitsSet2
        '
        Me.LabelSrBitsSet2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBitsSet2.Location = New System.Drawing.Point(4, 1)
        Me.LabelSrBitsSet2.Name = "LabelSrBitsSet2"
        Me.LabelSrBitsSet2.Size = New System.Drawing.Size(54, 22)
        Me.LabelSrBitsSet2.TabIndex = 13
        Me.LabelSrBitsSet2.Text = "Bits Set"
        Me.LabelSrBitsSet2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr9
        '
        Me.LabelSr9.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSr9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr9.Location = New System.Drawing.Point(359, 24)
        Me.LabelSr9.Name = "LabelSr9"
        Me.LabelSr9.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr9.TabIndex = 8
        Me.LabelSr9.Text = "QE"
        Me.LabelSr9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxSrBit15
        '
        Me.CheckBoxSrBit15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit15.Enabled = False
        Me.CheckBoxSrBit15.Location = New System.Drawing.Point(65, 4)
        Me.CheckBoxSrBit15.Name = "CheckBoxSrBit15"
        Me.CheckBoxSrBit15.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit15.TabIndex = 3
        Me.CheckBoxSrBit15.Text = "R15"
        Me.CheckBoxSrBit15.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit14
        '
        Me.CheckBoxSrBit14.Enabled = False
        Me.CheckBoxSrBit14.Location = New System.Drawing.Point(114, 4)
        Me.CheckBoxSrBit14.Name = "CheckBoxSrBit14"
        Me.CheckBoxSrBit14.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit14.TabIndex = 3
        Me.CheckBoxSrBit14.Text = "R14"
        Me.CheckBoxSrBit14.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit13
        '
        Me.CheckBoxSrBit13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit13.Enabled = False
        Me.CheckBoxSrBit13.Location = New System.Drawing.Point(163, 4)
        Me.CheckBoxSrBit13.Name = "CheckBoxSrBit13"
        Me.CheckBoxSrBit13.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit13.TabIndex = 3
        Me.CheckBoxSrBit13.Text = "R13"
        Me.CheckBoxSrBit13.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit12
        '
        Me.CheckBoxSrBit12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit12.Enabled = False
        Me.CheckBoxSrBit12.Location = New System.Drawing.Point(212, 4)
        Me.CheckBoxSrBit12.Name = "CheckBoxSrBit12"
        Me.CheckBoxSrBit12.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit12.TabIndex = 3
        Me.CheckBoxSrBit12.Text = "R12"
        Me.CheckBoxSrBit12.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit11
        '
        Me.CheckBoxSrBit11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit11.Enabled = False
        Me.CheckBoxSrBit11.Location = New System.Drawing.Point(261, 4)
        Me.CheckBoxSrBit11.Name = "CheckBoxSrBit11"
        Me.CheckBoxSrBit11.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit11.TabIndex = 3
        Me.CheckBoxSrBit11.Text = "R11"
        Me.CheckBoxSrBit11.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit10
        '
        Me.CheckBoxSrBit10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit10.Enabled = False
        Me.CheckBoxSrBit10.Location = New System.Drawing.Point(310, 4)
        Me.CheckBoxSrBit10.Name = "CheckBoxSrBit10"
        Me.CheckBoxSrBit10.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit10.TabIndex = 3
        Me.CheckBoxSrBit10.Text = "R10"
        Me.CheckBoxSrBit10.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit9
        '
        Me.CheckBoxSrBit9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CheckBoxSrBit9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit9.Location = New System.Drawing.Point(359, 4)
        Me.CheckBoxSrBit9.Name = "CheckBoxSrBit9"
        Me.CheckBoxSrBit9.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit9.TabIndex = 3
        Me.CheckBoxSrBit9.Text = "R9"
        Me.CheckBoxSrBit9.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit8
        '
        Me.CheckBoxSrBit8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit8.Location = New System.Drawing.Point(408, 4)
        Me.CheckBoxSrBit8.Name = "CheckBoxSrBit8"
        Me.CheckBoxSrBit8.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit8.TabIndex = 3
        Me.CheckBoxSrBit8.Text = "R8"
        Me.CheckBoxSrBit8.UseVisualStyleBackColor = True
        '
        'LabelSrBit8
        '
        Me.LabelSrBit8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit8.Location = New System.Drawing.Point(408, 45)
        Me.LabelSrBit8.Name = "LabelSrBit8"
        Me.LabelSrBit8.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit8.TabIndex = 9
        Me.LabelSrBit8.Text = "0"
        Me.LabelSrBit8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit9
        '
        Me.LabelSrBit9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit9.Location = New System.Drawing.Point(359, 45)
        Me.LabelSrBit9.Name = "LabelSrBit9"
        Me.LabelSrBit9.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit9.TabIndex = 9
        Me.LabelSrBit9.Text = "0"
        Me.LabelSrBit9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit10
        '
        Me.LabelSrBit10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit10.Location = New System.Drawing.Point(310, 45)
        Me.LabelSrBit10.Name = "LabelSrBit10"
        Me.LabelSrBit10.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit10.TabIndex = 9
        Me.LabelSrBit10.Text = "0"
        Me.LabelSrBit10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit11
        '
        Me.LabelSrBit11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit11.Location = New System.Drawing.Point(261, 45)
        Me.LabelSrBit11.Name = "LabelSrBit11"
        Me.LabelSrBit11.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit11.TabIndex = 9
        Me.LabelSrBit11.Text = "0"
        Me.LabelSrBit11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit12
        '
        Me.LabelSrBit12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit12.Location = New System.Drawing.Point(212, 45)
        Me.LabelSrBit12.Name = "LabelSrBit12"
        Me.LabelSrBit12.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit12.TabIndex = 9
        Me.LabelSrBit12.Text = "0"
        Me.LabelSrBit12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit13
        '
        Me.LabelSrBit13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit13.Location = New System.Drawing.Point(163, 45)
        Me.LabelSrBit13.Name = "LabelSrBit13"
        Me.LabelSrBit13.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit13.TabIndex = 9
        Me.LabelSrBit13.Text = "0"
        Me.LabelSrBit13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit14
        '
        Me.LabelSrBit14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit14.Location = New System.Drawing.Point(114, 45)
        Me.LabelSrBit14.Name = "LabelSrBit14"
        Me.LabelSrBit14.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit14.TabIndex = 9
        Me.LabelSrBit14.Text = "0"
        Me.LabelSrBit14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit15
        '
        Me.LabelSrBit15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit15.Location = New System.Drawing.Point(65, 45)
        Me.LabelSrBit15.Name = "LabelSrBit15"
        Me.LabelSrBit15.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit15.TabIndex = 9
        Me.LabelSrBit15.Text = "0"
        Me.LabelSrBit15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelSR1
        '
        Me.TableLayoutPanelSR1.AutoSize = True
        Me.TableLayoutPanelSR1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelSR1.ColumnCount = 9
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrValue1, 0, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr0, 8, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrControl1, 0, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr7, 1, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBitsSet1, 0, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr1, 7, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr5, 3, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr2, 6, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr3, 5, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr4, 4, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSr6, 2, 1)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit7, 1, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit6, 2, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit5, 3, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit4, 4, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit3, 5, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit2, 6, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit1, 7, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.CheckBoxSrBit0, 8, 0)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit0, 8, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit1, 7, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit2, 6, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit3, 5, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit4, 4, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit5, 3, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit6, 2, 2)
        Me.TableLayoutPanelSR1.Controls.Add(Me.LabelSrBit7, 1, 2)
        Me.TableLayoutPanelSR1.Location = New System.Drawing.Point(8, 24)
        Me.TableLayoutPanelSR1.Name = "TableLayoutPanelSR1"
        Me.TableLayoutPanelSR1.RowCount = 3
        Me.TableLayoutPanelSR1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSR1.Size = New System.Drawing.Size(454, 68)
        Me.TableLayoutPanelSR1.TabIndex = 13
        '
        'LabelSrValue1
        '
        Me.LabelSrValue1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrValue1.Location = New System.Drawing.Point(4, 45)
        Me.LabelSrValue1.Name = "LabelSrValue1"
        Me.LabelSrValue1.Size = New System.Drawing.Size(54, 22)
        Me.LabelSrValue1.TabIndex = 13
        Me.LabelSrValue1.Text = "Value"
        Me.LabelSrValue1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr0
        '
        Me.LabelSr0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr0.Location = New System.Drawing.Point(408, 24)
        Me.LabelSr0.Name = "LabelSr0"
        Me.LabelSr0.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr0.TabIndex = 8
        Me.LabelSr0.Text = "BUSY"
        Me.LabelSr0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrControl1
        '
        Me.LabelSrControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrControl1.Location = New System.Drawing.Point(4, 24)
        Me.LabelSrControl1.Name = "LabelSrControl1"
        Me.LabelSrControl1.Size = New System.Drawing.Size(54, 20)
        Me.LabelSrControl1.TabIndex = 13
        Me.LabelSrControl1.Text = "Control"
        Me.LabelSrControl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr7
        '
        Me.LabelSr7.BackColor = System.Drawing.Color.Transparent
        Me.LabelSr7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr7.Location = New System.Drawing.Point(65, 24)
        Me.LabelSr7.Name = "LabelSr7"
        Me.LabelSr7.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr7.TabIndex = 8
        Me.LabelSr7.Text = "SRP0"
        Me.LabelSr7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBitsSet1
        '
        Me.LabelSrBitsSet1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBitsSet1.Location = New System.Drawing.Point(4, 1)
        Me.LabelSrBitsSet1.Name = "LabelSrBitsSet1"
        Me.LabelSrBitsSet1.Size = New System.Drawing.Size(54, 22)
        Me.LabelSrBitsSet1.TabIndex = 13
        Me.LabelSrBitsSet1.Text = "Bits Set"
        Me.LabelSrBitsSet1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr1
        '
        Me.LabelSr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr1.Location = New System.Drawing.Point(359, 24)
        Me.LabelSr1.Name = "LabelSr1"
        Me.LabelSr1.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr1.TabIndex = 8
        Me.LabelSr1.Text = "WEL"
        Me.LabelSr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr5
        '
        Me.LabelSr5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr5.Location = New System.Drawing.Point(163, 24)
        Me.LabelSr5.Name = "LabelSr5"
        Me.LabelSr5.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr5.TabIndex = 8
        Me.LabelSr5.Text = "BP3"
        Me.LabelSr5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr2
        '
        Me.LabelSr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr2.Location = New System.Drawing.Point(310, 24)
        Me.LabelSr2.Name = "LabelSr2"
        Me.LabelSr2.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr2.TabIndex = 8
        Me.LabelSr2.Text = "BP0"
        Me.LabelSr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr3
        '
        Me.LabelSr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr3.Location = New System.Drawing.Point(261, 24)
        Me.LabelSr3.Name = "LabelSr3"
        Me.LabelSr3.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr3.TabIndex = 8
        Me.LabelSr3.Text = "BP1"
        Me.LabelSr3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr4
        '
        Me.LabelSr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr4.Location = New System.Drawing.Point(212, 24)
        Me.LabelSr4.Name = "LabelSr4"
        Me.LabelSr4.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr4.TabIndex = 8
        Me.LabelSr4.Text = "BP2"
        Me.LabelSr4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSr6
        '
        Me.LabelSr6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSr6.Location = New System.Drawing.Point(114, 24)
        Me.LabelSr6.Name = "LabelSr6"
        Me.LabelSr6.Size = New System.Drawing.Size(42, 20)
        Me.LabelSr6.TabIndex = 8
        Me.LabelSr6.Text = "BP4"
        Me.LabelSr6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxSrBit7
        '
        Me.CheckBoxSrBit7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit7.Location = New System.Drawing.Point(65, 4)
        Me.CheckBoxSrBit7.Name = "CheckBoxSrBit7"
        Me.CheckBoxSrBit7.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit7.TabIndex = 3
        Me.CheckBoxSrBit7.Text = "R7"
        Me.CheckBoxSrBit7.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit6
        '
        Me.CheckBoxSrBit6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit6.Location = New System.Drawing.Point(114, 4)
        Me.CheckBoxSrBit6.Name = "CheckBoxSrBit6"
        Me.CheckBoxSrBit6.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit6.TabIndex = 3
        Me.CheckBoxSrBit6.Text = "R6"
        Me.CheckBoxSrBit6.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit5
        '
        Me.CheckBoxSrBit5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit5.Location = New System.Drawing.Point(163, 4)
        Me.CheckBoxSrBit5.Name = "CheckBoxSrBit5"
        Me.CheckBoxSrBit5.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit5.TabIndex = 3
        Me.CheckBoxSrBit5.Text = "R5"
        Me.CheckBoxSrBit5.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit4
        '
        Me.CheckBoxSrBit4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit4.Location = New System.Drawing.Point(212, 4)
        Me.CheckBoxSrBit4.Name = "CheckBoxSrBit4"
        Me.CheckBoxSrBit4.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit4.TabIndex = 3
        Me.CheckBoxSrBit4.Text = "R4"
        Me.CheckBoxSrBit4.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit3
        '
        Me.CheckBoxSrBit3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit3.Location = New System.Drawing.Point(261, 4)
        Me.CheckBoxSrBit3.Name = "CheckBoxSrBit3"
        Me.CheckBoxSrBit3.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit3.TabIndex = 3
        Me.CheckBoxSrBit3.Text = "R3"
        Me.CheckBoxSrBit3.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit2
        '
        Me.CheckBoxSrBit2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSrBit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit2.Location = New System.Drawing.Point(310, 4)
        Me.CheckBoxSrBit2.Name = "CheckBoxSrBit2"
        Me.CheckBoxSrBit2.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit2.TabIndex = 3
        Me.CheckBoxSrBit2.Text = "R2"
        Me.CheckBoxSrBit2.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit1
        '
        Me.CheckBoxSrBit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit1.Enabled = False
        Me.CheckBoxSrBit1.Location = New System.Drawing.Point(359, 4)
        Me.CheckBoxSrBit1.Name = "CheckBoxSrBit1"
        Me.CheckBoxSrBit1.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit1.TabIndex = 3
        Me.CheckBoxSrBit1.Text = "R1"
        Me.CheckBoxSrBit1.UseVisualStyleBackColor = True
        '
        'CheckBoxSrBit0
        '
        Me.CheckBoxSrBit0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSrBit0.Enabled = False
        Me.CheckBoxSrBit0.Location = New System.Drawing.Point(408, 4)
        Me.CheckBoxSrBit0.Name = "CheckBoxSrBit0"
        Me.CheckBoxSrBit0.Size = New System.Drawing.Size(42, 16)
        Me.CheckBoxSrBit0.TabIndex = 3
        Me.CheckBoxSrBit0.Text = "R0"
        Me.CheckBoxSrBit0.UseVisualStyleBackColor = True
        '
        'LabelSrBit0
        '
        Me.LabelSrBit0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit0.Location = New System.Drawing.Point(408, 45)
        Me.LabelSrBit0.Name = "LabelSrBit0"
        Me.LabelSrBit0.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit0.TabIndex = 9
        Me.LabelSrBit0.Text = "0"
        Me.LabelSrBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit1
        '
        Me.LabelSrBit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit1.Location = New System.Drawing.Point(359, 45)
        Me.LabelSrBit1.Name = "LabelSrBit1"
        Me.LabelSrBit1.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit1.TabIndex = 9
        Me.LabelSrBit1.Text = "0"
        Me.LabelSrBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit2
        '
        Me.LabelSrBit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit2.Location = New System.Drawing.Point(310, 45)
        Me.LabelSrBit2.Name = "LabelSrBit2"
        Me.LabelSrBit2.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit2.TabIndex = 9
        Me.LabelSrBit2.Text = "0"
        Me.LabelSrBit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit3
        '
        Me.LabelSrBit3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit3.Location = New System.Drawing.Point(261, 45)
        Me.LabelSrBit3.Name = "LabelSrBit3"
        Me.LabelSrBit3.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit3.TabIndex = 9
        Me.LabelSrBit3.Text = "0"
        Me.LabelSrBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit4
        '
        Me.LabelSrBit4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit4.Location = New System.Drawing.Point(212, 45)
        Me.LabelSrBit4.Name = "LabelSrBit4"
        Me.LabelSrBit4.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit4.TabIndex = 9
        Me.LabelSrBit4.Text = "0"
        Me.LabelSrBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit5
        '
        Me.LabelSrBit5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit5.Location = New System.Drawing.Point(163, 45)
        Me.LabelSrBit5.Name = "LabelSrBit5"
        Me.LabelSrBit5.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit5.TabIndex = 9
        Me.LabelSrBit5.Text = "0"
        Me.LabelSrBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit6
        '
        Me.LabelSrBit6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit6.Location = New System.Drawing.Point(114, 45)
        Me.LabelSrBit6.Name = "LabelSrBit6"
        Me.LabelSrBit6.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit6.TabIndex = 9
        Me.LabelSrBit6.Text = "0"
        Me.LabelSrBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSrBit7
        '
        Me.LabelSrBit7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSrBit7.Location = New System.Drawing.Point(65, 45)
        Me.LabelSrBit7.Name = "LabelSrBit7"
        Me.LabelSrBit7.Size = New System.Drawing.Size(42, 22)
        Me.LabelSrBit7.TabIndex = 9
        Me.LabelSrBit7.Text = "0"
        Me.LabelSrBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonWrite
        '
        Me.ButtonWrite.Location = New System.Drawing.Point(228, 232)
        Me.ButtonWrite.Name = "ButtonWrite"
        Me.ButtonWrite.Size = New System.Drawing.Size(80, 24)
        Me.ButtonWrite.TabIndex = 10
        Me.ButtonWrite.Text = "写入(&W)"
        Me.ButtonWrite.UseVisualStyleBackColor = True
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(140, 232)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(80, 24)
        Me.ButtonRead.TabIndex = 9
        Me.ButtonRead.Text = "读取(&R)"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'TextBoxSrByte1
        '
        Me.TextBoxSrByte1.Location = New System.Drawing.Point(8, 232)
        Me.TextBoxSrByte1.Name = "TextBoxSrByte1"
        Me.TextBoxSrByte1.Size = New System.Drawing.Size(24, 21)
        Me.TextBoxSrByte1.TabIndex = 12
        Me.TextBoxSrByte1.Visible = False
        '
        'TextBoxSrByte2
        '
        Me.TextBoxSrByte2.Location = New System.Drawing.Point(36, 232)
        Me.TextBoxSrByte2.Name = "TextBoxSrByte2"
        Me.TextBoxSrByte2.Size = New System.Drawing.Size(24, 21)
        Me.TextBoxSrByte2.TabIndex = 12
        Me.TextBoxSrByte2.Visible = False
        '
        'FormSetting
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(489, 260)
        Me.Controls.Add(Me.TextBoxSrByte2)
        Me.Controls.Add(Me.TextBoxSrByte1)
        Me.Controls.Add(Me.ButtonWrite)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "器件配置"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanelSR2.ResumeLayout(False)
        Me.TableLayoutPanelSR1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonWrite As System.Windows.Forms.Button
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents CheckBoxSrBit0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit7 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxSrByte1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSrByte2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSr7 As System.Windows.Forms.Label
    Friend WithEvents LabelSr6 As System.Windows.Forms.Label
    Friend WithEvents LabelSr5 As System.Windows.Forms.Label
    Friend WithEvents LabelSr4 As System.Windows.Forms.Label
    Friend WithEvents LabelSr3 As System.Windows.Forms.Label
    Friend WithEvents LabelSr2 As System.Windows.Forms.Label
    Friend WithEvents LabelSr1 As System.Windows.Forms.Label
    Friend WithEvents LabelSr0 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelSR1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelSrBit0 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit1 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit2 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit3 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit4 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit5 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit6 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelSR2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelSr8 As System.Windows.Forms.Label
    Friend WithEvents LabelSr15 As System.Windows.Forms.Label
    Friend WithEvents LabelSr9 As System.Windows.Forms.Label
    Friend WithEvents LabelSr13 As System.Windows.Forms.Label
    Friend WithEvents LabelSr10 As System.Windows.Forms.Label
    Friend WithEvents LabelSr11 As System.Windows.Forms.Label
    Friend WithEvents LabelSr12 As System.Windows.Forms.Label
    Friend WithEvents LabelSr14 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSrBit15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSrBit8 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSrBit8 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit9 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit10 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit11 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit12 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit13 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit14 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBit15 As System.Windows.Forms.Label
    Friend WithEvents LabelSrValue1 As System.Windows.Forms.Label
    Friend WithEvents LabelSrControl1 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBitsSet1 As System.Windows.Forms.Label
    Friend WithEvents LabelSrByte2 As System.Windows.Forms.Label
    Friend WithEvents LabelSrByte1 As System.Windows.Forms.Label
    Friend WithEvents LabelSrValue2 As System.Windows.Forms.Label
    Friend WithEvents LabelSrControl2 As System.Windows.Forms.Label
    Friend WithEvents LabelSrBitsSet2 As System.Windows.Forms.Label
End Class
