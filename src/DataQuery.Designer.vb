<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataQuery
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.连接设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.添加新连接ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.连接设置ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlInput = New System.Windows.Forms.Panel()
        Me.pnlOutput = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnsubmit = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.chkOutputField = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlInputQuery = New System.Windows.Forms.Panel()
        Me.txtother = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkQueryField = New System.Windows.Forms.CheckedListBox()
        Me.RdoSelectValueFile = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RdoinputValue = New System.Windows.Forms.RadioButton()
        Me.btnSelectValueFile = New System.Windows.Forms.Button()
        Me.txtSelectValueFile = New System.Windows.Forms.TextBox()
        Me.txtInputValue = New System.Windows.Forms.TextBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.cboName = New System.Windows.Forms.ComboBox()
        Me.cboDB = New System.Windows.Forms.ComboBox()
        Me.cboTable = New System.Windows.Forms.ComboBox()
        Me.pnlSql = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnextFile = New System.Windows.Forms.Button()
        Me.btnSqlQuery = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.txtInputSql = New System.Windows.Forms.TextBox()
        Me.lblDataViewFileCount = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        Me.pnlOutput.SuspendLayout()
        Me.pnlInputQuery.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlSql.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.连接设置ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(956, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '连接设置ToolStripMenuItem
        '
        Me.连接设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加新连接ToolStripMenuItem, Me.连接设置ToolStripMenuItem1})
        Me.连接设置ToolStripMenuItem.Name = "连接设置ToolStripMenuItem"
        Me.连接设置ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.连接设置ToolStripMenuItem.Text = "连接设置"
        '
        '添加新连接ToolStripMenuItem
        '
        Me.添加新连接ToolStripMenuItem.Name = "添加新连接ToolStripMenuItem"
        Me.添加新连接ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.添加新连接ToolStripMenuItem.Text = "添加新连接"
        '
        '连接设置ToolStripMenuItem1
        '
        Me.连接设置ToolStripMenuItem1.Name = "连接设置ToolStripMenuItem1"
        Me.连接设置ToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.连接设置ToolStripMenuItem1.Text = "编辑现有连接"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatus, Me.ToolStripDate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 664)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(956, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatus
        '
        Me.ToolStripStatus.Name = "ToolStripStatus"
        Me.ToolStripStatus.Size = New System.Drawing.Size(906, 17)
        Me.ToolStripStatus.Spring = True
        Me.ToolStripStatus.Text = "Ready"
        Me.ToolStripStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripDate
        '
        Me.ToolStripDate.Name = "ToolStripDate"
        Me.ToolStripDate.Size = New System.Drawing.Size(35, 17)
        Me.ToolStripDate.Text = "Date"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlInput)
        Me.SplitContainer1.Panel1.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(8, 2, 2, 2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlSql)
        Me.SplitContainer1.Panel2.Margin = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(956, 639)
        Me.SplitContainer1.SplitterDistance = 468
        Me.SplitContainer1.SplitterWidth = 8
        Me.SplitContainer1.TabIndex = 2
        '
        'pnlInput
        '
        Me.pnlInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInput.Controls.Add(Me.pnlOutput)
        Me.pnlInput.Controls.Add(Me.pnlInputQuery)
        Me.pnlInput.Controls.Add(Me.pnlTop)
        Me.pnlInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInput.Location = New System.Drawing.Point(8, 2)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(458, 635)
        Me.pnlInput.TabIndex = 0
        '
        'pnlOutput
        '
        Me.pnlOutput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOutput.Controls.Add(Me.lblStatus)
        Me.pnlOutput.Controls.Add(Me.btnsubmit)
        Me.pnlOutput.Controls.Add(Me.btnSelectAll)
        Me.pnlOutput.Controls.Add(Me.chkOutputField)
        Me.pnlOutput.Controls.Add(Me.Label3)
        Me.pnlOutput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOutput.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlOutput.Location = New System.Drawing.Point(0, 400)
        Me.pnlOutput.Name = "pnlOutput"
        Me.pnlOutput.Size = New System.Drawing.Size(454, 231)
        Me.pnlOutput.TabIndex = 12
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(8, 132)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(106, 21)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "处理中。。。"
        Me.lblStatus.Visible = False
        '
        'btnsubmit
        '
        Me.btnsubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsubmit.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnsubmit.Location = New System.Drawing.Point(340, 158)
        Me.btnsubmit.Name = "btnsubmit"
        Me.btnsubmit.Size = New System.Drawing.Size(75, 25)
        Me.btnsubmit.TabIndex = 3
        Me.btnsubmit.Text = "提交"
        Me.btnsubmit.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(340, 31)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 25)
        Me.btnSelectAll.TabIndex = 2
        Me.btnSelectAll.Text = "全选"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'chkOutputField
        '
        Me.chkOutputField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOutputField.CheckOnClick = True
        Me.chkOutputField.Font = New System.Drawing.Font("微软雅黑", 9.75!)
        Me.chkOutputField.FormattingEnabled = True
        Me.chkOutputField.HorizontalScrollbar = True
        Me.chkOutputField.Location = New System.Drawing.Point(128, 31)
        Me.chkOutputField.Name = "chkOutputField"
        Me.chkOutputField.Size = New System.Drawing.Size(200, 164)
        Me.chkOutputField.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(132, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "选择输出字段"
        '
        'pnlInputQuery
        '
        Me.pnlInputQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInputQuery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInputQuery.Controls.Add(Me.txtother)
        Me.pnlInputQuery.Controls.Add(Me.Label2)
        Me.pnlInputQuery.Controls.Add(Me.chkQueryField)
        Me.pnlInputQuery.Controls.Add(Me.RdoSelectValueFile)
        Me.pnlInputQuery.Controls.Add(Me.Label1)
        Me.pnlInputQuery.Controls.Add(Me.RdoinputValue)
        Me.pnlInputQuery.Controls.Add(Me.btnSelectValueFile)
        Me.pnlInputQuery.Controls.Add(Me.txtSelectValueFile)
        Me.pnlInputQuery.Controls.Add(Me.txtInputValue)
        Me.pnlInputQuery.Location = New System.Drawing.Point(3, 39)
        Me.pnlInputQuery.Name = "pnlInputQuery"
        Me.pnlInputQuery.Size = New System.Drawing.Size(448, 354)
        Me.pnlInputQuery.TabIndex = 4
        '
        'txtother
        '
        Me.txtother.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtother.Location = New System.Drawing.Point(5, 313)
        Me.txtother.Name = "txtother"
        Me.txtother.Size = New System.Drawing.Size(417, 23)
        Me.txtother.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 282)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "其他条件 如:enddate>'20110915193500'"
        '
        'chkQueryField
        '
        Me.chkQueryField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkQueryField.CheckOnClick = True
        Me.chkQueryField.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkQueryField.FormattingEnabled = True
        Me.chkQueryField.HorizontalScrollbar = True
        Me.chkQueryField.Location = New System.Drawing.Point(5, 30)
        Me.chkQueryField.Name = "chkQueryField"
        Me.chkQueryField.Size = New System.Drawing.Size(190, 204)
        Me.chkQueryField.TabIndex = 8
        '
        'RdoSelectValueFile
        '
        Me.RdoSelectValueFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdoSelectValueFile.AutoSize = True
        Me.RdoSelectValueFile.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdoSelectValueFile.Location = New System.Drawing.Point(13, 246)
        Me.RdoSelectValueFile.Name = "RdoSelectValueFile"
        Me.RdoSelectValueFile.Size = New System.Drawing.Size(86, 21)
        Me.RdoSelectValueFile.TabIndex = 4
        Me.RdoSelectValueFile.Text = "导入文本值"
        Me.RdoSelectValueFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "查询关键字"
        '
        'RdoinputValue
        '
        Me.RdoinputValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdoinputValue.AutoSize = True
        Me.RdoinputValue.Checked = True
        Me.RdoinputValue.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RdoinputValue.Location = New System.Drawing.Point(194, 6)
        Me.RdoinputValue.Name = "RdoinputValue"
        Me.RdoinputValue.Size = New System.Drawing.Size(247, 21)
        Me.RdoinputValue.TabIndex = 10
        Me.RdoinputValue.TabStop = True
        Me.RdoinputValue.Text = "输入值 如果是多列请用半角的逗号',' 隔开"
        Me.RdoinputValue.UseVisualStyleBackColor = True
        '
        'btnSelectValueFile
        '
        Me.btnSelectValueFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectValueFile.Enabled = False
        Me.btnSelectValueFile.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSelectValueFile.Location = New System.Drawing.Point(347, 243)
        Me.btnSelectValueFile.Name = "btnSelectValueFile"
        Me.btnSelectValueFile.Size = New System.Drawing.Size(85, 25)
        Me.btnSelectValueFile.TabIndex = 6
        Me.btnSelectValueFile.Text = "选择文件"
        Me.btnSelectValueFile.UseVisualStyleBackColor = True
        '
        'txtSelectValueFile
        '
        Me.txtSelectValueFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectValueFile.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtSelectValueFile.Location = New System.Drawing.Point(105, 246)
        Me.txtSelectValueFile.Name = "txtSelectValueFile"
        Me.txtSelectValueFile.Size = New System.Drawing.Size(232, 23)
        Me.txtSelectValueFile.TabIndex = 2
        '
        'txtInputValue
        '
        Me.txtInputValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInputValue.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtInputValue.Location = New System.Drawing.Point(213, 30)
        Me.txtInputValue.Multiline = True
        Me.txtInputValue.Name = "txtInputValue"
        Me.txtInputValue.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInputValue.Size = New System.Drawing.Size(219, 202)
        Me.txtInputValue.TabIndex = 1
        Me.txtInputValue.WordWrap = False
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.cboName)
        Me.pnlTop.Controls.Add(Me.cboDB)
        Me.pnlTop.Controls.Add(Me.cboTable)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(454, 34)
        Me.pnlTop.TabIndex = 11
        '
        'cboName
        '
        Me.cboName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboName.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboName.FormattingEnabled = True
        Me.cboName.Location = New System.Drawing.Point(8, 7)
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(121, 25)
        Me.cboName.TabIndex = 1
        '
        'cboDB
        '
        Me.cboDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDB.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboDB.FormattingEnabled = True
        Me.cboDB.Location = New System.Drawing.Point(138, 7)
        Me.cboDB.Name = "cboDB"
        Me.cboDB.Size = New System.Drawing.Size(121, 25)
        Me.cboDB.TabIndex = 2
        '
        'cboTable
        '
        Me.cboTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTable.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboTable.FormattingEnabled = True
        Me.cboTable.Location = New System.Drawing.Point(270, 6)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(167, 25)
        Me.cboTable.TabIndex = 3
        '
        'pnlSql
        '
        Me.pnlSql.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSql.Controls.Add(Me.Panel2)
        Me.pnlSql.Controls.Add(Me.lblDataViewFileCount)
        Me.pnlSql.Controls.Add(Me.Panel1)
        Me.pnlSql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSql.Location = New System.Drawing.Point(0, 0)
        Me.pnlSql.Name = "pnlSql"
        Me.pnlSql.Size = New System.Drawing.Size(472, 639)
        Me.pnlSql.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnextFile)
        Me.Panel2.Controls.Add(Me.btnSqlQuery)
        Me.Panel2.Controls.Add(Me.btnReturn)
        Me.Panel2.Controls.Add(Me.txtInputSql)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 424)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(468, 211)
        Me.Panel2.TabIndex = 2
        '
        'btnextFile
        '
        Me.btnextFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnextFile.Location = New System.Drawing.Point(331, 173)
        Me.btnextFile.Name = "btnextFile"
        Me.btnextFile.Size = New System.Drawing.Size(115, 25)
        Me.btnextFile.TabIndex = 3
        Me.btnextFile.Text = "导出到文本"
        Me.btnextFile.UseVisualStyleBackColor = True
        '
        'btnSqlQuery
        '
        Me.btnSqlQuery.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSqlQuery.Location = New System.Drawing.Point(180, 173)
        Me.btnSqlQuery.Name = "btnSqlQuery"
        Me.btnSqlQuery.Size = New System.Drawing.Size(115, 25)
        Me.btnSqlQuery.TabIndex = 2
        Me.btnSqlQuery.Text = "SQL查询"
        Me.btnSqlQuery.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReturn.Location = New System.Drawing.Point(21, 173)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(115, 25)
        Me.btnReturn.TabIndex = 1
        Me.btnReturn.Text = "返回前一百条记录"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'txtInputSql
        '
        Me.txtInputSql.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtInputSql.Location = New System.Drawing.Point(0, 0)
        Me.txtInputSql.Multiline = True
        Me.txtInputSql.Name = "txtInputSql"
        Me.txtInputSql.Size = New System.Drawing.Size(468, 162)
        Me.txtInputSql.TabIndex = 0
        '
        'lblDataViewFileCount
        '
        Me.lblDataViewFileCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataViewFileCount.AutoSize = True
        Me.lblDataViewFileCount.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblDataViewFileCount.Location = New System.Drawing.Point(49, 402)
        Me.lblDataViewFileCount.Name = "lblDataViewFileCount"
        Me.lblDataViewFileCount.Size = New System.Drawing.Size(0, 17)
        Me.lblDataViewFileCount.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 397)
        Me.Panel1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(472, 397)
        Me.DataGridView1.TabIndex = 0
        '
        'DataQuery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 686)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "DataQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataQuery"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        Me.pnlOutput.ResumeLayout(False)
        Me.pnlOutput.PerformLayout()
        Me.pnlInputQuery.ResumeLayout(False)
        Me.pnlInputQuery.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlSql.ResumeLayout(False)
        Me.pnlSql.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 连接设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 连接设置ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents pnlSql As System.Windows.Forms.Panel
    Friend WithEvents cboTable As System.Windows.Forms.ComboBox
    Friend WithEvents cboDB As System.Windows.Forms.ComboBox
    Friend WithEvents cboName As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectValueFile As System.Windows.Forms.Button
    Friend WithEvents txtSelectValueFile As System.Windows.Forms.TextBox
    Friend WithEvents RdoSelectValueFile As System.Windows.Forms.RadioButton
    Friend WithEvents RdoinputValue As System.Windows.Forms.RadioButton
    Friend WithEvents txtInputValue As System.Windows.Forms.TextBox
    Friend WithEvents chkQueryField As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlInputQuery As System.Windows.Forms.Panel
    Friend WithEvents pnlOutput As System.Windows.Forms.Panel
    Friend WithEvents chkOutputField As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnsubmit As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSqlQuery As System.Windows.Forms.Button
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents txtInputSql As System.Windows.Forms.TextBox
    Friend WithEvents lblDataViewFileCount As System.Windows.Forms.Label
    Friend WithEvents btnextFile As System.Windows.Forms.Button
    Friend WithEvents 添加新连接ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtother As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
