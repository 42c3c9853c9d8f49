<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.grpbTime = New System.Windows.Forms.GroupBox
        Me.dtpickManual = New System.Windows.Forms.DateTimePicker
        Me.rbtnTimeManual = New System.Windows.Forms.RadioButton
        Me.rbtnTimeAuto = New System.Windows.Forms.RadioButton
        Me.grpbCommSetting = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblBaudrate = New System.Windows.Forms.Label
        Me.cbLenParity = New System.Windows.Forms.ComboBox
        Me.lblLenParity = New System.Windows.Forms.Label
        Me.cbBaudrate = New System.Windows.Forms.ComboBox
        Me.grpbCommonSetting = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.cbMode = New System.Windows.Forms.ComboBox
        Me.lblMode = New System.Windows.Forms.Label
        Me.lblIntvTime = New System.Windows.Forms.Label
        Me.cbIntvTime = New System.Windows.Forms.ComboBox
        Me.lblLineData = New System.Windows.Forms.Label
        Me.cbLineData = New System.Windows.Forms.ComboBox
        Me.lblCalendarType = New System.Windows.Forms.Label
        Me.cbCalendarType = New System.Windows.Forms.ComboBox
        Me.lblDataType = New System.Windows.Forms.Label
        Me.cbDataType = New System.Windows.Forms.ComboBox
        Me.lblDateOrder = New System.Windows.Forms.Label
        Me.cbDateOrder = New System.Windows.Forms.ComboBox
        Me.chkbBuzzer = New System.Windows.Forms.CheckBox
        Me.grpbMaintenance = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.chkbOtherCompany = New System.Windows.Forms.CheckBox
        Me.cbShipCountry = New System.Windows.Forms.ComboBox
        Me.lblShipCountry = New System.Windows.Forms.Label
        Me.chkbAllDataTrans = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnFactDef = New System.Windows.Forms.Button
        Me.btnSetting = New System.Windows.Forms.Button
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picbLogo = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpbTime.SuspendLayout()
        Me.grpbCommSetting.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grpbCommonSetting.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.grpbMaintenance.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.picbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grpbTime, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpbCommSetting, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpbCommonSetting, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.grpbMaintenance, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 247.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(383, 585)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'grpbTime
        '
        Me.grpbTime.Controls.Add(Me.dtpickManual)
        Me.grpbTime.Controls.Add(Me.rbtnTimeManual)
        Me.grpbTime.Controls.Add(Me.rbtnTimeAuto)
        Me.grpbTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpbTime.Location = New System.Drawing.Point(3, 3)
        Me.grpbTime.Name = "grpbTime"
        Me.grpbTime.Size = New System.Drawing.Size(377, 45)
        Me.grpbTime.TabIndex = 0
        Me.grpbTime.TabStop = False
        Me.grpbTime.Text = "GroupBox1"
        '
        'dtpickManual
        '
        Me.dtpickManual.Checked = False
        Me.dtpickManual.CustomFormat = "yyyy/MM/dd - HH:mm:ss"
        Me.dtpickManual.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpickManual.Location = New System.Drawing.Point(217, 15)
        Me.dtpickManual.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpickManual.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpickManual.Name = "dtpickManual"
        Me.dtpickManual.Size = New System.Drawing.Size(146, 19)
        Me.dtpickManual.TabIndex = 2
        '
        'rbtnTimeManual
        '
        Me.rbtnTimeManual.AutoSize = True
        Me.rbtnTimeManual.Location = New System.Drawing.Point(130, 16)
        Me.rbtnTimeManual.Name = "rbtnTimeManual"
        Me.rbtnTimeManual.Size = New System.Drawing.Size(59, 16)
        Me.rbtnTimeManual.TabIndex = 1
        Me.rbtnTimeManual.TabStop = True
        Me.rbtnTimeManual.Text = "Manual"
        Me.rbtnTimeManual.UseVisualStyleBackColor = True
        '
        'rbtnTimeAuto
        '
        Me.rbtnTimeAuto.AutoSize = True
        Me.rbtnTimeAuto.Location = New System.Drawing.Point(27, 16)
        Me.rbtnTimeAuto.Name = "rbtnTimeAuto"
        Me.rbtnTimeAuto.Size = New System.Drawing.Size(47, 16)
        Me.rbtnTimeAuto.TabIndex = 0
        Me.rbtnTimeAuto.TabStop = True
        Me.rbtnTimeAuto.Text = "Auto"
        Me.rbtnTimeAuto.UseVisualStyleBackColor = True
        '
        'grpbCommSetting
        '
        Me.grpbCommSetting.Controls.Add(Me.TableLayoutPanel3)
        Me.grpbCommSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpbCommSetting.Location = New System.Drawing.Point(3, 54)
        Me.grpbCommSetting.Name = "grpbCommSetting"
        Me.grpbCommSetting.Size = New System.Drawing.Size(377, 91)
        Me.grpbCommSetting.TabIndex = 1
        Me.grpbCommSetting.TabStop = False
        Me.grpbCommSetting.Text = "GroupBox2"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 212.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblBaudrate, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cbLenParity, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblLenParity, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cbBaudrate, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(17, 22)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(346, 57)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'lblBaudrate
        '
        Me.lblBaudrate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBaudrate.AutoSize = True
        Me.lblBaudrate.Location = New System.Drawing.Point(47, 9)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(55, 12)
        Me.lblBaudrate.TabIndex = 1
        Me.lblBaudrate.Text = "BaudRate"
        '
        'cbLenParity
        '
        Me.cbLenParity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbLenParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLenParity.FormattingEnabled = True
        Me.cbLenParity.Location = New System.Drawing.Point(153, 35)
        Me.cbLenParity.Name = "cbLenParity"
        Me.cbLenParity.Size = New System.Drawing.Size(93, 20)
        Me.cbLenParity.TabIndex = 1
        '
        'lblLenParity
        '
        Me.lblLenParity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLenParity.AutoSize = True
        Me.lblLenParity.Location = New System.Drawing.Point(47, 39)
        Me.lblLenParity.Name = "lblLenParity"
        Me.lblLenParity.Size = New System.Drawing.Size(56, 12)
        Me.lblLenParity.TabIndex = 2
        Me.lblLenParity.Text = "Bit/Parity"
        '
        'cbBaudrate
        '
        Me.cbBaudrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBaudrate.FormattingEnabled = True
        Me.cbBaudrate.Location = New System.Drawing.Point(153, 5)
        Me.cbBaudrate.Name = "cbBaudrate"
        Me.cbBaudrate.Size = New System.Drawing.Size(93, 20)
        Me.cbBaudrate.TabIndex = 0
        '
        'grpbCommonSetting
        '
        Me.grpbCommonSetting.Controls.Add(Me.TableLayoutPanel2)
        Me.grpbCommonSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpbCommonSetting.Location = New System.Drawing.Point(3, 151)
        Me.grpbCommonSetting.Name = "grpbCommonSetting"
        Me.grpbCommonSetting.Size = New System.Drawing.Size(377, 241)
        Me.grpbCommonSetting.TabIndex = 2
        Me.grpbCommonSetting.TabStop = False
        Me.grpbCommonSetting.Text = "GroupBox3"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 212.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cbMode, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMode, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIntvTime, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbIntvTime, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLineData, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbLineData, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCalendarType, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cbCalendarType, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDataType, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbDataType, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDateOrder, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.cbDateOrder, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbBuzzer, 0, 6)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(17, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(346, 211)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'cbMode
        '
        Me.cbMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode.FormattingEnabled = True
        Me.cbMode.Location = New System.Drawing.Point(153, 5)
        Me.cbMode.Name = "cbMode"
        Me.cbMode.Size = New System.Drawing.Size(95, 20)
        Me.cbMode.TabIndex = 0
        '
        'lblMode
        '
        Me.lblMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMode.AutoSize = True
        Me.lblMode.Location = New System.Drawing.Point(59, 9)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(32, 12)
        Me.lblMode.TabIndex = 3
        Me.lblMode.Text = "Mode"
        '
        'lblIntvTime
        '
        Me.lblIntvTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblIntvTime.AutoSize = True
        Me.lblIntvTime.Location = New System.Drawing.Point(39, 39)
        Me.lblIntvTime.Name = "lblIntvTime"
        Me.lblIntvTime.Size = New System.Drawing.Size(72, 12)
        Me.lblIntvTime.TabIndex = 2
        Me.lblIntvTime.Text = "Interval Time"
        '
        'cbIntvTime
        '
        Me.cbIntvTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbIntvTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIntvTime.FormattingEnabled = True
        Me.cbIntvTime.Location = New System.Drawing.Point(153, 35)
        Me.cbIntvTime.Name = "cbIntvTime"
        Me.cbIntvTime.Size = New System.Drawing.Size(95, 20)
        Me.cbIntvTime.TabIndex = 1
        '
        'lblLineData
        '
        Me.lblLineData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLineData.AutoSize = True
        Me.lblLineData.Location = New System.Drawing.Point(48, 69)
        Me.lblLineData.Name = "lblLineData"
        Me.lblLineData.Size = New System.Drawing.Size(54, 12)
        Me.lblLineData.TabIndex = 2
        Me.lblLineData.Text = "Line Data"
        '
        'cbLineData
        '
        Me.cbLineData.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbLineData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLineData.FormattingEnabled = True
        Me.cbLineData.Location = New System.Drawing.Point(153, 65)
        Me.cbLineData.Name = "cbLineData"
        Me.cbLineData.Size = New System.Drawing.Size(95, 20)
        Me.cbLineData.TabIndex = 3
        '
        'lblCalendarType
        '
        Me.lblCalendarType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCalendarType.AutoSize = True
        Me.lblCalendarType.Location = New System.Drawing.Point(35, 99)
        Me.lblCalendarType.Name = "lblCalendarType"
        Me.lblCalendarType.Size = New System.Drawing.Size(79, 12)
        Me.lblCalendarType.TabIndex = 4
        Me.lblCalendarType.Text = "Calendar Type"
        '
        'cbCalendarType
        '
        Me.cbCalendarType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbCalendarType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCalendarType.FormattingEnabled = True
        Me.cbCalendarType.Location = New System.Drawing.Point(153, 95)
        Me.cbCalendarType.Name = "cbCalendarType"
        Me.cbCalendarType.Size = New System.Drawing.Size(95, 20)
        Me.cbCalendarType.TabIndex = 4
        '
        'lblDataType
        '
        Me.lblDataType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDataType.AutoSize = True
        Me.lblDataType.Location = New System.Drawing.Point(46, 129)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(58, 12)
        Me.lblDataType.TabIndex = 10
        Me.lblDataType.Text = "Data Type"
        '
        'cbDataType
        '
        Me.cbDataType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDataType.FormattingEnabled = True
        Me.cbDataType.Location = New System.Drawing.Point(153, 125)
        Me.cbDataType.Name = "cbDataType"
        Me.cbDataType.Size = New System.Drawing.Size(95, 20)
        Me.cbDataType.TabIndex = 5
        '
        'lblDateOrder
        '
        Me.lblDateOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDateOrder.AutoSize = True
        Me.lblDateOrder.Location = New System.Drawing.Point(44, 159)
        Me.lblDateOrder.Name = "lblDateOrder"
        Me.lblDateOrder.Size = New System.Drawing.Size(61, 12)
        Me.lblDateOrder.TabIndex = 7
        Me.lblDateOrder.Text = "Date Order"
        '
        'cbDateOrder
        '
        Me.cbDateOrder.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDateOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDateOrder.FormattingEnabled = True
        Me.cbDateOrder.Location = New System.Drawing.Point(153, 155)
        Me.cbDateOrder.Name = "cbDateOrder"
        Me.cbDateOrder.Size = New System.Drawing.Size(95, 20)
        Me.cbDateOrder.TabIndex = 6
        '
        'chkbBuzzer
        '
        Me.chkbBuzzer.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkbBuzzer.AutoSize = True
        Me.chkbBuzzer.Location = New System.Drawing.Point(46, 187)
        Me.chkbBuzzer.Name = "chkbBuzzer"
        Me.chkbBuzzer.Size = New System.Drawing.Size(58, 16)
        Me.chkbBuzzer.TabIndex = 7
        Me.chkbBuzzer.Text = "Buzzer"
        Me.chkbBuzzer.UseVisualStyleBackColor = True
        '
        'grpbMaintenance
        '
        Me.grpbMaintenance.Controls.Add(Me.TableLayoutPanel4)
        Me.grpbMaintenance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpbMaintenance.Location = New System.Drawing.Point(3, 398)
        Me.grpbMaintenance.Name = "grpbMaintenance"
        Me.grpbMaintenance.Size = New System.Drawing.Size(377, 123)
        Me.grpbMaintenance.TabIndex = 3
        Me.grpbMaintenance.TabStop = False
        Me.grpbMaintenance.Text = "GroupBox4"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.chkbOtherCompany, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbShipCountry, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblShipCountry, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.chkbAllDataTrans, 0, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(17, 22)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(346, 94)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'chkbOtherCompany
        '
        Me.chkbOtherCompany.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkbOtherCompany.AutoSize = True
        Me.chkbOtherCompany.Location = New System.Drawing.Point(23, 7)
        Me.chkbOtherCompany.Name = "chkbOtherCompany"
        Me.chkbOtherCompany.Size = New System.Drawing.Size(103, 16)
        Me.chkbOtherCompany.TabIndex = 0
        Me.chkbOtherCompany.Text = "Other Company"
        Me.chkbOtherCompany.UseVisualStyleBackColor = True
        '
        'cbShipCountry
        '
        Me.cbShipCountry.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShipCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShipCountry.FormattingEnabled = True
        Me.cbShipCountry.Location = New System.Drawing.Point(153, 67)
        Me.cbShipCountry.Name = "cbShipCountry"
        Me.cbShipCountry.Size = New System.Drawing.Size(95, 20)
        Me.cbShipCountry.TabIndex = 3
        '
        'lblShipCountry
        '
        Me.lblShipCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblShipCountry.AutoSize = True
        Me.lblShipCountry.Location = New System.Drawing.Point(41, 71)
        Me.lblShipCountry.Name = "lblShipCountry"
        Me.lblShipCountry.Size = New System.Drawing.Size(67, 12)
        Me.lblShipCountry.TabIndex = 10
        Me.lblShipCountry.Text = "ShipCountry"
        '
        'chkbAllDataTrans
        '
        Me.chkbAllDataTrans.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkbAllDataTrans.AutoSize = True
        Me.chkbAllDataTrans.Location = New System.Drawing.Point(25, 37)
        Me.chkbAllDataTrans.Name = "chkbAllDataTrans"
        Me.chkbAllDataTrans.Size = New System.Drawing.Size(99, 16)
        Me.chkbAllDataTrans.TabIndex = 1
        Me.chkbAllDataTrans.Text = "All Data Trans"
        Me.chkbAllDataTrans.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnFactDef)
        Me.Panel1.Controls.Add(Me.btnSetting)
        Me.Panel1.Location = New System.Drawing.Point(3, 527)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(377, 58)
        Me.Panel1.TabIndex = 4
        '
        'btnFactDef
        '
        Me.btnFactDef.Location = New System.Drawing.Point(273, 11)
        Me.btnFactDef.Name = "btnFactDef"
        Me.btnFactDef.Size = New System.Drawing.Size(89, 38)
        Me.btnFactDef.TabIndex = 0
        Me.btnFactDef.Text = "Button2"
        Me.btnFactDef.UseVisualStyleBackColor = True
        '
        'btnSetting
        '
        Me.btnSetting.Location = New System.Drawing.Point(145, 11)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(89, 38)
        Me.btnSetting.TabIndex = 1
        Me.btnSetting.Text = "Button1"
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.93212!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 78.06789!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblTitle, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.picbLogo, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(12, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(383, 33)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(87, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(88, 23)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Label1"
        '
        'picbLogo
        '
        Me.picbLogo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picbLogo.Location = New System.Drawing.Point(7, 4)
        Me.picbLogo.Name = "picbLogo"
        Me.picbLogo.Size = New System.Drawing.Size(70, 25)
        Me.picbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picbLogo.TabIndex = 0
        Me.picbLogo.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(406, 632)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 622)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpbTime.ResumeLayout(False)
        Me.grpbTime.PerformLayout()
        Me.grpbCommSetting.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.grpbCommonSetting.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.grpbMaintenance.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.picbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpbTime As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnTimeManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTimeAuto As System.Windows.Forms.RadioButton
    Friend WithEvents grpbCommSetting As System.Windows.Forms.GroupBox
    Friend WithEvents cbBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents cbLenParity As System.Windows.Forms.ComboBox
    Friend WithEvents lblLenParity As System.Windows.Forms.Label
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents grpbCommonSetting As System.Windows.Forms.GroupBox
    Friend WithEvents dtpickManual As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCalendarType As System.Windows.Forms.Label
    Friend WithEvents cbLineData As System.Windows.Forms.ComboBox
    Friend WithEvents lblLineData As System.Windows.Forms.Label
    Friend WithEvents cbCalendarType As System.Windows.Forms.ComboBox
    Friend WithEvents lblIntvTime As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkbBuzzer As System.Windows.Forms.CheckBox
    Friend WithEvents cbDateOrder As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateOrder As System.Windows.Forms.Label
    Friend WithEvents cbIntvTime As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents cbMode As System.Windows.Forms.ComboBox
    Friend WithEvents grpbMaintenance As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkbOtherCompany As System.Windows.Forms.CheckBox
    Friend WithEvents lblShipCountry As System.Windows.Forms.Label
    Friend WithEvents cbShipCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFactDef As System.Windows.Forms.Button
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents cbDataType As System.Windows.Forms.ComboBox
    Friend WithEvents chkbAllDataTrans As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label

End Class
