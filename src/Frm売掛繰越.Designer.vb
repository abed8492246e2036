<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm売掛繰越
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvUrikake = New System.Windows.Forms.DataGridView()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl顧客to = New System.Windows.Forms.Label()
        Me.lbl顧客 = New System.Windows.Forms.Label()
        Me.lbl顧客from = New System.Windows.Forms.Label()
        Me.txt顧客From = New NnsTextBox.NnsTextBox()
        Me.txt顧客To = New NnsTextBox.NnsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl担当者To = New System.Windows.Forms.Label()
        Me.lbl担当者 = New System.Windows.Forms.Label()
        Me.lbl担当者From = New System.Windows.Forms.Label()
        Me.txt担当者From = New NnsTextBox.NnsTextBox()
        Me.txt担当者To = New NnsTextBox.NnsTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl基準日 = New System.Windows.Forms.Label()
        Me.txt基準日 = New NnsTextBox.NnsTextBox()
        Me.lbl締日 = New System.Windows.Forms.Label()
        Me.txt締日 = New NnsTextBox.NnsTextBox()
        Me.TANTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.T_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KYAKU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.K_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.前残高 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.入金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.売上金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.繰越残高 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvUrikake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvUrikake
        '
        Me.dgvUrikake.AllowUserToAddRows = False
        Me.dgvUrikake.AllowUserToDeleteRows = False
        Me.dgvUrikake.AllowUserToResizeColumns = False
        Me.dgvUrikake.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightCyan
        Me.dgvUrikake.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUrikake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUrikake.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvUrikake.ColumnHeadersHeight = 25
        Me.dgvUrikake.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvUrikake.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TANTO, Me.T_NAME, Me.KYAKU, Me.K_NAME, Me.前残高, Me.入金額, Me.売上金額, Me.TAX, Me.繰越残高, Me.Column1})
        Me.dgvUrikake.Location = New System.Drawing.Point(4, 158)
        Me.dgvUrikake.MultiSelect = False
        Me.dgvUrikake.Name = "dgvUrikake"
        Me.dgvUrikake.ReadOnly = True
        Me.dgvUrikake.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvUrikake.RowHeadersVisible = False
        Me.dgvUrikake.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvUrikake.RowTemplate.Height = 21
        Me.dgvUrikake.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUrikake.Size = New System.Drawing.Size(985, 432)
        Me.dgvUrikake.TabIndex = 0
        '
        'CntFP
        '
        Me.CntFP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CntFP.Location = New System.Drawing.Point(0, 596)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 4
        Me.CntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 3
        Me.CntHP.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl顧客to)
        Me.GroupBox1.Controls.Add(Me.lbl顧客)
        Me.GroupBox1.Controls.Add(Me.lbl顧客from)
        Me.GroupBox1.Controls.Add(Me.txt顧客From)
        Me.GroupBox1.Controls.Add(Me.txt顧客To)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lbl担当者To)
        Me.GroupBox1.Controls.Add(Me.lbl担当者)
        Me.GroupBox1.Controls.Add(Me.lbl担当者From)
        Me.GroupBox1.Controls.Add(Me.txt担当者From)
        Me.GroupBox1.Controls.Add(Me.txt担当者To)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lbl基準日)
        Me.GroupBox1.Controls.Add(Me.txt基準日)
        Me.GroupBox1.Controls.Add(Me.lbl締日)
        Me.GroupBox1.Controls.Add(Me.txt締日)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1004, 65)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'lbl顧客to
        '
        Me.lbl顧客to.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl顧客to.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl顧客to.Location = New System.Drawing.Point(564, 39)
        Me.lbl顧客to.Name = "lbl顧客to"
        Me.lbl顧客to.Size = New System.Drawing.Size(169, 20)
        Me.lbl顧客to.TabIndex = 32
        Me.lbl顧客to.Text = "対象年月 :"
        Me.lbl顧客to.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl顧客
        '
        Me.lbl顧客.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl顧客.Location = New System.Drawing.Point(8, 39)
        Me.lbl顧客.Name = "lbl顧客"
        Me.lbl顧客.Size = New System.Drawing.Size(88, 20)
        Me.lbl顧客.TabIndex = 27
        Me.lbl顧客.Text = "店舗 :"
        Me.lbl顧客.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl顧客from
        '
        Me.lbl顧客from.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl顧客from.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl顧客from.Location = New System.Drawing.Point(232, 39)
        Me.lbl顧客from.Name = "lbl顧客from"
        Me.lbl顧客from.Size = New System.Drawing.Size(169, 20)
        Me.lbl顧客from.TabIndex = 31
        Me.lbl顧客from.Text = "対象年月 :"
        Me.lbl顧客from.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt顧客From
        '
        Me.txt顧客From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt顧客From.Location = New System.Drawing.Point(96, 37)
        Me.txt顧客From.Name = "txt顧客From"
        Me.txt顧客From.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt顧客From.NnsDecimal = 0
        Me.txt顧客From.NnsDefault = ""
        Me.txt顧客From.NnsErrValue = False
        Me.txt顧客From.NnsExitCheck = True
        Me.txt顧客From.NnsFormat = ""
        Me.txt顧客From.NnsMaxByte = 32767
        Me.txt顧客From.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt顧客From.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt顧客From.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt顧客From.NnsMsg = ""
        Me.txt顧客From.NnsNextFocus = True
        Me.txt顧客From.NnsOnlyChar = ""
        Me.txt顧客From.NnsSelAll = True
        Me.txt顧客From.Nnsﾏｲﾅｽ = False
        Me.txt顧客From.ReadOnly = True
        Me.txt顧客From.Size = New System.Drawing.Size(130, 22)
        Me.txt顧客From.TabIndex = 28
        Me.txt顧客From.TabStop = False
        Me.txt顧客From.Text = "1234567890123"
        Me.txt顧客From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt顧客To
        '
        Me.txt顧客To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt顧客To.Location = New System.Drawing.Point(428, 37)
        Me.txt顧客To.Name = "txt顧客To"
        Me.txt顧客To.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt顧客To.NnsDecimal = 0
        Me.txt顧客To.NnsDefault = ""
        Me.txt顧客To.NnsErrValue = False
        Me.txt顧客To.NnsExitCheck = True
        Me.txt顧客To.NnsFormat = ""
        Me.txt顧客To.NnsMaxByte = 32767
        Me.txt顧客To.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt顧客To.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt顧客To.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt顧客To.NnsMsg = ""
        Me.txt顧客To.NnsNextFocus = True
        Me.txt顧客To.NnsOnlyChar = ""
        Me.txt顧客To.NnsSelAll = True
        Me.txt顧客To.Nnsﾏｲﾅｽ = False
        Me.txt顧客To.ReadOnly = True
        Me.txt顧客To.Size = New System.Drawing.Size(130, 22)
        Me.txt顧客To.TabIndex = 30
        Me.txt顧客To.TabStop = False
        Me.txt顧客To.Text = "2007/04"
        Me.txt顧客To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(404, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 20)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl担当者To
        '
        Me.lbl担当者To.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl担当者To.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者To.Location = New System.Drawing.Point(564, 11)
        Me.lbl担当者To.Name = "lbl担当者To"
        Me.lbl担当者To.Size = New System.Drawing.Size(169, 20)
        Me.lbl担当者To.TabIndex = 26
        Me.lbl担当者To.Text = "対象年月 :"
        Me.lbl担当者To.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl担当者
        '
        Me.lbl担当者.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者.Location = New System.Drawing.Point(8, 11)
        Me.lbl担当者.Name = "lbl担当者"
        Me.lbl担当者.Size = New System.Drawing.Size(88, 20)
        Me.lbl担当者.TabIndex = 20
        Me.lbl担当者.Text = "店舗 :"
        Me.lbl担当者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl担当者From
        '
        Me.lbl担当者From.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl担当者From.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者From.Location = New System.Drawing.Point(232, 11)
        Me.lbl担当者From.Name = "lbl担当者From"
        Me.lbl担当者From.Size = New System.Drawing.Size(169, 20)
        Me.lbl担当者From.TabIndex = 24
        Me.lbl担当者From.Text = "対象年月 :"
        Me.lbl担当者From.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt担当者From
        '
        Me.txt担当者From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt担当者From.Location = New System.Drawing.Point(96, 9)
        Me.txt担当者From.Name = "txt担当者From"
        Me.txt担当者From.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt担当者From.NnsDecimal = 0
        Me.txt担当者From.NnsDefault = ""
        Me.txt担当者From.NnsErrValue = False
        Me.txt担当者From.NnsExitCheck = True
        Me.txt担当者From.NnsFormat = ""
        Me.txt担当者From.NnsMaxByte = 32767
        Me.txt担当者From.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt担当者From.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt担当者From.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt担当者From.NnsMsg = ""
        Me.txt担当者From.NnsNextFocus = True
        Me.txt担当者From.NnsOnlyChar = ""
        Me.txt担当者From.NnsSelAll = True
        Me.txt担当者From.Nnsﾏｲﾅｽ = False
        Me.txt担当者From.ReadOnly = True
        Me.txt担当者From.Size = New System.Drawing.Size(130, 22)
        Me.txt担当者From.TabIndex = 21
        Me.txt担当者From.TabStop = False
        Me.txt担当者From.Text = "1234567890123"
        Me.txt担当者From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt担当者To
        '
        Me.txt担当者To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt担当者To.Location = New System.Drawing.Point(428, 9)
        Me.txt担当者To.Name = "txt担当者To"
        Me.txt担当者To.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt担当者To.NnsDecimal = 0
        Me.txt担当者To.NnsDefault = ""
        Me.txt担当者To.NnsErrValue = False
        Me.txt担当者To.NnsExitCheck = True
        Me.txt担当者To.NnsFormat = ""
        Me.txt担当者To.NnsMaxByte = 32767
        Me.txt担当者To.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt担当者To.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt担当者To.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt担当者To.NnsMsg = ""
        Me.txt担当者To.NnsNextFocus = True
        Me.txt担当者To.NnsOnlyChar = ""
        Me.txt担当者To.NnsSelAll = True
        Me.txt担当者To.Nnsﾏｲﾅｽ = False
        Me.txt担当者To.ReadOnly = True
        Me.txt担当者To.Size = New System.Drawing.Size(130, 22)
        Me.txt担当者To.TabIndex = 23
        Me.txt担当者To.TabStop = False
        Me.txt担当者To.Text = "2007/04"
        Me.txt担当者To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(404, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 20)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "～"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl基準日
        '
        Me.lbl基準日.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl基準日.Location = New System.Drawing.Point(765, 39)
        Me.lbl基準日.Name = "lbl基準日"
        Me.lbl基準日.Size = New System.Drawing.Size(88, 20)
        Me.lbl基準日.TabIndex = 18
        Me.lbl基準日.Text = "店舗 :"
        Me.lbl基準日.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt基準日
        '
        Me.txt基準日.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt基準日.Location = New System.Drawing.Point(853, 37)
        Me.txt基準日.Name = "txt基準日"
        Me.txt基準日.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt基準日.NnsDecimal = 0
        Me.txt基準日.NnsDefault = ""
        Me.txt基準日.NnsErrValue = False
        Me.txt基準日.NnsExitCheck = True
        Me.txt基準日.NnsFormat = ""
        Me.txt基準日.NnsMaxByte = 32767
        Me.txt基準日.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt基準日.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt基準日.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt基準日.NnsMsg = ""
        Me.txt基準日.NnsNextFocus = True
        Me.txt基準日.NnsOnlyChar = ""
        Me.txt基準日.NnsSelAll = True
        Me.txt基準日.Nnsﾏｲﾅｽ = False
        Me.txt基準日.ReadOnly = True
        Me.txt基準日.Size = New System.Drawing.Size(124, 22)
        Me.txt基準日.TabIndex = 19
        Me.txt基準日.TabStop = False
        Me.txt基準日.Text = "2007/04"
        Me.txt基準日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl締日
        '
        Me.lbl締日.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl締日.Location = New System.Drawing.Point(817, 11)
        Me.lbl締日.Name = "lbl締日"
        Me.lbl締日.Size = New System.Drawing.Size(88, 20)
        Me.lbl締日.TabIndex = 16
        Me.lbl締日.Text = "店舗 :"
        Me.lbl締日.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt締日
        '
        Me.txt締日.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt締日.Location = New System.Drawing.Point(905, 9)
        Me.txt締日.Name = "txt締日"
        Me.txt締日.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角のみ
        Me.txt締日.NnsDecimal = 0
        Me.txt締日.NnsDefault = ""
        Me.txt締日.NnsErrValue = False
        Me.txt締日.NnsExitCheck = True
        Me.txt締日.NnsFormat = ""
        Me.txt締日.NnsMaxByte = 32767
        Me.txt締日.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt締日.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt締日.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.開発
        Me.txt締日.NnsMsg = ""
        Me.txt締日.NnsNextFocus = True
        Me.txt締日.NnsOnlyChar = ""
        Me.txt締日.NnsSelAll = True
        Me.txt締日.Nnsﾏｲﾅｽ = False
        Me.txt締日.ReadOnly = True
        Me.txt締日.Size = New System.Drawing.Size(72, 22)
        Me.txt締日.TabIndex = 17
        Me.txt締日.TabStop = False
        Me.txt締日.Text = "2007/04"
        Me.txt締日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TANTO
        '
        Me.TANTO.DataPropertyName = "TANTO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0"
        Me.TANTO.DefaultCellStyle = DataGridViewCellStyle7
        Me.TANTO.HeaderText = "担当者*"
        Me.TANTO.Name = "TANTO"
        Me.TANTO.ReadOnly = True
        Me.TANTO.Width = 95
        '
        'T_NAME
        '
        Me.T_NAME.DataPropertyName = "T_NAME"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.T_NAME.DefaultCellStyle = DataGridViewCellStyle10
        Me.T_NAME.HeaderText = "担当者名称*"
        Me.T_NAME.Name = "T_NAME"
        Me.T_NAME.ReadOnly = True
        Me.T_NAME.Width = 170
        '
        'KYAKU
        '
        Me.KYAKU.DataPropertyName = "KYAKU"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KYAKU.DefaultCellStyle = DataGridViewCellStyle6
        Me.KYAKU.HeaderText = "得意先*"
        Me.KYAKU.Name = "KYAKU"
        Me.KYAKU.ReadOnly = True
        Me.KYAKU.Width = 95
        '
        'K_NAME
        '
        Me.K_NAME.DataPropertyName = "K_NAME"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.K_NAME.DefaultCellStyle = DataGridViewCellStyle9
        Me.K_NAME.HeaderText = "得意先名称*"
        Me.K_NAME.Name = "K_NAME"
        Me.K_NAME.ReadOnly = True
        Me.K_NAME.Width = 170
        '
        '前残高
        '
        Me.前残高.DataPropertyName = "ZENZAN"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "###,###,###,##0"
        Me.前残高.DefaultCellStyle = DataGridViewCellStyle2
        Me.前残高.HeaderText = "前残高*"
        Me.前残高.Name = "前残高"
        Me.前残高.ReadOnly = True
        Me.前残高.Width = 90
        '
        '入金額
        '
        Me.入金額.DataPropertyName = "NYUKIN"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "###,###,###,##0"
        Me.入金額.DefaultCellStyle = DataGridViewCellStyle8
        Me.入金額.HeaderText = "入金額*"
        Me.入金額.Name = "入金額"
        Me.入金額.ReadOnly = True
        Me.入金額.Width = 90
        '
        '売上金額
        '
        Me.売上金額.DataPropertyName = "URI"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "###,###,###,##0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.売上金額.DefaultCellStyle = DataGridViewCellStyle3
        Me.売上金額.HeaderText = "売掛金額*"
        Me.売上金額.Name = "売上金額"
        Me.売上金額.ReadOnly = True
        Me.売上金額.Width = 90
        '
        'TAX
        '
        Me.TAX.DataPropertyName = "TAX"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "###,###,###,##0"
        Me.TAX.DefaultCellStyle = DataGridViewCellStyle11
        Me.TAX.HeaderText = "（内消費税)"
        Me.TAX.Name = "TAX"
        Me.TAX.ReadOnly = True
        Me.TAX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TAX.Width = 90
        '
        '繰越残高
        '
        Me.繰越残高.DataPropertyName = "ZAN"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "###,###,###,##0"
        Me.繰越残高.DefaultCellStyle = DataGridViewCellStyle4
        Me.繰越残高.HeaderText = "繰越残高*"
        Me.繰越残高.Name = "繰越残高"
        Me.繰越残高.ReadOnly = True
        Me.繰越残高.Width = 90
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "FLAG"
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Frm売掛繰越
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 694)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.dgvUrikake)
        Me.KeyPreview = True
        Me.Name = "Frm売掛繰越"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm売掛繰越実行"
        CType(Me.dgvUrikake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvUrikake As System.Windows.Forms.DataGridView
    Public WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Public WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl締日 As System.Windows.Forms.Label
    Friend WithEvents txt締日 As NnsTextBox.NnsTextBox
    Friend WithEvents lbl基準日 As System.Windows.Forms.Label
    Friend WithEvents txt基準日 As NnsTextBox.NnsTextBox
    Friend WithEvents lbl担当者 As System.Windows.Forms.Label
    Friend WithEvents lbl担当者From As System.Windows.Forms.Label
    Friend WithEvents txt担当者From As NnsTextBox.NnsTextBox
    Friend WithEvents txt担当者To As NnsTextBox.NnsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl顧客to As System.Windows.Forms.Label
    Friend WithEvents lbl顧客 As System.Windows.Forms.Label
    Friend WithEvents lbl顧客from As System.Windows.Forms.Label
    Friend WithEvents txt顧客From As NnsTextBox.NnsTextBox
    Friend WithEvents txt顧客To As NnsTextBox.NnsTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl担当者To As System.Windows.Forms.Label
    Friend WithEvents TANTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KYAKU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 前残高 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 入金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 売上金額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TAX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 繰越残高 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
