' Lets the user pick a disk, shows the device parameters stored on it in combo boxes and check
' boxes, and writes the edited values back. Load sets the logo, applies SetType(0) and fills every
' list through InitControlValue. Shown then runs SelectDisk and, if a disk was chosen and
' ParamAcc.GetParameter succeeds, copies the stored values into the controls. The Setting button
' packs the controls back into a ParamAcc.Parameter and hands it to ParamAcc.SetParameter together
' with SelectedDisk and MaintenanceMode. InitControlValue must run before any SelectedIndex is
' assigned, since the indexes point into the items it adds.
Imports System.Management
Imports LANLALIO.Common

Public Class MainForm

    ''' <summary>
    ''' Only SetType assigns this value; btnSetting_Click passes it on to ParamAcc.SetParameter.
    ''' </summary>
    Private MaintenanceMode As Integer = 0
    ''' <summary>
    ''' Empty means no disk has been chosen; MainForm_Shown then disables the Setting button.
    ''' </summary>
    Private SelectedDisk As String = String.Empty

    '/*********************************************************************************/
    '//! \name	セットタイプ
    '//! \brief	セットタイプ
    '//! \return	なし
    '//! \param	Mode	    I	   モード	
    '/*********************************************************************************/
    Public Sub SetType(ByVal Mode As Integer)
        ' Mode 0 removes the fourth table row (the maintenance group) and shrinks the form by that
        ' row's height; any other mode changes no layout and is only stored.
        Dim Size As Drawing.Size
        If (Mode = 0) Then
            With TableLayoutPanel1.RowStyles(3)
                ' The new size is computed from the row's height before it is zeroed, so these
                ' steps must stay in this order.
                Size = Me.Size
                'Disable
                Size.Height -= .Height
                ' Setting both limits to the same size locks the form so it cannot be resized back
                ' to show the hidden row.
                Me.MaximumSize = Size
                Me.MinimumSize = Size
                Me.Size = Size
                .Height = 0
                grpbMaintenance.Visible = False
            End With
        End If
        MaintenanceMode = Mode
    End Sub
    '/*********************************************************************************/
    '//! \name	コントロールの初期値設定
    '//! \brief	コントロールの初期値設定
    '//! \return	なし
    '//! \param	なし
    '/*********************************************************************************/
    Public Sub InitControlValue()
        ' Fills every list and sets defaults; the indexes chosen here are repeated by
        ' btnFactDef_Click, so both must change together.
        Dim MainText As String
        Dim verStr As String
        Dim verTarget() As String
        Dim verwk As String

        'Version
        '----------------------------------------------------------
        verStr = Application.ProductVersion
        verTarget = verStr.Split(".")
        verwk = " Ver." & verTarget(0) & "." & verTarget(1).PadLeft(2, "0"c)

        MainText = My.Resources.Title & verwk
        Me.Text = MainText
        '----------------------------------------------------------
        Me.lblTitle.Text = My.Resources.Title


        btnSetting.Text = My.Resources.SettingButtom
        btnFactDef.Text = My.Resources.FactoryDefaultButtom

        grpbTime.Text = My.Resources.TimeSetting
        rbtnTimeAuto.Text = My.Resources.TimeSettingAuto
        rbtnTimeManual.Text = My.Resources.TimeSettingManual
        dtpickManual.Value = DateTime.Now
        rbtnTimeAuto.Checked = True
        rbtnTimeManual.Checked = False

        grpbCommSetting.Text = My.Resources.CommSetting
        lblBaudrate.Text = My.Resources.CommSettingBaudrate
        cbBaudrate.Items.Add("600")
        cbBaudrate.Items.Add("1200")
        cbBaudrate.Items.Add("2400")
        cbBaudrate.Items.Add("4800")
        cbBaudrate.Items.Add("9600")
        cbBaudrate.Items.Add("19200")
        ' Index 2 is "2400"; stored parameters use the list index, not the rate itself.
        cbBaudrate.SelectedIndex = 2
        lblLenParity.Text = My.Resources.CommSettingLenParity
        cbLenParity.Items.Add(My.Resources.CommSettingLenParity7E)
        cbLenParity.Items.Add(My.Resources.CommSettingLenParity7O)
        cbLenParity.Items.Add(My.Resources.CommSettingLenParity8N)
        cbLenParity.SelectedIndex = 0

        grpbCommonSetting.Text = My.Resources.DeviceSetting
        lblMode.Text = My.Resources.Mode
        cbMode.Items.Add(My.Resources.ModeNormal)
        cbMode.Items.Add(My.Resources.ModeInterval)
        cbMode.SelectedIndex = 0
        lblIntvTime.Text = My.Resources.IntervalTime
        ' The list order is fixed because ParamAcc converts between these indexes and the stored
        ' interval value.
        cbIntvTime.Items.Add("1")
        cbIntvTime.Items.Add("2")
        cbIntvTime.Items.Add("5")
        cbIntvTime.Items.Add("10")
        cbIntvTime.Items.Add("15")
        cbIntvTime.Items.Add("20")
        cbIntvTime.Items.Add("30")
        cbIntvTime.Items.Add("60")
        cbIntvTime.Items.Add("120")
        cbIntvTime.Items.Add("300")
        cbIntvTime.Items.Add("600")
        cbIntvTime.Items.Add("900")
        cbIntvTime.Items.Add("1200")
        cbIntvTime.Items.Add("1800")
        cbIntvTime.Items.Add("3600")
        cbIntvTime.SelectedIndex = 0
        lblLineData.Text = My.Resources.LineData
        cbLineData.Items.Add("1")
        cbLineData.Items.Add("2")
        cbLineData.Items.Add("3")
        cbLineData.Items.Add("4")
        cbLineData.Items.Add("5")
        cbLineData.Items.Add("6")
        cbLineData.Items.Add("7")
        cbLineData.SelectedIndex = 0
        lblCalendarType.Text = My.Resources.CalendarAddType
        cbCalendarType.Items.Add(My.Resources.CalendarAddTypeDateTime)
        cbCalendarType.Items.Add(My.Resources.CalendarAddTypeNone)
        cbCalendarType.SelectedIndex = 0
        lblDataType.Text = My.Resources.DataTransferType
        cbDataType.Items.Add(My.Resources.DataTransferTypeNumeric)
        cbDataType.Items.Add(My.Resources.DataTransferTypeAll)
        cbDataType.SelectedIndex = 0
        lblDateOrder.Text = My.Resources.DateFormat
        cbDateOrder.Items.Add(My.Resources.DateFormatYMD)
        cbDateOrder.Items.Add(My.Resources.DateFormatMDY)
        cbDateOrder.Items.Add(My.Resources.DateFormatDMY)
        cbDateOrder.SelectedIndex = 0
        chkbBuzzer.Text = My.Resources.Buzzer
        chkbBuzzer.Checked = True

        grpbMaintenance.Text = My.Resources.Maintenance
        chkbOtherCompany.Text = My.Resources.OtherFormatAccept
        chkbOtherCompany.Checked = True
        chkbAllDataTrans.Text = My.Resources.AllDataTransferMode
        chkbAllDataTrans.Checked = True
        lblShipCountry.Text = My.Resources.Shipment
        cbShipCountry.Items.Add(My.Resources.ShipmentJapan)
        cbShipCountry.Items.Add(My.Resources.ShipmentNonJapan)
        cbShipCountry.SelectedIndex = 0

    End Sub

    '/*********************************************************************************/
    '//! \name	コントロールに値を設定する
    '//! \brief	コントロールに値を設定する
    '//! \return	なし
    '//! \param	Prm	    I	  パラメータ情報
    '/*********************************************************************************/
    Private Sub SetControlValue(ByRef Prm As ParamAcc.Parameter)

        ' Stored fields are used directly as list indexes, so ParamAcc.CheckParameter runs first,
        ' before any field is read.
        Dim dt As DateTime

        ParamAcc.CheckParameter(Prm)

        '通信速度
        cbBaudrate.SelectedIndex = Prm.BaudRate
        'ビット/パリティ
        cbLenParity.SelectedIndex = Prm.BitParity
        'LineData Count (1-7)
        cbLineData.SelectedIndex = Prm.LineData
        'ブザー音
        If Prm.Buzzer = 0 Then
            ' The stored flag is inverted: 0 means the box is checked, any other value means
            ' unchecked; the same rule holds for OtherCompany and AllData.
            chkbBuzzer.Checked = True
            'Beep On
        Else
            chkbBuzzer.Checked = False
            'Beep Off
        End If
        'モード
        cbMode.SelectedIndex = Prm.Mode
        'インターバル時間
        cbIntvTime.SelectedIndex = ParamAcc.ConvertIntervalTimeToSelectedIndex(Prm.Interval)
        'カレンダータイプ
        cbCalendarType.SelectedIndex = Prm.DateTime
        'データタイプ
        cbDataType.SelectedIndex = Prm.DataType
        '日付記録順
        cbDateOrder.SelectedIndex = Prm.DateOrder
        '他社対応
        If Prm.OtherCompany = 0 Then
            chkbOtherCompany.Checked = True
            'OTHER ON
        Else
            chkbOtherCompany.Checked = False
            'OTHER OFF
        End If
        '全データ転送
        If Prm.AllData = 0 Then
            chkbAllDataTrans.Checked = True
            'All
        Else
            chkbAllDataTrans.Checked = False
            'Numeric
        End If
        '出荷先
        cbShipCountry.SelectedIndex = Prm.Destination

        Try
            ' The year is stored as an offset from 2000, e.g. 25 gives 2025; if the fields do not
            ' form a valid date (such as month 13), the constructor throws and the current time is
            ' used instead.
            dt = New DateTime(Prm.Year + 2000, Prm.Month, Prm.Day, Prm.Hour, Prm.Min, Prm.Sec)
        Catch ex As Exception
            dt = DateTime.Now
        End Try
        dtpickManual.Value = dt

    End Sub

    '/*********************************************************************************/
    '//! \name	ディスク選択
    '//! \brief	ディスク選択
    '//! \return	なし
    '//! \param	なし
    '/*********************************************************************************/
    Private Sub SelectDisk()
        ' When no disk is listed the dialog is never shown and SelectedDisk is left unchanged;
        ' pressing Cancel also leaves it unchanged.
        Dim dlg As New DiskSelectDlg
        Dim DiskArray As ArrayList = DiskIo.MakeDiskList()

        For Each Disk As String In DiskArray
            dlg.cmbDrive.Items.Add(Disk)
        Next

        If dlg.cmbDrive.Items.Count = 0 Then
            ' no eligible disk exist. Skip the display of DiskSelectDlg.
        Else
            dlg.cmbDrive.SelectedIndex = 0
            dlg.lblDrive.Text = My.Resources.CommonDrive
            dlg.btnOK.Text = My.Resources.CommonOK
            dlg.btnCansel.Text = My.Resources.CommonCancel
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SelectedDisk = dlg.cmbDrive.SelectedItem
            End If
        End If
        ' The dialog is disposed on both paths, whether or not it was shown.
        dlg.Dispose()
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SelectedDisk = String.Empty
        Dim TypeMode As Integer = 0

        ' Logo must be set before the logo box paints, since picbLogo_Paint reads its pixels.
        Logo = My.Resources.AND_logo_Blue
        ' SetType runs before InitControlValue so that the form is resized before the controls get
        ' their values.
        SetType(TypeMode)

        InitControlValue()
        '---------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim Prm As ParamAcc.Parameter

        ' Shown runs after Load, so the title already holds the version text that the disk name is
        ' appended to.
        SelectDisk()

        If SelectedDisk = String.Empty Then
            ' "XXXX.EXE : None"
            Me.Text = Me.Text & " : " & "None"
            ' With no disk chosen there is nowhere to write, so only the Setting button is
            ' disabled; the other controls stay usable.
            btnSetting.Enabled = False
            Exit Sub
        End If

        '---------------------------------------------------------------------------------------------------------------------

        Me.Text = Me.Text & " : " & SelectedDisk

        'パラメータファイルがない(書き込み用ディスクを設定する時だけ使用)場合はデフォルトを設定する
        'ファイルがある場合はローカルテーブルにコピーする
        If ParamAcc.GetParameter(SelectedDisk, Prm) = 0 Then
            ' A status of 0 means the parameters were read; otherwise the controls keep the
            ' defaults from InitControlValue.
            SetControlValue(Prm)
        End If
        '---------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Restores the same defaults that InitControlValue sets, without adding list items again.
    ''' </summary>
    Private Sub btnFactDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactDef.Click
        dtpickManual.Value = DateTime.Now
        rbtnTimeAuto.Checked = True
        rbtnTimeManual.Checked = False

        cbBaudrate.SelectedIndex = 2
        cbLenParity.SelectedIndex = 0
        cbMode.SelectedIndex = 0
        cbIntvTime.SelectedIndex = 0
        cbLineData.SelectedIndex = 0
        cbCalendarType.SelectedIndex = 0
        cbDataType.SelectedIndex = 0
        cbDateOrder.SelectedIndex = 0
        chkbBuzzer.Checked = True
        chkbOtherCompany.Checked = True
        chkbAllDataTrans.Checked = True
        cbShipCountry.SelectedIndex = 0
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click

        Dim Prm As ParamAcc.Parameter
        Dim Status As Integer
        Dim DateWork As DateTime

        ' Each list index is stored as it stands, and checked boxes are stored as 0, matching the
        ' reverse mapping in SetControlValue.
        Prm.BaudRate = cbBaudrate.SelectedIndex
        Prm.BitParity = cbLenParity.SelectedIndex
        ' Nothing on this form edits this field, so it is always written as 0.
        Prm.DecimalPont = 0
        Prm.LineData = cbLineData.SelectedIndex
        If (chkbBuzzer.Checked = True) Then
            Prm.Buzzer = 0
        Else
            Prm.Buzzer = 1
        End If
        Prm.Mode = cbMode.SelectedIndex
        Prm.Interval = ParamAcc.ConvertSelectedIndexToIntervalTime(cbIntvTime.SelectedIndex)
        Prm.DateTime = cbCalendarType.SelectedIndex
        Prm.DataType = cbDataType.SelectedIndex
        Prm.DateOrder = cbDateOrder.SelectedIndex
        If (chkbOtherCompany.Checked = True) Then
            Prm.OtherCompany = 0
        Else
            Prm.OtherCompany = 1
        End If
        If (chkbAllDataTrans.Checked = True) Then
            Prm.AllData = 0
        Else
            Prm.AllData = 1
        End If
        Prm.Destination = cbShipCountry.SelectedIndex

        ' Auto uses the clock at the moment of the click, not the value shown in the date picker.
        If (rbtnTimeAuto.Checked = True) Then
            DateWork = DateTime.Now
        Else
            DateWork = dtpickManual.Value
        End If
        ' Dates before 2000 are stored as year 0; otherwise the offset from 2000 is stored, e.g.
        ' 2024 gives 24.
        If DateWork.Year < 2000 Then
            Prm.Year = 0
        ElseIf Prm.Year > 2099 Then
            Prm.Year = 99
        Else
            Prm.Year = DateWork.Year - 2000
        End If
        Prm.Month = DateWork.Month
        Prm.Day = DateWork.Day
        Prm.Hour = DateWork.Hour
        Prm.Min = DateWork.Minute
        Prm.Sec = DateWork.Second

        ' A status of 0 is reported as complete; any other status gets the failure message.
        Status = ParamAcc.SetParameter(SelectedDisk, Prm, MaintenanceMode)

        If (Status = 0) Then
            MessageBox.Show(My.Resources.MsgComplete, My.Resources.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.MsgFailure, My.Resources.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Assigned in MainForm_Load and read on every paint of the logo box.
    ''' </summary>
    Private Logo As Bitmap = Nothing
    Private Sub picbLogo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picbLogo.Paint
        Dim ia As Drawing.Imaging.ImageAttributes
        ia = New System.Drawing.Imaging.ImageAttributes
        ' The top-left pixel's colour is used as the transparent colour, so every pixel of that
        ' colour is left undrawn.
        ia.SetColorKey(Logo.GetPixel(0, 0), Logo.GetPixel(0, 0))
        ' The image is drawn at its own size from the top-left corner, with no scaling to the box.
        e.Graphics.DrawImage(Logo, New Rectangle(0, 0, Logo.Width, Logo.Height), 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, ia)
        ' A new ImageAttributes is created and disposed on each paint.
        ia.Dispose()
    End Sub
End Class
