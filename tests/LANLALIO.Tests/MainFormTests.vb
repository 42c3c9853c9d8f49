Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit

Public Class MainFormTests

    ''' <summary>Creates and shows the main window as My.Application does, so that its Load and
    ''' Shown handlers run.</summary>
    Private Shared Function ShowMainForm() As MainForm
        ' Show alone does not raise Shown until window messages are processed; DoEvents pumps the
        ' queue so that both Load and Shown have run before the test reads the controls.
        Dim form As New MainForm()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub AssertStartValues(ByVal form As MainForm)
        Assert.True(form.rbtnTimeAuto.Checked)
        Assert.False(form.rbtnTimeManual.Checked)
        ' Only the date part is compared, so the picker must start on today's date whatever its
        ' time of day.
        Assert.Equal(DateTime.Now.Date, form.dtpickManual.Value.Date)
        Assert.Equal({"600", "1200", "2400", "4800", "9600", "19200"}, form.cbBaudrate.Items.Cast(Of String)())
        ' 2400 is the third of the six rates, so the start selection is index 2.
        Assert.Equal("2400", form.cbBaudrate.Text)
        Assert.Equal(3, form.cbLenParity.Items.Count)
        Assert.Equal(Global.LANLALIO.My.Resources.CommSettingLenParity7E, form.cbLenParity.Text)
        Assert.Equal(Global.LANLALIO.My.Resources.ModeNormal, form.cbMode.Text)
        Assert.Equal(15, form.cbIntvTime.Items.Count)
        Assert.Equal("1", form.cbIntvTime.Text)
        Assert.Equal(7, form.cbLineData.Items.Count)
        Assert.Equal("1", form.cbLineData.Text)
        Assert.Equal(Global.LANLALIO.My.Resources.CalendarAddTypeDateTime, form.cbCalendarType.Text)
        Assert.Equal(Global.LANLALIO.My.Resources.DataTransferTypeNumeric, form.cbDataType.Text)
        Assert.Equal(3, form.cbDateOrder.Items.Count)
        Assert.Equal(Global.LANLALIO.My.Resources.DateFormatYMD, form.cbDateOrder.Text)
        Assert.True(form.chkbBuzzer.Checked)
        Assert.True(form.chkbOtherCompany.Checked)
        Assert.True(form.chkbAllDataTrans.Checked)
        Assert.Equal(Global.LANLALIO.My.Resources.ShipmentJapan, form.cbShipCountry.Text)
    End Sub

    <Fact>
    Public Sub StartShowsTitleVersionNoDriveAndStartSelections()
        Using form = ShowMainForm()
            Dim title As String = Global.LANLALIO.My.Resources.Title
            ' The caption must be the title, " Ver.", digits, a dot and exactly two digits, then "
            ' : None" while no drive has been chosen.
            Assert.Matches("^" & Regex.Escape(title) & " Ver\.\d+\.\d\d : None$", form.Text)
            Assert.Equal(title, form.lblTitle.Text)
            Assert.Equal(Global.LANLALIO.My.Resources.SettingButtom, form.btnSetting.Text)
            AssertStartValues(form)
            Assert.False(form.btnSetting.Enabled)
            Assert.False(form.grpbMaintenance.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub FactoryDefaultPutsEveryControlBack()
        Using form = ShowMainForm()
            form.rbtnTimeManual.Checked = True
            form.dtpickManual.Value = New DateTime(2001, 2, 3)
            ' Every list is moved to its last entry, and the time mode, date and check boxes are
            ' changed, so the factory-default click has to reset all of them.
            For Each list In {form.cbBaudrate, form.cbLenParity, form.cbMode, form.cbIntvTime, form.cbLineData,
                              form.cbCalendarType, form.cbDataType, form.cbDateOrder, form.cbShipCountry}
                list.SelectedIndex = list.Items.Count - 1
            Next
            form.chkbBuzzer.Checked = False
            form.chkbOtherCompany.Checked = False
            form.chkbAllDataTrans.Checked = False

            ' PerformClick raises the button's Click event the same way a user's click does.
            form.btnFactDef.PerformClick()

            AssertStartValues(form)
        End Using
    End Sub

    <Fact>
    Public Sub DriveDialogButtonsSetTheResultAndClose()
        For Each choice In {DialogResult.OK, DialogResult.Cancel}
            ' The dialog is shown modeless so the test keeps control after the click; each button
            ' must both set DialogResult and hide the window.
            Using dlg As New DiskSelectDlg()
                dlg.Show()
                If choice = DialogResult.OK Then dlg.btnOK.PerformClick() Else dlg.btnCansel.PerformClick()
                Assert.Equal(choice, dlg.DialogResult)
                Assert.False(dlg.Visible)
            End Using
        Next
    End Sub

End Class
