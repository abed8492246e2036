<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmプリント範囲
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.lbl店舗 = New System.Windows.Forms.Label()
        Me.lbl年月 = New System.Windows.Forms.Label()
        Me.lbl日付 = New System.Windows.Forms.Label()
        Me.lbl得意先 = New System.Windows.Forms.Label()
        Me.lbl担当者 = New System.Windows.Forms.Label()
        Me.lblレポート = New System.Windows.Forms.Label()
        Me.lbl店舗To = New System.Windows.Forms.Label()
        Me.lbl日付To = New System.Windows.Forms.Label()
        Me.lbl得意先To = New System.Windows.Forms.Label()
        Me.lbl担当者To = New System.Windows.Forms.Label()
        Me.lbl担当者NmFrom = New System.Windows.Forms.Label()
        Me.lbl担当者NmTo = New System.Windows.Forms.Label()
        Me.lbl得意先NmFrom = New System.Windows.Forms.Label()
        Me.lbl得意先NmTo = New System.Windows.Forms.Label()
        Me.txt店舗From = New NnsTextBox.NnsTextBox()
        Me.txt店舗To = New NnsTextBox.NnsTextBox()
        Me.txt年月From = New NnsTextBox.NnsTextBox()
        Me.txt日付From = New NnsTextBox.NnsTextBox()
        Me.txt日付To = New NnsTextBox.NnsTextBox()
        Me.txt得意先From = New NnsTextBox.NnsTextBox()
        Me.txt得意先To = New NnsTextBox.NnsTextBox()
        Me.txt担当者From = New NnsTextBox.NnsTextBox()
        Me.txt担当者To = New NnsTextBox.NnsTextBox()
        Me.txtレポートFrom = New NnsTextBox.NnsTextBox()
        Me.cbo日付From = New System.Windows.Forms.ComboBox()
        Me.cbo日付To = New System.Windows.Forms.ComboBox()
        Me.gbxラジオ1 = New System.Windows.Forms.GroupBox()
        Me.rbn1_1 = New System.Windows.Forms.RadioButton()
        Me.rbn1_2 = New System.Windows.Forms.RadioButton()
        Me.rbn1_3 = New System.Windows.Forms.RadioButton()
        Me.rbn1_4 = New System.Windows.Forms.RadioButton()
        Me.rbn1_5 = New System.Windows.Forms.RadioButton()
        Me.rbn1_6 = New System.Windows.Forms.RadioButton()
        Me.rbn1_7 = New System.Windows.Forms.RadioButton()
        Me.rbn1_8 = New System.Windows.Forms.RadioButton()
        Me.gbxラジオ2 = New System.Windows.Forms.GroupBox()
        Me.rbn2_1 = New System.Windows.Forms.RadioButton()
        Me.rbn2_2 = New System.Windows.Forms.RadioButton()
        Me.rbn2_3 = New System.Windows.Forms.RadioButton()
        Me.rbn2_4 = New System.Windows.Forms.RadioButton()
        Me.rbn2_5 = New System.Windows.Forms.RadioButton()
        Me.rbn2_6 = New System.Windows.Forms.RadioButton()
        Me.rbn2_7 = New System.Windows.Forms.RadioButton()
        Me.rbn2_8 = New System.Windows.Forms.RadioButton()
        Me.gbxラジオ3 = New System.Windows.Forms.GroupBox()
        Me.rbn3_1 = New System.Windows.Forms.RadioButton()
        Me.rbn3_2 = New System.Windows.Forms.RadioButton()
        Me.rbn3_3 = New System.Windows.Forms.RadioButton()
        Me.rbn3_4 = New System.Windows.Forms.RadioButton()
        Me.rbn3_5 = New System.Windows.Forms.RadioButton()
        Me.rbn3_6 = New System.Windows.Forms.RadioButton()
        Me.rbn3_7 = New System.Windows.Forms.RadioButton()
        Me.rbn3_8 = New System.Windows.Forms.RadioButton()
        Me.gbxチェック1 = New System.Windows.Forms.GroupBox()
        Me.chk1_1 = New System.Windows.Forms.CheckBox()
        Me.chk1_2 = New System.Windows.Forms.CheckBox()
        Me.chk1_3 = New System.Windows.Forms.CheckBox()
        Me.chk1_4 = New System.Windows.Forms.CheckBox()
        Me.chk1_5 = New System.Windows.Forms.CheckBox()
        Me.chk1_6 = New System.Windows.Forms.CheckBox()
        Me.chk1_7 = New System.Windows.Forms.CheckBox()
        Me.chk1_8 = New System.Windows.Forms.CheckBox()
        Me.gbxチェック2 = New System.Windows.Forms.GroupBox()
        Me.chk2_1 = New System.Windows.Forms.CheckBox()
        Me.chk2_2 = New System.Windows.Forms.CheckBox()
        Me.chk2_3 = New System.Windows.Forms.CheckBox()
        Me.chk2_4 = New System.Windows.Forms.CheckBox()
        Me.chk2_5 = New System.Windows.Forms.CheckBox()
        Me.chk2_6 = New System.Windows.Forms.CheckBox()
        Me.chk2_7 = New System.Windows.Forms.CheckBox()
        Me.chk2_8 = New System.Windows.Forms.CheckBox()
        Me.gbxラジオ1.SuspendLayout()
        Me.gbxラジオ2.SuspendLayout()
        Me.gbxラジオ3.SuspendLayout()
        Me.gbxチェック1.SuspendLayout()
        Me.gbxチェック2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CntFP.Location = New System.Drawing.Point(0, 596)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabStop = False
        '
        'lbl店舗
        '
        Me.lbl店舗.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗.Name = "lbl店舗"
        Me.lbl店舗.Size = New System.Drawing.Size(130, 20)
        Me.lbl店舗.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl店舗.Visible = False
        '
        'lbl年月
        '
        Me.lbl年月.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月.Name = "lbl年月"
        Me.lbl年月.Size = New System.Drawing.Size(130, 20)
        Me.lbl年月.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl年月.Visible = False
        '
        'lbl日付
        '
        Me.lbl日付.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl日付.Name = "lbl日付"
        Me.lbl日付.Size = New System.Drawing.Size(130, 20)
        Me.lbl日付.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl日付.Visible = False
        '
        'lbl得意先
        '
        Me.lbl得意先.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl得意先.Name = "lbl得意先"
        Me.lbl得意先.Size = New System.Drawing.Size(130, 20)
        Me.lbl得意先.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl得意先.Visible = False
        '
        'lbl担当者
        '
        Me.lbl担当者.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者.Name = "lbl担当者"
        Me.lbl担当者.Size = New System.Drawing.Size(130, 20)
        Me.lbl担当者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl担当者.Visible = False
        '
        'lblレポート
        '
        Me.lblレポート.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblレポート.Name = "lblレポート"
        Me.lblレポート.Size = New System.Drawing.Size(130, 20)
        Me.lblレポート.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblレポート.Visible = False
        '
        'lbl店舗To
        '
        Me.lbl店舗To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗To.Name = "lbl店舗To"
        Me.lbl店舗To.Size = New System.Drawing.Size(24, 20)
        Me.lbl店舗To.Text = "～"
        Me.lbl店舗To.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl店舗To.Visible = False
        '
        'lbl日付To
        '
        Me.lbl日付To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl日付To.Name = "lbl日付To"
        Me.lbl日付To.Size = New System.Drawing.Size(24, 20)
        Me.lbl日付To.Text = "～"
        Me.lbl日付To.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl日付To.Visible = False
        '
        'lbl得意先To
        '
        Me.lbl得意先To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl得意先To.Name = "lbl得意先To"
        Me.lbl得意先To.Size = New System.Drawing.Size(24, 20)
        Me.lbl得意先To.Text = "～"
        Me.lbl得意先To.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl得意先To.Visible = False
        '
        'lbl担当者To
        '
        Me.lbl担当者To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者To.Name = "lbl担当者To"
        Me.lbl担当者To.Size = New System.Drawing.Size(24, 20)
        Me.lbl担当者To.Text = "～"
        Me.lbl担当者To.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl担当者To.Visible = False
        '
        'lbl担当者NmFrom
        '
        Me.lbl担当者NmFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl担当者NmFrom.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者NmFrom.Name = "lbl担当者NmFrom"
        Me.lbl担当者NmFrom.Size = New System.Drawing.Size(169, 20)
        Me.lbl担当者NmFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl担当者NmFrom.Visible = False
        '
        'lbl担当者NmTo
        '
        Me.lbl担当者NmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl担当者NmTo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl担当者NmTo.Name = "lbl担当者NmTo"
        Me.lbl担当者NmTo.Size = New System.Drawing.Size(169, 20)
        Me.lbl担当者NmTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl担当者NmTo.Visible = False
        '
        'lbl得意先NmFrom
        '
        Me.lbl得意先NmFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl得意先NmFrom.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl得意先NmFrom.Name = "lbl得意先NmFrom"
        Me.lbl得意先NmFrom.Size = New System.Drawing.Size(169, 20)
        Me.lbl得意先NmFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl得意先NmFrom.Visible = False
        '
        'lbl得意先NmTo
        '
        Me.lbl得意先NmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl得意先NmTo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl得意先NmTo.Name = "lbl得意先NmTo"
        Me.lbl得意先NmTo.Size = New System.Drawing.Size(169, 20)
        Me.lbl得意先NmTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl得意先NmTo.Visible = False
        '
        'txt店舗From
        '
        Me.txt店舗From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗From.Name = "txt店舗From"
        Me.txt店舗From.NnsNextFocus = True
        Me.txt店舗From.NnsSelAll = True
        Me.txt店舗From.Size = New System.Drawing.Size(130, 22)
        Me.txt店舗From.Tag = 1
        Me.txt店舗From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt店舗From.Visible = False
        '
        'txt店舗To
        '
        Me.txt店舗To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗To.Name = "txt店舗To"
        Me.txt店舗To.NnsNextFocus = True
        Me.txt店舗To.NnsSelAll = True
        Me.txt店舗To.Size = New System.Drawing.Size(130, 22)
        Me.txt店舗To.Tag = 2
        Me.txt店舗To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt店舗To.Visible = False
        '
        'txt年月From
        '
        Me.txt年月From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年月From.Name = "txt年月From"
        Me.txt年月From.NnsNextFocus = True
        Me.txt年月From.NnsSelAll = True
        Me.txt年月From.Size = New System.Drawing.Size(80, 22)
        Me.txt年月From.Tag = 3
        Me.txt年月From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt年月From.Visible = False
        '
        'txt日付From
        '
        Me.txt日付From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日付From.Name = "txt日付From"
        Me.txt日付From.NnsNextFocus = True
        Me.txt日付From.NnsSelAll = True
        Me.txt日付From.Size = New System.Drawing.Size(100, 22)
        Me.txt日付From.Tag = 5
        Me.txt日付From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt日付From.Visible = False
        '
        'txt日付To
        '
        Me.txt日付To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日付To.Name = "txt日付To"
        Me.txt日付To.NnsNextFocus = True
        Me.txt日付To.NnsSelAll = True
        Me.txt日付To.Size = New System.Drawing.Size(100, 22)
        Me.txt日付To.Tag = 6
        Me.txt日付To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt日付To.Visible = False
        '
        'txt得意先From
        '
        Me.txt得意先From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt得意先From.Name = "txt得意先From"
        Me.txt得意先From.NnsNextFocus = True
        Me.txt得意先From.NnsSelAll = True
        Me.txt得意先From.Size = New System.Drawing.Size(130, 22)
        Me.txt得意先From.Tag = 19
        Me.txt得意先From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt得意先From.Visible = False
        '
        'txt得意先To
        '
        Me.txt得意先To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt得意先To.Name = "txt得意先To"
        Me.txt得意先To.NnsNextFocus = True
        Me.txt得意先To.NnsSelAll = True
        Me.txt得意先To.Size = New System.Drawing.Size(130, 22)
        Me.txt得意先To.Tag = 20
        Me.txt得意先To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt得意先To.Visible = False
        '
        'txt担当者From
        '
        Me.txt担当者From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt担当者From.Name = "txt担当者From"
        Me.txt担当者From.NnsNextFocus = True
        Me.txt担当者From.NnsSelAll = True
        Me.txt担当者From.Size = New System.Drawing.Size(130, 22)
        Me.txt担当者From.Tag = 21
        Me.txt担当者From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt担当者From.Visible = False
        '
        'txt担当者To
        '
        Me.txt担当者To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt担当者To.Name = "txt担当者To"
        Me.txt担当者To.NnsNextFocus = True
        Me.txt担当者To.NnsSelAll = True
        Me.txt担当者To.Size = New System.Drawing.Size(130, 22)
        Me.txt担当者To.Tag = 22
        Me.txt担当者To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt担当者To.Visible = False
        '
        'txtレポートFrom
        '
        Me.txtレポートFrom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtレポートFrom.Name = "txtレポートFrom"
        Me.txtレポートFrom.NnsNextFocus = True
        Me.txtレポートFrom.NnsSelAll = True
        Me.txtレポートFrom.Size = New System.Drawing.Size(40, 22)
        Me.txtレポートFrom.Tag = 27
        Me.txtレポートFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtレポートFrom.Visible = False
        '
        'cbo日付From
        '
        Me.cbo日付From.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo日付From.Name = "cbo日付From"
        Me.cbo日付From.Size = New System.Drawing.Size(60, 20)
        Me.cbo日付From.Visible = False
        '
        'cbo日付To
        '
        Me.cbo日付To.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo日付To.Name = "cbo日付To"
        Me.cbo日付To.Size = New System.Drawing.Size(60, 20)
        Me.cbo日付To.Visible = False
        '
        'gbxラジオ1
        '
        Me.gbxラジオ1.Controls.Add(Me.rbn1_1)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_2)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_3)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_4)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_5)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_6)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_7)
        Me.gbxラジオ1.Controls.Add(Me.rbn1_8)
        Me.gbxラジオ1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxラジオ1.Name = "gbxラジオ1"
        Me.gbxラジオ1.TabStop = False
        Me.gbxラジオ1.Visible = False
        '
        'rbn1_1
        '
        Me.rbn1_1.Name = "rbn1_1"
        Me.rbn1_1.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_1.Visible = False
        '
        'rbn1_2
        '
        Me.rbn1_2.Name = "rbn1_2"
        Me.rbn1_2.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_2.Visible = False
        '
        'rbn1_3
        '
        Me.rbn1_3.Name = "rbn1_3"
        Me.rbn1_3.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_3.Visible = False
        '
        'rbn1_4
        '
        Me.rbn1_4.Name = "rbn1_4"
        Me.rbn1_4.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_4.Visible = False
        '
        'rbn1_5
        '
        Me.rbn1_5.Name = "rbn1_5"
        Me.rbn1_5.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_5.Visible = False
        '
        'rbn1_6
        '
        Me.rbn1_6.Name = "rbn1_6"
        Me.rbn1_6.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_6.Visible = False
        '
        'rbn1_7
        '
        Me.rbn1_7.Name = "rbn1_7"
        Me.rbn1_7.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_7.Visible = False
        '
        'rbn1_8
        '
        Me.rbn1_8.Name = "rbn1_8"
        Me.rbn1_8.Size = New System.Drawing.Size(180, 24)
        Me.rbn1_8.Visible = False
        '
        'gbxラジオ2
        '
        Me.gbxラジオ2.Controls.Add(Me.rbn2_1)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_2)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_3)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_4)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_5)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_6)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_7)
        Me.gbxラジオ2.Controls.Add(Me.rbn2_8)
        Me.gbxラジオ2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxラジオ2.Name = "gbxラジオ2"
        Me.gbxラジオ2.TabStop = False
        Me.gbxラジオ2.Visible = False
        '
        'rbn2_1
        '
        Me.rbn2_1.Name = "rbn2_1"
        Me.rbn2_1.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_1.Visible = False
        '
        'rbn2_2
        '
        Me.rbn2_2.Name = "rbn2_2"
        Me.rbn2_2.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_2.Visible = False
        '
        'rbn2_3
        '
        Me.rbn2_3.Name = "rbn2_3"
        Me.rbn2_3.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_3.Visible = False
        '
        'rbn2_4
        '
        Me.rbn2_4.Name = "rbn2_4"
        Me.rbn2_4.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_4.Visible = False
        '
        'rbn2_5
        '
        Me.rbn2_5.Name = "rbn2_5"
        Me.rbn2_5.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_5.Visible = False
        '
        'rbn2_6
        '
        Me.rbn2_6.Name = "rbn2_6"
        Me.rbn2_6.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_6.Visible = False
        '
        'rbn2_7
        '
        Me.rbn2_7.Name = "rbn2_7"
        Me.rbn2_7.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_7.Visible = False
        '
        'rbn2_8
        '
        Me.rbn2_8.Name = "rbn2_8"
        Me.rbn2_8.Size = New System.Drawing.Size(180, 24)
        Me.rbn2_8.Visible = False
        '
        'gbxラジオ3
        '
        Me.gbxラジオ3.Controls.Add(Me.rbn3_1)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_2)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_3)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_4)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_5)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_6)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_7)
        Me.gbxラジオ3.Controls.Add(Me.rbn3_8)
        Me.gbxラジオ3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxラジオ3.Name = "gbxラジオ3"
        Me.gbxラジオ3.TabStop = False
        Me.gbxラジオ3.Visible = False
        '
        'rbn3_1
        '
        Me.rbn3_1.Name = "rbn3_1"
        Me.rbn3_1.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_1.Visible = False
        '
        'rbn3_2
        '
        Me.rbn3_2.Name = "rbn3_2"
        Me.rbn3_2.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_2.Visible = False
        '
        'rbn3_3
        '
        Me.rbn3_3.Name = "rbn3_3"
        Me.rbn3_3.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_3.Visible = False
        '
        'rbn3_4
        '
        Me.rbn3_4.Name = "rbn3_4"
        Me.rbn3_4.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_4.Visible = False
        '
        'rbn3_5
        '
        Me.rbn3_5.Name = "rbn3_5"
        Me.rbn3_5.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_5.Visible = False
        '
        'rbn3_6
        '
        Me.rbn3_6.Name = "rbn3_6"
        Me.rbn3_6.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_6.Visible = False
        '
        'rbn3_7
        '
        Me.rbn3_7.Name = "rbn3_7"
        Me.rbn3_7.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_7.Visible = False
        '
        'rbn3_8
        '
        Me.rbn3_8.Name = "rbn3_8"
        Me.rbn3_8.Size = New System.Drawing.Size(180, 24)
        Me.rbn3_8.Visible = False
        '
        'gbxチェック1
        '
        Me.gbxチェック1.Controls.Add(Me.chk1_1)
        Me.gbxチェック1.Controls.Add(Me.chk1_2)
        Me.gbxチェック1.Controls.Add(Me.chk1_3)
        Me.gbxチェック1.Controls.Add(Me.chk1_4)
        Me.gbxチェック1.Controls.Add(Me.chk1_5)
        Me.gbxチェック1.Controls.Add(Me.chk1_6)
        Me.gbxチェック1.Controls.Add(Me.chk1_7)
        Me.gbxチェック1.Controls.Add(Me.chk1_8)
        Me.gbxチェック1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxチェック1.Name = "gbxチェック1"
        Me.gbxチェック1.TabStop = False
        Me.gbxチェック1.Visible = False
        '
        'chk1_1
        '
        Me.chk1_1.Name = "chk1_1"
        Me.chk1_1.Size = New System.Drawing.Size(180, 24)
        Me.chk1_1.Visible = False
        '
        'chk1_2
        '
        Me.chk1_2.Name = "chk1_2"
        Me.chk1_2.Size = New System.Drawing.Size(180, 24)
        Me.chk1_2.Visible = False
        '
        'chk1_3
        '
        Me.chk1_3.Name = "chk1_3"
        Me.chk1_3.Size = New System.Drawing.Size(180, 24)
        Me.chk1_3.Visible = False
        '
        'chk1_4
        '
        Me.chk1_4.Name = "chk1_4"
        Me.chk1_4.Size = New System.Drawing.Size(180, 24)
        Me.chk1_4.Visible = False
        '
        'chk1_5
        '
        Me.chk1_5.Name = "chk1_5"
        Me.chk1_5.Size = New System.Drawing.Size(180, 24)
        Me.chk1_5.Visible = False
        '
        'chk1_6
        '
        Me.chk1_6.Name = "chk1_6"
        Me.chk1_6.Size = New System.Drawing.Size(180, 24)
        Me.chk1_6.Visible = False
        '
        'chk1_7
        '
        Me.chk1_7.Name = "chk1_7"
        Me.chk1_7.Size = New System.Drawing.Size(180, 24)
        Me.chk1_7.Visible = False
        '
        'chk1_8
        '
        Me.chk1_8.Name = "chk1_8"
        Me.chk1_8.Size = New System.Drawing.Size(180, 24)
        Me.chk1_8.Visible = False
        '
        'gbxチェック2
        '
        Me.gbxチェック2.Controls.Add(Me.chk2_1)
        Me.gbxチェック2.Controls.Add(Me.chk2_2)
        Me.gbxチェック2.Controls.Add(Me.chk2_3)
        Me.gbxチェック2.Controls.Add(Me.chk2_4)
        Me.gbxチェック2.Controls.Add(Me.chk2_5)
        Me.gbxチェック2.Controls.Add(Me.chk2_6)
        Me.gbxチェック2.Controls.Add(Me.chk2_7)
        Me.gbxチェック2.Controls.Add(Me.chk2_8)
        Me.gbxチェック2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxチェック2.Name = "gbxチェック2"
        Me.gbxチェック2.TabStop = False
        Me.gbxチェック2.Visible = False
        '
        'chk2_1
        '
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_1.Size = New System.Drawing.Size(180, 24)
        Me.chk2_1.Visible = False
        '
        'chk2_2
        '
        Me.chk2_2.Name = "chk2_2"
        Me.chk2_2.Size = New System.Drawing.Size(180, 24)
        Me.chk2_2.Visible = False
        '
        'chk2_3
        '
        Me.chk2_3.Name = "chk2_3"
        Me.chk2_3.Size = New System.Drawing.Size(180, 24)
        Me.chk2_3.Visible = False
        '
        'chk2_4
        '
        Me.chk2_4.Name = "chk2_4"
        Me.chk2_4.Size = New System.Drawing.Size(180, 24)
        Me.chk2_4.Visible = False
        '
        'chk2_5
        '
        Me.chk2_5.Name = "chk2_5"
        Me.chk2_5.Size = New System.Drawing.Size(180, 24)
        Me.chk2_5.Visible = False
        '
        'chk2_6
        '
        Me.chk2_6.Name = "chk2_6"
        Me.chk2_6.Size = New System.Drawing.Size(180, 24)
        Me.chk2_6.Visible = False
        '
        'chk2_7
        '
        Me.chk2_7.Name = "chk2_7"
        Me.chk2_7.Size = New System.Drawing.Size(180, 24)
        Me.chk2_7.Visible = False
        '
        'chk2_8
        '
        Me.chk2_8.Name = "chk2_8"
        Me.chk2_8.Size = New System.Drawing.Size(180, 24)
        Me.chk2_8.Visible = False
        '
        'Frmプリント範囲
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 694)
        Me.ControlBox = False
        Me.Controls.Add(Me.txt店舗From)
        Me.Controls.Add(Me.txt店舗To)
        Me.Controls.Add(Me.txt年月From)
        Me.Controls.Add(Me.txt日付From)
        Me.Controls.Add(Me.txt日付To)
        Me.Controls.Add(Me.txt得意先From)
        Me.Controls.Add(Me.txt得意先To)
        Me.Controls.Add(Me.txt担当者From)
        Me.Controls.Add(Me.txt担当者To)
        Me.Controls.Add(Me.txtレポートFrom)
        Me.Controls.Add(Me.cbo日付From)
        Me.Controls.Add(Me.cbo日付To)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.lbl年月)
        Me.Controls.Add(Me.lbl日付)
        Me.Controls.Add(Me.lbl得意先)
        Me.Controls.Add(Me.lbl担当者)
        Me.Controls.Add(Me.lblレポート)
        Me.Controls.Add(Me.lbl店舗To)
        Me.Controls.Add(Me.lbl日付To)
        Me.Controls.Add(Me.lbl得意先To)
        Me.Controls.Add(Me.lbl担当者To)
        Me.Controls.Add(Me.lbl担当者NmFrom)
        Me.Controls.Add(Me.lbl担当者NmTo)
        Me.Controls.Add(Me.lbl得意先NmFrom)
        Me.Controls.Add(Me.lbl得意先NmTo)
        Me.Controls.Add(Me.gbxラジオ1)
        Me.Controls.Add(Me.gbxラジオ2)
        Me.Controls.Add(Me.gbxラジオ3)
        Me.Controls.Add(Me.gbxチェック1)
        Me.Controls.Add(Me.gbxチェック2)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.CntHP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "Frmプリント範囲"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.gbxラジオ1.ResumeLayout(False)
        Me.gbxラジオ2.ResumeLayout(False)
        Me.gbxラジオ3.ResumeLayout(False)
        Me.gbxチェック1.ResumeLayout(False)
        Me.gbxチェック2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Public WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents lbl年月 As System.Windows.Forms.Label
    Friend WithEvents lbl日付 As System.Windows.Forms.Label
    Friend WithEvents lbl得意先 As System.Windows.Forms.Label
    Friend WithEvents lbl担当者 As System.Windows.Forms.Label
    Friend WithEvents lblレポート As System.Windows.Forms.Label
    Friend WithEvents lbl店舗To As System.Windows.Forms.Label
    Friend WithEvents lbl日付To As System.Windows.Forms.Label
    Friend WithEvents lbl得意先To As System.Windows.Forms.Label
    Friend WithEvents lbl担当者To As System.Windows.Forms.Label
    Friend WithEvents lbl担当者NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl担当者NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl得意先NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl得意先NmTo As System.Windows.Forms.Label
    Friend WithEvents txt店舗From As NnsTextBox.NnsTextBox
    Friend WithEvents txt店舗To As NnsTextBox.NnsTextBox
    Friend WithEvents txt年月From As NnsTextBox.NnsTextBox
    Friend WithEvents txt日付From As NnsTextBox.NnsTextBox
    Friend WithEvents txt日付To As NnsTextBox.NnsTextBox
    Friend WithEvents txt得意先From As NnsTextBox.NnsTextBox
    Friend WithEvents txt得意先To As NnsTextBox.NnsTextBox
    Friend WithEvents txt担当者From As NnsTextBox.NnsTextBox
    Friend WithEvents txt担当者To As NnsTextBox.NnsTextBox
    Friend WithEvents txtレポートFrom As NnsTextBox.NnsTextBox
    Friend WithEvents cbo日付From As System.Windows.Forms.ComboBox
    Friend WithEvents cbo日付To As System.Windows.Forms.ComboBox
    Friend WithEvents gbxラジオ1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_8 As System.Windows.Forms.RadioButton
    Friend WithEvents gbxラジオ2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_8 As System.Windows.Forms.RadioButton
    Friend WithEvents gbxラジオ3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_8 As System.Windows.Forms.RadioButton
    Friend WithEvents gbxチェック1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_8 As System.Windows.Forms.CheckBox
    Friend WithEvents gbxチェック2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_8 As System.Windows.Forms.CheckBox
End Class
