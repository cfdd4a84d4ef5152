' Drives a USB light and strobe through the NetUsbLight wrapper: it loads a native library,
' registers callbacks, starts the device, and then keeps its panels, sliders and labels in step
' with what the device reports. _StartStrobo must run first, because it resets the UI, loads the
' library, registers the callbacks, and runs init and start before any setting can reach the
' device. Device callbacks write the shared NetUsbLight_Device record, and _CheckMicLed and
' _CheckStatus turn that record into panel visibility, OK flags and events for the host form.
' Slider and radio edits reach the device only through _StartStroboSetting, which stays silent
' while _initValues is True.
Imports System.Reflection


''' <summary>
''' All device state lives in usbLight.NetUsbLight_Device: the callbacks write it, and the UI
''' methods read it to decide what to show and where to send commands.
''' </summary>
Public Class UcoStrobo
    ''' <summary>
    ''' btnLoad_Click replaces this with a fresh instance, so this first instance only receives
    ''' calls made before that, such as the resets in _SetDefault("VorDLLStart").
    ''' </summary>
    Dim usbLight As New NetUsbLight
    ''' <summary>
    ''' Each registered callback delegate is kept in a field so it stays referenced for the life of
    ''' the control while the library may still call it; a delegate held only in a local variable
    ''' could be collected by the garbage collector.
    ''' </summary>
    Private clbckDevAddedPtr As NetUsbLight.func_USBLightDLL_DeviceCallback
    Private clbckDevRemovedPtr As NetUsbLight.func_USBLightDLL_DeviceCallback
    Private clbckDevCheckFrequencyPtr As NetUsbLight.func_USBLightDLL_Callback
    Private clbckDeviceUidChangedPtr As NetUsbLight.func_USBLightDLL_Callback
    Private clbckUpdatCallback As NetUsbLight.func_USBLightDLL_UpdateCallback

    ''' <summary>
    ''' Raised at the end of every _CheckStatus run with the light and strobe OK flags and the
    ''' current device serial.
    ''' </summary>
    Public Event _USBLIGHTDeviceChange(ByVal islightOK As Boolean, ByVal isstrobook As Boolean, ByVal DevSernr As String)
    ''' <summary>
    ''' Raised from deviceCheckFrequency with the text being shown (measured frequency, SLEEP or the
    ''' manual setting) and the sleep flag 0 or 1.
    ''' </summary>
    Public Event _USBLIGHTFrequenzChange(ByVal _Value As String, ByVal _Sleep As Integer)
    Public Event _USBLIGHTUpdateInfo(ByVal _Value As String)
    ''' <summary>
    ''' While True, _StartStroboSetting sends nothing, so the ValueChanged and CheckedChanged events
    ''' fired by programmatic setup do not push half-built settings to the device.
    ''' </summary>
    Dim _initValues As Boolean = False
    ''' <summary>
    ''' Only btnConfig_MouseDown changes this, and putDebug writes nothing while it is False.
    ''' </summary>
    Dim isdebugmode As Boolean = False
    Dim _myIsLightBtnOn As Boolean
    ''' <summary>
    ''' _CheckStatus and _SchalteStrobo read this to decide whether a detected strobe gets its
    ''' panels shown; the host sets it through _IsStroboBtnOn.
    ''' </summary>
    Dim _myIsStroboBtnOn As Boolean

    Public Property _IsLightBtnOn() As Boolean
        Get
            Return _myIsLightBtnOn
        End Get
        Set(ByVal mbl As Boolean)
            _myIsLightBtnOn = mbl
        End Set
    End Property

    Public Property _IsStroboBtnOn() As Boolean
        Get
            Return _myIsStroboBtnOn
        End Get
        Set(ByVal mbl As Boolean)
            _myIsStroboBtnOn = mbl
        End Set
    End Property

    ''' <summary>
    ''' Changing TrackBar1.Value raises TrackBar1_ValueChanged, which refreshes the label and pushes
    ''' the new freeze position or slow-motion value to the device.
    ''' </summary>
    Public Sub UcoStrobo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Stroboskopeinstellung: mit L und R kann man TrackBar1 (freeze/slomo) steuern
        Select Case (e.KeyCode)
            ' TrackBar.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so the
            ' new value is held within that range.
            Case Keys.L
                TrackBar1.Value = Math.Max(TrackBar1.Minimum, TrackBar1.Value - TrackBar1.SmallChange)
            Case Keys.R
                TrackBar1.Value = Math.Min(TrackBar1.Maximum, TrackBar1.Value + TrackBar1.SmallChange)
        End Select
    End Sub

    ''' <summary>
    ''' Only settings and texts are prepared on load; the device is started when the host calls
    ''' _StartStrobo.
    ''' </summary>
    Private Sub UcoStrobo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _SettingsLadenFallsLeer()
        _Sprache_setzen()
    End Sub

    ''' <summary>
    ''' Each step relies on the one before it: the callbacks are registered on the library that
    ''' btnLoad_Click loads, init and start run only after the callbacks are in place, and
    ''' "NachDLLStart" then applies the stored configuration to the sliders and radios.
    ''' </summary>
    Public Sub _StartStrobo()
        _SetDefault("VorDLLStart")
        Me.btnLoad_Click()
        Me.btnRegisterDevCallback_Click()

        Me.btnStart_Click()
        _SetDefault("NachDLLStart")

    End Sub

    ''' <summary>
    ''' Only closes the library; the stored delegates and the device record keep their values.
    ''' </summary>
    Public Sub _StopStrobo()
        If IsNothing(usbLight) Then

        Else
            usbLight.closeDll()


        End If
    End Sub

    Public Sub _StartUpdateStrobo()
        usbLight.StartUpdate()
    End Sub

    Public Sub _Sprache_setzen()
        ' On Error Resume Next makes a failing text lookup skip only its own line, so the
        ' remaining labels and tooltips are still set.
        On Error Resume Next
        '------- Strobo -------------

        Sprache_lesen("Strobo_lblAuto")
        lblAuto.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Strobo_lblMan")
        lblMan.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Strobo_TrkLight")
        ToolTip1.SetToolTip(trkLED, _BELLATIA_Sprache.Tooltip)
        Sprache_lesen("Strobo_TrkDuty")
        ToolTip1.SetToolTip(Trkduty, _BELLATIA_Sprache.Tooltip)

    End Sub

    Public Sub _SetDefault(ByVal Art As String)
        ' Mutes _StartStroboSetting for the whole reset, including the handlers fired when Checked
        ' and Value are set below.
        _initValues = True

        Select Case Art
            ' Before the library starts, both "not present" pictures are shown, the frequency
            ' labels and the device record are cleared, and the control collapses to its 37-pixel
            ' header height.
            Case "VorDLLStart"
                PictNoLED.Visible = True
                PictNoStrobo.Visible = True
                lbldetectedFrequency.Text = ""
                lbldetectedFrequencyInfo.Text = "" 'NEU
                usbLight.NetUsbLight_Device.DevSerNumber = "" 'NEU 
                usbLight.NetUsbLight_Device.isLightOK = False
                usbLight.NetUsbLight_Device.isStroboOK = False
                Me.Height = 37

            Case "NachDLLStart"
                lblLED.Text = ""
                ' trkLED is set to 0 within a 0–100 range, and lblLED mirrors that as "0%".
                trkLED.Minimum = 0
                trkLED.Maximum = 100
                trkLED.Value = 0
                lblLED.Text = CStr(0) & "%"

                ' Setting Checked raises the radio's CheckedChanged handler, which configures the
                ' matching panel and track bar; a stored value of 1 selects automatic mode and
                ' anything else selects manual mode.
                If _Strobo.Strobo_KonfigAutoMan = 1 Then
                    radAuto.Checked = True
                    PnlStroboMan.Visible = False
                Else
                    radManual.Checked = True
                End If
                ' A Modus of "1" selects freeze and any other value selects slow motion;
                ' radFreeze_CheckedChanged or radSlomo_CheckedChanged then sets TrackBar1's range
                ' and starting value.
                If _Strobo.Strobo_KonfigModus = "1" Then

                    radFreeze.Checked = True
                Else
                    radSlomo.Checked = True
                End If

                ' The stored value must lie within Trkduty's Minimum..Maximum, or the assignment
                ' throws.
                Trkduty.Value = _Strobo.Strobo_KonfigSchaerfe

        End Select
        _initValues = False
    End Sub

    Private Sub putDebug(ByVal text As String)
        If Not Me.isdebugmode Then Return

        ' Text keeps accumulating until Button1_Click clears it.
        Me.txtDebug.Text += text
    End Sub

    ''' <summary>
    ''' Creates a fresh NetUsbLight, loads the native library from the stroboLightDLL folder under
    ''' the startup path, and binds its functions; failures are only logged, so the later steps of
    ''' _StartStrobo still run.
    ''' </summary>
    Private Sub btnLoad_Click()

        putDebug("--- START ---" & vbNewLine)

        ' assemblyFolder is only written to the debug log.
        Dim assemblyFolder As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase)
        putDebug("App-Pfad: " + assemblyFolder + vbNewLine)

        usbLight = New NetUsbLight


        Dim res As NetUsbLight.RETURN_TYPE_ENUM
        putDebug("lade DLL..." + vbNewLine)

        '21.07.2014 Strobo DLL im Autostart mit VB-App
        res = usbLight.loadDll(Application.StartupPath + "\stroboLightDLL\stroboLightDLL02.dll")

        putDebug("lade DLL..." + Application.StartupPath + "\stroboLightDLL02.dll" + vbNewLine)
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("lade DLL...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("lade DLL...[   ok   ]" + vbNewLine)
        End If

        putDebug("Funktionen initialisieren..." + vbNewLine)
        res = usbLight.loadFunctions()

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Funktionen initialisieren...[   ok   ]" + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Registers five callbacks: device added, device removed, frequency check, UID changed and
    ''' update info. Each result is only logged, so one failed registration leaves that event silent
    ''' without stopping the rest.
    ''' </summary>
    Private Sub btnRegisterDevCallback_Click()

        putDebug("Added Callback registrieren..." + vbNewLine)
        Me.clbckDevAddedPtr = AddressOf deviceAdded
        Dim res As NetUsbLight.RETURN_TYPE_ENUM = _
            usbLight.registerDeviceCallback(NetUsbLight.DEVICE_CALLBACK_DEVICE_TYPE_ENUM.USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__DEVICE_ADDED, Me.clbckDevAddedPtr)

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Added Callback registrieren...[   ok   ]" + vbNewLine)
        End If

        putDebug("Detached Callback registrieren..." + vbNewLine)
        Me.clbckDevRemovedPtr = AddressOf deviceRemoved
        res = usbLight.registerDeviceCallback(NetUsbLight.DEVICE_CALLBACK_DEVICE_TYPE_ENUM.USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__DEVICE_REMOVED, clbckDevRemovedPtr)

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Added Callback registrieren...[   ok   ]" + vbNewLine)
        End If

        putDebug("Callback registrieren... clbckDevCheckFrequencyPtr" + vbNewLine)
        Me.clbckDevCheckFrequencyPtr = AddressOf deviceCheckFrequency
        res = usbLight.registerCallback(NetUsbLight.DEVICE_CALLBACK_TYPE_ENUM.USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__CHECK_FREQUENCY, clbckDevCheckFrequencyPtr)

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Added Callback registrieren...[   ok   ]" + vbNewLine)
        End If

        putDebug("Callback registrieren... clbckDeviceUidChanged" + vbNewLine)
        Me.clbckDeviceUidChangedPtr = AddressOf deviceuidChanged
        res = usbLight.registerCallback(NetUsbLight.DEVICE_CALLBACK_TYPE_ENUM.USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__UID_CHANGED, clbckDeviceUidChangedPtr)

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Added Callback registrieren...[   ok   ]" + vbNewLine)
        End If

        putDebug("Callback registrieren... clbckUpdate Callback" + vbNewLine)
        Me.clbckUpdatCallback = AddressOf Update_Callback
        res = usbLight.registerUpdateCallback(NetUsbLight.CALLBACK_UPDATE_TYPE_ENUM.USB_LIGHT_DLL_01_CALLBACK_UPDATE_TYPE__UPDATE_INFO, clbckUpdatCallback)

        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("Funktionen initialisieren...[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("Added Callback registrieren...[   ok   ]" + vbNewLine)
        End If

    End Sub

    ''' <summary>
    ''' init runs before start, and both results are only logged.
    ''' </summary>
    Private Sub btnStart_Click()

        putDebug("DllInit()...")
        Dim res As NetUsbLight.RETURN_TYPE_ENUM = usbLight.init()
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ]" + vbNewLine)
        End If

        putDebug("DllStart()...")
        res = usbLight.start()
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ]" + vbNewLine)
        End If

    End Sub

    ''' <summary>
    ''' Stores the new serial and status first, then reapplies the defaults and decodes the
    ''' peripherals, so that _CheckStatus sees the new serial and UIDs when it recomputes the OK
    ''' flags.
    ''' </summary>
    Private Sub deviceAdded(ByVal serialNmb As String, ByVal res As UInteger, ByRef periInfo As NetUsbLight.devicePeriInfoStruct, ByVal devinfo As NetUsbLight.DEVICE_INFO_ENUM)
        putDebug(vbNewLine + "!--- Device Added [ " + serialNmb + " | " + usbLight.parseDeviceInfo(devinfo) + "] ---!" + vbNewLine)
        usbLight.NetUsbLight_Device.DevSerNumber = ""
        usbLight.NetUsbLight_Device.DevSerNumber = serialNmb
        usbLight.NetUsbLight_Device.DevStatus = usbLight.parseDeviceInfo(devinfo)
        _SetDefault("NachDLLStart")
        Me._CheckMicLed(periInfo)
        Me._CheckStatus()
    End Sub

    ''' <summary>
    ''' The empty serial makes _CheckStatus hide the panels and clear both OK flags, whatever
    ''' periInfo reports.
    ''' </summary>
    Private Sub deviceRemoved(ByVal serialNmb As String, ByVal res As UInteger, ByRef periInfo As NetUsbLight.devicePeriInfoStruct, ByVal devInfo As NetUsbLight.DEVICE_INFO_ENUM)
        putDebug(vbNewLine + "!--- Device Removed [ " + serialNmb + " | " + usbLight.parseDeviceInfo(devInfo) + " ] ---!" + vbNewLine)
        usbLight.NetUsbLight_Device.DevSerNumber = ""
        usbLight.NetUsbLight_Device.DevStatus = "NO DEVICE"
        Me._CheckMicLed(periInfo)
        Me._CheckStatus()

    End Sub

    ''' <summary>
    ''' In automatic mode the shown text is detectedFrequency / 100 with one decimal, so 2500 gives
    ''' "25.0 Hz"; manual mode always shows the manual setting from lblTrackbar2.
    ''' </summary>
    Private Sub deviceCheckFrequency(ByVal serialNmb As String, ByRef periInfo As NetUsbLight.devicePeriInfoStruct, ByRef devInfo As NetUsbLight.DETECT_INFO_STRUCT)
        ' In sleep mode the record stores frequency 0 and sleep 1; otherwise it stores the
        ' reported frequency and sleep 0.
        If devInfo.sleepMode = 1 Then
            If radManual.Checked Then
                lbldetectedFrequency.Text = lblTrackbar2.Text
            Else
                lbldetectedFrequency.Text = "SLEEP"
            End If


            usbLight.NetUsbLight_Device.detectedFrequency = 0
            usbLight.NetUsbLight_Device.sleep = 1

        Else
            If radManual.Checked Then
                lbldetectedFrequency.Text = lblTrackbar2.Text
            Else
                lbldetectedFrequency.Text = Format(devInfo.detectedFrequency / 100, "0.0").ToString + " Hz"
            End If


            usbLight.NetUsbLight_Device.detectedFrequency = devInfo.detectedFrequency
            usbLight.NetUsbLight_Device.sleep = 0

        End If
        ' The event carries the measured text in automatic mode and the manual setting in manual
        ' mode, and the info label shows "f0" or "fset" to mark which one it is.
        If radAuto.Checked Then
            lbldetectedFrequencyInfo.Text = "f0"
            RaiseEvent _USBLIGHTFrequenzChange(lbldetectedFrequency.Text, usbLight.NetUsbLight_Device.sleep)
        End If
        If radManual.Checked Then
            lbldetectedFrequencyInfo.Text = "fset"
            RaiseEvent _USBLIGHTFrequenzChange(lblTrackbar2.Text, usbLight.NetUsbLight_Device.sleep)

        End If
    End Sub

    ''' <summary>
    ''' After the refresh, the defaults are reapplied only when both a nonzero microphone UID and
    ''' the LED are present.
    ''' </summary>
    Private Sub deviceuidChanged(ByVal serialNmb As String, ByRef periInfo As NetUsbLight.devicePeriInfoStruct, ByRef devInfo As NetUsbLight.DETECT_INFO_STRUCT)
        putDebug("--- micUid : " + periInfo.micUid.ToString + vbNewLine + "--- ledUid : " + periInfo.ledUid.ToString)
        Me._CheckMicLed(periInfo)
        Me._CheckStatus()
        If usbLight.NetUsbLight_Device.micUID <> 0 And usbLight.NetUsbLight_Device.LEDUID = True Then

            _SetDefault("NachDLLStart")
        End If


    End Sub

    ''' <summary>
    ''' The update info is parsed once for the log and once more for the event.
    ''' </summary>
    Private Sub Update_Callback(ByVal serialNmb As String, ByVal Updateinfo As NetUsbLight.UPDATE_INFO_ENUM)
        putDebug("--- UpdateInfo : " + usbLight.parseUpdateInfo(Updateinfo) + vbNewLine)
        RaiseEvent _USBLIGHTUpdateInfo(usbLight.parseUpdateInfo(Updateinfo))

    End Sub

    ''' <summary>
    ''' Only toggles the panel's visibility; the LED current is set separately through trkLED.
    ''' </summary>
    Private Sub _SchalteLicht(ByVal _State As Boolean)
        PnlLight.Visible = _State

    End Sub

    ''' <summary>
    ''' When the microphone UID, serial, LED and strobe button all hold, only the panel for the
    ''' current mode follows _State; otherwise both mode panels follow it. The frequency labels are
    ''' cleared on every call.
    ''' </summary>
    Private Sub _SchalteStrobo(ByVal _State As Boolean)
        '******************************
        '22.7.14 Wenn Camera neu mit Stroboskop verbunden ist, dann soll zunächst immer die Freezefunktion aktiv sein
        If usbLight.NetUsbLight_Device.micUID <> 0 _
        And usbLight.NetUsbLight_Device.DevSerNumber <> "" _
        And usbLight.NetUsbLight_Device.LEDUID = True _
        And _myIsStroboBtnOn = True _
        Then
            If radAuto.Checked Then
                PnlStroboMan.Visible = False
                PnlStroboAuto.Visible = _State
                ' Re-running the TrackBar1 handler refreshes its label and, unless the value
                ' equals the last one handled, pushes the current settings again.
                If _State Then TrackBar1_ValueChanged(Nothing, Nothing)
            Else
                PnlStroboAuto.Visible = False
                PnlStroboMan.Visible = _State
            End If
        Else
            PnlStroboMan.Visible = _State
            PnlStroboAuto.Visible = _State

            lbldetectedFrequency.Text = "" 'neu
            lbldetectedFrequencyInfo.Text = "" 'neu
        End If
        '******************************
        lbldetectedFrequency.Text = ""
        lbldetectedFrequencyInfo.Text = ""

        PnlAutoMan.Visible = _State
        pnlDuty.Visible = _State

    End Sub

    ''' <summary>
    ''' A missing serial clears both flags. Otherwise a nonzero micUID sets the strobe as OK and a
    ''' True LEDUID sets the light as OK, but a missing LED clears both flags. Example: micUID 2
    ''' with LEDUID False ends with both flags False.
    ''' </summary>
    Private Sub _CheckStatus()

        If usbLight.NetUsbLight_Device.DevSerNumber = "" Then
            PictNoLED.Visible = True
            PictNoStrobo.Visible = True

            _SchalteLicht(False)
            _SchalteStrobo(False)
            btn_Strobosave.Visible = False

            usbLight.NetUsbLight_Device.isLightOK = False
            usbLight.NetUsbLight_Device.isStroboOK = False

        Else
            If usbLight.NetUsbLight_Device.micUID <> 0 Then
                PictNoStrobo.Visible = False
                If _myIsStroboBtnOn Then

                    _SchalteStrobo(True)
                Else
                    _SchalteStrobo(False)
                End If


                btn_Strobosave.Visible = False

                usbLight.NetUsbLight_Device.isStroboOK = True

            Else
                PictNoStrobo.Visible = True
                _SchalteStrobo(False)
                btn_Strobosave.Visible = False

                usbLight.NetUsbLight_Device.isStroboOK = False
            End If

            If usbLight.NetUsbLight_Device.LEDUID = True Then
                PictNoLED.Visible = False
                _SchalteLicht(True)
                ' Setting trkLED to 0 raises trkLED_ValueChanged, which sends a current of 0
                ' unless 0 was the last value it handled.
                trkLED.Value = 0

                usbLight.NetUsbLight_Device.isLightOK = True

            Else
                PictNoLED.Visible = True
                PictNoStrobo.Visible = True

                _SchalteLicht(False)
                _SchalteStrobo(False)
                btn_Strobosave.Visible = False

                usbLight.NetUsbLight_Device.isLightOK = False
                usbLight.NetUsbLight_Device.isStroboOK = False

            End If
        End If


        If usbLight.NetUsbLight_Device.isLightOK = True Then
            trkLED.Value = 0

        End If
        If usbLight.NetUsbLight_Device.isStroboOK = True Then

        End If

        RaiseEvent _USBLIGHTDeviceChange(usbLight.NetUsbLight_Device.isLightOK, usbLight.NetUsbLight_Device.isStroboOK, usbLight.NetUsbLight_Device.DevSerNumber)
    End Sub

    ''' <summary>
    ''' micUID keeps only parse results 1, 2 or 3, and any other result is stored as 0, which the
    ''' rest of the control treats as no strobe. An exception leaves both fields at their previous
    ''' values.
    ''' </summary>
    Private Sub _CheckMicLed(ByRef periInfo As NetUsbLight.devicePeriInfoStruct)
        Try
            Select Case usbLight.parseUIDMIC(periInfo.micUid)
                Case 1
                    usbLight.NetUsbLight_Device.micUID = 1
                Case 2
                    usbLight.NetUsbLight_Device.micUID = 2
                Case 3
                    usbLight.NetUsbLight_Device.micUID = 3
                Case Else
                    usbLight.NetUsbLight_Device.micUID = 0
            End Select
            Dim tmp As Boolean =
                    usbLight.parseUIDLED(periInfo.ledUid)
            If tmp = False Then
                usbLight.NetUsbLight_Device.LEDUID = False
            ElseIf tmp = True Then
                usbLight.NetUsbLight_Device.LEDUID = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tag holds the last value handled, so repeated events for the same value skip the device
    ''' call.
    ''' </summary>
    Private Sub trkLED_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkLED.ValueChanged

        If trkLED.Tag = trkLED.Value Then Exit Sub
        setLedCurrent(trkLED.Value)
        lblLED.Text = trkLED.Value & "%"
        trkLED.Tag = trkLED.Value

    End Sub

    ''' <summary>
    ''' The change goes through trkLED_ValueChanged, so the value also reaches the device; it must
    ''' lie within trkLED's range, which is 0–100 after "NachDLLStart".
    ''' </summary>
    Public Sub _SetLightValue(ByVal _Value As Integer)
        trkLED.Value = _Value
    End Sub

    Public Sub _SetLightOnOff(ByVal onOff As Boolean)
        _SchalteLicht(onOff)
    End Sub

    ''' <summary>
    ''' With _StartStrobo True, the panels are shown, the strobe function is switched on and the
    ''' current settings are pushed. With False, only the function is switched off and the panels
    ''' stay as they are.
    ''' </summary>
    Public Sub _SetStroboValue(ByVal _StartStrobo As Boolean, ByVal LightValue As Integer)
        trkLED.Value = LightValue
        If _StartStrobo Then
            _SchalteStrobo(True)
            SchalteStrobo(_StartStrobo)
            Me._StartStroboSetting(Nothing, Nothing)
        Else
            SchalteStrobo(_StartStrobo)
        End If

    End Sub

    Private Sub setLedCurrent(ByVal Value As UInteger)
        putDebug("Dll-setLedCurrent..." + Value.ToString)
        Dim res As NetUsbLight.RETURN_TYPE_ENUM = usbLight.setLedCurrent(usbLight.NetUsbLight_Device.DevSerNumber, Value)
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ] [ Results: " + Value.ToString + " ]" + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Every path that sends strobe settings passes this gate, so nothing is sent without a
    ''' detected strobe or while _initValues is True.
    ''' </summary>
    Private Sub _StartStroboSetting(ByVal sender As Object, ByVal e As Object)
        If usbLight.NetUsbLight_Device.isStroboOK And _initValues = False Then
            btn_Strobosave_Click(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Only the checked side acts here; when the radio is unchecked, radManual_CheckedChanged
    ''' handles the switch.
    ''' </summary>
    Private Sub radAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAuto.CheckedChanged
        If radAuto.Checked Then

            PnlStroboAuto.Visible = True
            PnlStroboMan.Visible = False

            Me._StartStroboSetting(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Freeze uses a fixed 0–100 range that starts at the stored freeze position. The handler is
    ''' called directly so the label updates even if Value did not change, and the single
    ''' _StartStroboSetting at the end sends the result once.
    ''' </summary>
    Private Sub radFreeze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFreeze.CheckedChanged
        If radFreeze.Checked Then
            _initValues = True
            TrackBar1.Minimum = 0
            TrackBar1.Maximum = 100
            TrackBar1.Value = _Strobo.Strobo_KonfigFreezePos
            TrackBar1_ValueChanged(sender, e)
            Sprache_lesen("Strobo_TrkFreezePosition")
            ToolTip1.SetToolTip(TrackBar1, _BELLATIA_Sprache.Tooltip)
            _initValues = False
            Me._StartStroboSetting(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A value of 0 always passes the Tag check. In freeze mode the label shows twice the distance
    ''' from 50 (30 gives "40%", 80 gives "60%", 50 gives "0%"); in slow motion it shows value / 10
    ''' (25 gives "2.5 Hz").
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        If TrackBar1.Tag = TrackBar1.Value And TrackBar1.Value <> 0 Then
            Exit Sub
        Else
            lblTrackbar1.Text = ""

            If radFreeze.Checked Then
                If TrackBar1.Value < 50 Then

                    lblTrackbar1.Text = (50 - TrackBar1.Value) * 2
                ElseIf TrackBar1.Value > 50 Then

                    lblTrackbar1.Text = (TrackBar1.Value - 50) * 2
                ElseIf TrackBar1.Value = 50 Then
                    lblTrackbar1.Text = "0"
                End If
                lblTrackbar1.Text = lblTrackbar1.Text & "%"
            End If
            If radSlomo.Checked Then
                lblTrackbar1.Text = TrackBar1.Value / 10 & " Hz"
            End If

            TrackBar1.Tag = TrackBar1.Value
            Me._StartStroboSetting(TrackBar1, Nothing)
        End If

    End Sub
    ''' <summary>
    ''' configParam is 1 for automatic mode and 0 for manual. The duty falls as Trkduty rises: 3
    ''' gives (11 - 3) * 5 = 40, and 11 or more gives 10. Freeze sends slomoValue 0 with the raw
    ''' TrackBar1 value as positionOffset. Slow motion sends value * 10 (25 gives 250) and leaves
    ''' positionOffset at its default.
    ''' </summary>
    Private Sub btnFrequencySetParam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFrequencySetParam.Click


        Dim setParam As New NetUsbLight.DETECT_PARAM_STRUCT()
        If radAuto.Checked Then
            setParam.configParam = 1
        Else
            setParam.configParam = 0 'manual
        End If
        If Trkduty.Value < 11 Then
            setParam.dutyCycle = (11 - Trkduty.Value) * 5
        Else
            setParam.dutyCycle = 10
        End If

        If radFreeze.Checked Then
            setParam.slomoValue = 0
            setParam.positionOffset = TrackBar1.Value
        End If
        If radSlomo.Checked Then
            setParam.slomoValue = TrackBar1.Value * 10
        End If
        putDebug("Dll-detectFrequencySetParam()...")
        putDebug(vbNewLine + "  --> DETECT_PARAM_STRUCT : SerNr : " + usbLight.NetUsbLight_Device.DevSerNumber + " configParam : " + setParam.configParam.ToString + " dutyCycle : " + setParam.dutyCycle.ToString + " slomoValue : " + setParam.slomoValue.ToString + " positionOffset : " + setParam.positionOffset.ToString)
        Dim res As NetUsbLight.RETURN_TYPE_ENUM = usbLight.detectFrequencySetParam(usbLight.NetUsbLight_Device.DevSerNumber, setParam)
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ] " + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' function0 is 1 for on and 0 for off, and both modes set it the same way.
    ''' </summary>
    Private Sub SchalteStrobo(ByVal StroboOn As Boolean)
        putDebug("Dll-detectFrequencySetFunction()...")

        Dim setParam As New NetUsbLight.DETECT_FUNCTION_STRUCT()
        If radAuto.Checked Then
            If StroboOn Then
                setParam.function0 = 1
            Else
                setParam.function0 = 0
            End If
        Else 'Manual

            If StroboOn Then
                setParam.function0 = 1
            Else
                setParam.function0 = 0
            End If
        End If
        putDebug(vbNewLine + "  --> DETECT_FUNCTION_STRUCT : SerNr : " + usbLight.NetUsbLight_Device.DevSerNumber + " function0 : " + setParam.function0.ToString)

        Dim res As NetUsbLight.RETURN_TYPE_ENUM = usbLight.detectFrequencySetFunction(usbLight.NetUsbLight_Device.DevSerNumber, setParam)
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ] " + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' The label shows the raw slider value, not the duty that the send methods derive from it.
    ''' </summary>
    Private Sub Trkduty_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trkduty.ValueChanged

        If Trkduty.Tag = Trkduty.Value Then
            Exit Sub
        Else
            Me.lblDuty.Text = Trkduty.Value
            Me._StartStroboSetting(sender, e)
            Trkduty.Tag = Trkduty.Value
        End If
    End Sub

    ''' <summary>
    ''' TrackBar2's range is the stored manual frequency ±20, so a stored 50 gives 30..70, labelled
    ''' "30 Hz" and "70 Hz". The panel is moved to the top because it replaces the automatic panel.
    ''' </summary>
    Private Sub radManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged
        If radManual.Checked Then
            _initValues = True

            TrackBar2.Minimum = _Strobo.Strobo_KonfigManFrequenz - 20
            TrackBar2.Maximum = _Strobo.Strobo_KonfigManFrequenz + 20
            TrackBar2.Value = _Strobo.Strobo_KonfigManFrequenz

            lbl_KonfigManFrequenz_von.Text = CStr(TrackBar2.Minimum) + " Hz"
            lbl_KonfigManFrequenz_bis.Text = CStr(TrackBar2.Maximum) + " Hz"
            TrackBar2_ValueChanged(sender, e)

            PnlStroboAuto.Visible = False
            PnlStroboMan.Top = 0
            PnlStroboMan.Visible = True

            _initValues = False
            Me._StartStroboSetting(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' A value of 1 always passes the Tag check. deviceCheckFrequency reads the "n Hz" text written
    ''' here for its display and its event.
    ''' </summary>
    Private Sub TrackBar2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged

        If TrackBar2.Tag = TrackBar2.Value And TrackBar2.Value <> 1 Then Exit Sub

        lblTrackbar2.Text = TrackBar2.Value & " Hz"
        Me._StartStroboSetting(sender, e)

        TrackBar2.Tag = TrackBar2.Value
    End Sub

    ''' <summary>
    ''' Manual mode sends two commands. DETECT_PARAM gets slomoValue = Hz * 100 and positionOffset
    ''' 0, and STROBO_VALUE gets the same frequency and the duty. Example: 50 Hz with Trkduty 3
    ''' gives 5000 and a duty of 40. The second command is sent even if the first one fails.
    ''' </summary>
    Private Sub btnSetStrobo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetStrobo.Click

        Dim setParam As New NetUsbLight.DETECT_PARAM_STRUCT()
        If radAuto.Checked Then
            setParam.configParam = 1
        Else
            setParam.configParam = 0 'manual
        End If
        If Trkduty.Value < 11 Then
            setParam.dutyCycle = (11 - Trkduty.Value) * 5
        Else
            setParam.dutyCycle = 10
        End If

        setParam.slomoValue = TrackBar2.Value * 100

        setParam.positionOffset = 0

        putDebug("Dll-detectFrequencySetParam()...")
        putDebug(vbNewLine + "  --> DETECT_PARAM_STRUCT : SerNr : " + usbLight.NetUsbLight_Device.DevSerNumber + " configParam : " + setParam.configParam.ToString + " dutyCycle : " + setParam.dutyCycle.ToString + " slomoValue : " + setParam.slomoValue.ToString + " positionOffset : " + setParam.positionOffset.ToString)
        Dim res As NetUsbLight.RETURN_TYPE_ENUM = usbLight.detectFrequencySetParam(usbLight.NetUsbLight_Device.DevSerNumber, setParam)
        If res <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ] " + vbNewLine)
        End If


        Dim setParam2 As New NetUsbLight.STROBO_VALUE_STRUCT
        setParam2.frequency = TrackBar2.Value * 100


        If Trkduty.Value < 11 Then
            setParam2.duty = (11 - Trkduty.Value) * 5
        Else
            setParam2.duty = 10
        End If
        putDebug("Dll-setStrobo...")
        putDebug(vbNewLine + "  --> STROBO_VALUE_STRUCT : SerNr : " + usbLight.NetUsbLight_Device.DevSerNumber + " frequency : " + setParam2.frequency.ToString + " duty : " + setParam2.duty.ToString)

        Dim res2 As NetUsbLight.RETURN_TYPE_ENUM = usbLight.setStrobo(usbLight.NetUsbLight_Device.DevSerNumber, setParam2)
        If res2 <> NetUsbLight.RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
            putDebug("[ FEHLER ] [ " + usbLight.parseDllError(res2) + " ]" + vbNewLine)
        Else
            putDebug("[   ok   ] " + vbNewLine)
        End If

    End Sub

    ''' <summary>
    ''' If neither mode radio is checked, nothing is sent.
    ''' </summary>
    Private Sub btn_Strobosave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Strobosave.Click


        If radAuto.Checked Then
            btnFrequencySetParam_Click(sender, e)
        ElseIf radManual.Checked Then

            btnSetStrobo_Click(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Both buttons share one Tag toggle: a left click expands the control to 145, a right click
    ''' expands it to 510 with debug on, and either click collapses it to 37 when it is already
    ''' expanded. isdebugmode is cleared on every press, so logging runs only while the control is
    ''' opened by a right click.
    ''' </summary>
    Public Sub btnConfig_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnConfig.MouseDown
        isdebugmode = False
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If btnConfig.Tag = "" Then

                btnConfig.Tag = "1"
                Me.Height = 510
                isdebugmode = True
            Else

                btnConfig.Tag = ""
                Me.Height = 37
            End If
        Else
            If btnConfig.Tag = "" Then

                btnConfig.Tag = "1"
                Me.Height = 145
            Else

                btnConfig.Tag = ""
                Me.Height = 37
            End If
        End If
        Me.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtDebug.Text = ""
    End Sub

    ''' <summary>
    ''' The slow-motion range and start value come from the stored configuration, and the start
    ''' value must lie between the stored minimum and maximum, or the Value assignment throws.
    ''' </summary>
    Private Sub radSlomo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSlomo.CheckedChanged
        If radSlomo.Checked Then
            _initValues = True
            TrackBar1.Minimum = _Strobo.Strobo_KonfigMinVerz
            TrackBar1.Maximum = _Strobo.Strobo_KonfigMaxVerz
            TrackBar1.Value = _Strobo.Strobo_KonfigVerz
            TrackBar1_ValueChanged(sender, e)
            Sprache_lesen("Strobo_TrkSlomoValue")
            ToolTip1.SetToolTip(TrackBar1, _BELLATIA_Sprache.Tooltip)
            _initValues = False
            Me._StartStroboSetting(sender, e)

        End If
    End Sub

    Private Sub lblLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLED.Click

    End Sub

    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click

    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll

    End Sub

    Private Sub UcoStrobo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll

    End Sub
End Class
