Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LANLALIO.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 11
        '''.
        '''</summary>
        Friend ReadOnly Property AllDataTransferMode() As String
            Get
                Return ResourceManager.GetString("AllDataTransferMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AND_logo_Blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AND_logo_Blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Buzzer.
        '''</summary>
        Friend ReadOnly Property Buzzer() As String
            Get
                Return ResourceManager.GetString("Buzzer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Calender Add Type.
        '''</summary>
        Friend ReadOnly Property CalendarAddType() As String
            Get
                Return ResourceManager.GetString("CalendarAddType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Date only.
        '''</summary>
        Friend ReadOnly Property CalendarAddTypeDateOnly() As String
            Get
                Return ResourceManager.GetString("CalendarAddTypeDateOnly", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Date and time.
        '''</summary>
        Friend ReadOnly Property CalendarAddTypeDateTime() As String
            Get
                Return ResourceManager.GetString("CalendarAddTypeDateTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to None.
        '''</summary>
        Friend ReadOnly Property CalendarAddTypeNone() As String
            Get
                Return ResourceManager.GetString("CalendarAddTypeNone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Time only.
        '''</summary>
        Friend ReadOnly Property CalendarAddTypeTimeOnly() As String
            Get
                Return ResourceManager.GetString("CalendarAddTypeTimeOnly", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cancel.
        '''</summary>
        Friend ReadOnly Property CommonCancel() As String
            Get
                Return ResourceManager.GetString("CommonCancel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Disable.
        '''</summary>
        Friend ReadOnly Property CommonDisable() As String
            Get
                Return ResourceManager.GetString("CommonDisable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Drive..
        '''</summary>
        Friend ReadOnly Property CommonDrive() As String
            Get
                Return ResourceManager.GetString("CommonDrive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enable.
        '''</summary>
        Friend ReadOnly Property CommonEnable() As String
            Get
                Return ResourceManager.GetString("CommonEnable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to OFF.
        '''</summary>
        Friend ReadOnly Property CommonOFF() As String
            Get
                Return ResourceManager.GetString("CommonOFF", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to OK.
        '''</summary>
        Friend ReadOnly Property CommonOK() As String
            Get
                Return ResourceManager.GetString("CommonOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ON.
        '''</summary>
        Friend ReadOnly Property CommonON() As String
            Get
                Return ResourceManager.GetString("CommonON", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Communication Setting.
        '''</summary>
        Friend ReadOnly Property CommSetting() As String
            Get
                Return ResourceManager.GetString("CommSetting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Baudrate.
        '''</summary>
        Friend ReadOnly Property CommSettingBaudrate() As String
            Get
                Return ResourceManager.GetString("CommSettingBaudrate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Length - Parity.
        '''</summary>
        Friend ReadOnly Property CommSettingLenParity() As String
            Get
                Return ResourceManager.GetString("CommSettingLenParity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 7 bits, Even.
        '''</summary>
        Friend ReadOnly Property CommSettingLenParity7E() As String
            Get
                Return ResourceManager.GetString("CommSettingLenParity7E", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 7 bits, Odd.
        '''</summary>
        Friend ReadOnly Property CommSettingLenParity7O() As String
            Get
                Return ResourceManager.GetString("CommSettingLenParity7O", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 8 bits, No parity.
        '''</summary>
        Friend ReadOnly Property CommSettingLenParity8N() As String
            Get
                Return ResourceManager.GetString("CommSettingLenParity8N", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Data transfer type.
        '''</summary>
        Friend ReadOnly Property DataTransferType() As String
            Get
                Return ResourceManager.GetString("DataTransferType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to All data.
        '''</summary>
        Friend ReadOnly Property DataTransferTypeAll() As String
            Get
                Return ResourceManager.GetString("DataTransferTypeAll", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Number only.
        '''</summary>
        Friend ReadOnly Property DataTransferTypeNumeric() As String
            Get
                Return ResourceManager.GetString("DataTransferTypeNumeric", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Date Format.
        '''</summary>
        Friend ReadOnly Property DateFormat() As String
            Get
                Return ResourceManager.GetString("DateFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to DD/MM/YY.
        '''</summary>
        Friend ReadOnly Property DateFormatDMY() As String
            Get
                Return ResourceManager.GetString("DateFormatDMY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to MM/DD/YY.
        '''</summary>
        Friend ReadOnly Property DateFormatMDY() As String
            Get
                Return ResourceManager.GetString("DateFormatMDY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to YY/MM/DD.
        '''</summary>
        Friend ReadOnly Property DateFormatYMD() As String
            Get
                Return ResourceManager.GetString("DateFormatYMD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Decimal Point.
        '''</summary>
        Friend ReadOnly Property DecimalPoint() As String
            Get
                Return ResourceManager.GetString("DecimalPoint", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Auto.
        '''</summary>
        Friend ReadOnly Property DecimalPointAuto() As String
            Get
                Return ResourceManager.GetString("DecimalPointAuto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Comma(,).
        '''</summary>
        Friend ReadOnly Property DecimalPointComma() As String
            Get
                Return ResourceManager.GetString("DecimalPointComma", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Dot(.).
        '''</summary>
        Friend ReadOnly Property DecimalPointDot() As String
            Get
                Return ResourceManager.GetString("DecimalPointDot", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device Setting.
        '''</summary>
        Friend ReadOnly Property DeviceSetting() As String
            Get
                Return ResourceManager.GetString("DeviceSetting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factory Default.
        '''</summary>
        Friend ReadOnly Property FactoryDefaultButtom() As String
            Get
                Return ResourceManager.GetString("FactoryDefaultButtom", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Format.
        '''</summary>
        Friend ReadOnly Property FormatButton() As String
            Get
                Return ResourceManager.GetString("FormatButton", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Interval.
        '''</summary>
        Friend ReadOnly Property IntervalTime() As String
            Get
                Return ResourceManager.GetString("IntervalTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Line data.
        '''</summary>
        Friend ReadOnly Property LineData() As String
            Get
                Return ResourceManager.GetString("LineData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Maintenance.
        '''</summary>
        Friend ReadOnly Property Maintenance() As String
            Get
                Return ResourceManager.GetString("Maintenance", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mode.
        '''</summary>
        Friend ReadOnly Property Mode() As String
            Get
                Return ResourceManager.GetString("Mode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Interval.
        '''</summary>
        Friend ReadOnly Property ModeInterval() As String
            Get
                Return ResourceManager.GetString("ModeInterval", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Normal.
        '''</summary>
        Friend ReadOnly Property ModeNormal() As String
            Get
                Return ResourceManager.GetString("ModeNormal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reset complete.
        '''</summary>
        Friend ReadOnly Property MsgComplete() As String
            Get
                Return ResourceManager.GetString("MsgComplete", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to failure.
        '''</summary>
        Friend ReadOnly Property MsgFailure() As String
            Get
                Return ResourceManager.GetString("MsgFailure", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No device.
        '''</summary>
        Friend ReadOnly Property MsgNoDevice() As String
            Get
                Return ResourceManager.GetString("MsgNoDevice", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Other (arrow)..
        '''</summary>
        Friend ReadOnly Property OtherFormatAccept() As String
            Get
                Return ResourceManager.GetString("OtherFormatAccept", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Recoding Mode.
        '''</summary>
        Friend ReadOnly Property RecordingMode() As String
            Get
                Return ResourceManager.GetString("RecordingMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Endless.
        '''</summary>
        Friend ReadOnly Property RecordingModeEndless() As String
            Get
                Return ResourceManager.GetString("RecordingModeEndless", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to One Time.
        '''</summary>
        Friend ReadOnly Property RecordingModeOnetime() As String
            Get
                Return ResourceManager.GetString("RecordingModeOnetime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Setting.
        '''</summary>
        Friend ReadOnly Property SettingButtom() As String
            Get
                Return ResourceManager.GetString("SettingButtom", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to shipment.
        '''</summary>
        Friend ReadOnly Property Shipment() As String
            Get
                Return ResourceManager.GetString("Shipment", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Japan.
        '''</summary>
        Friend ReadOnly Property ShipmentJapan() As String
            Get
                Return ResourceManager.GetString("ShipmentJapan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Non Japan.
        '''</summary>
        Friend ReadOnly Property ShipmentNonJapan() As String
            Get
                Return ResourceManager.GetString("ShipmentNonJapan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Time Setting.
        '''</summary>
        Friend ReadOnly Property TimeSetting() As String
            Get
                Return ResourceManager.GetString("TimeSetting", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Auto.
        '''</summary>
        Friend ReadOnly Property TimeSettingAuto() As String
            Get
                Return ResourceManager.GetString("TimeSettingAuto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Manual.
        '''</summary>
        Friend ReadOnly Property TimeSettingManual() As String
            Get
                Return ResourceManager.GetString("TimeSettingManual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the application title.
        '''</summary>
        Friend ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
