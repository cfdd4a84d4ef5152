' Wraps a native camera DLL loaded at run time. loadDll gets a module handle, and the
' loadFunctions_* methods look up exports by name in that handle and turn each address into a
' typed Cdecl delegate stored in a public field. loadFunctions_init and loadFunctions_start also
' call initDLL and startDLL right after resolving them. The callback and deinit loaders only store
' delegates for the caller to invoke. Every loader reads the shared dllHandle, so loadDll must
' succeed first, and parseDllError turns a RETURN_TYPE_ENUM into display text.
Imports System.Runtime.InteropServices

Class AntCamOSDLL1

    ''' <summary>
    ''' Module handle from LoadLibraryEx; IntPtr.Zero means not loaded. Every GetProcAddress lookup
    ''' below reads it.
    ''' </summary>
    Private dllHandle As IntPtr

    'Core
    Dim ptrinitDLL As IntPtr
    ''' <summary>
    ''' Export addresses from GetProcAddress, zero when the name is not exported; a nonzero address
    ''' is converted into the matching public delegate field.
    ''' </summary>
    Dim ptrstartDLL As IntPtr
    Dim ptrdeinitDLL As IntPtr
    Dim ptrUpdateAvailable As IntPtr
    Dim ptrDeviceCallback As IntPtr

    'Funktion
    Dim ptrtriggerCam_whiteBalance As IntPtr
    Dim ptrKeyManagerEvent As IntPtr
    Dim ptrtriggerCam_mode As IntPtr
    Dim ptrtriggerCam_videoStateChange As IntPtr


    'Enums

    Enum RETURN_TYPE_ENUM
        ''' <summary>
        ''' Values are the integers the DLL returns; with no explicit base type the enum is Integer,
        ''' which marshals as a 4-byte int.
        ''' </summary>
        RETURN_TYPE__NO_ERROR = 0 'no Error
        RETURN_TYPE__ILLEGAL_DEVICE = 1 'illegal Device
        RETURN_TYPE__ILLEGAL_CALLBACK_TYPE = 2 'illegal Callback Type
        RETURN_TYPE__DLL_ERROR = 3 'DLL-Error
        RETURN_TYPE__PARAMETER_ERROR = 4 'Parameter Error
        RETURN_TYPE__UPDATE_SERVER_NOT_AVAILABLE = 5 'Update Server not Available
    End Enum

    Enum UID_MIC_ENUM
        USB_LIGHT_DLL_01_UID_MIC__UNCONNECTED = 0 'Mic is unconnected
        USB_LIGHT_DLL_01_UID_MIC__WRONG_CONNECTED = 1 'wrong Connected. (MIC is connected, why?)
        USB_LIGHT_DLL_01_UID_MIC__WRONG_LED_SAFE_DETECTED = 2 'wronge LED-Board detected. (safe-LED-Board vs Mic)
        USB_LIGHT_DLL_01_UID_MIC__MIC1_NO_MIC2 = 3 'Mic1 is connected, Mic2 is unconnected
        USB_LIGHT_DLL_01_UID_MIC__MIC2_NO_MIC1 = 4 'Mic2 is connected, Mic1 is unconnected
        USB_LIGHT_DLL_01_UID_MIC__MIC1_MIC2 = 5 'Mic1 and Mic2 are connected
    End Enum

    Enum UID_LED_ENUM
        USB_LIGHT_DLL_01_UID_LED__UNCONNECTED = 0 'Led is unconnected
        USB_LIGHT_DLL_01_UID_LED__WRONG_CONNECTED = 1 'wrong Connected. (Led is connected, why?)
        USB_LIGHT_DLL_01_UID_LED__LED_WITHOUT_LED_SAFE = 2 'Led is connected, no LED_SAFE board detected
    End Enum

    Enum KEY_MANAGER_EVENT_TYPE_ENUM
        ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_TYPE__FUNCTION = 0
        ''' <summary>
        ''' SIZE is FUNCTION + 1 = 1, the number of real event types, and is not itself an event.
        ''' </summary>
        ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_TYPE__SIZE = (ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_TYPE__FUNCTION + 1)
    End Enum

    ''' <summary>
    ''' Implicit numbering runs on from 0: TRIGGER_WHITE_BALANCE is 1 and SIZE is 2, the count of
    ''' functions.
    ''' </summary>
    Enum KEY_MANAGER_EVENT_FUNCTION_ENUM
        ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__VIDEO_START_STOPP = 0
        ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__TRIGGER_WHITE_BALANCE
        ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__SIZE
    End Enum

    ''' <summary>
    ''' DEVICE_ADDED is 0 and DEVICE_REMOVED is 1; SIZE (2) counts the types.
    ''' </summary>
    Enum DEVICE_CALLBACK_DEVICE_TYPE_ENUM
        ANT_CAM_OS_DLL_01__CALLBACK_DEVICE_TYPE__DEVICE_ADDED = 0
        ANT_CAM_OS_DLL_01__CALLBACK_DEVICE_TYPE__DEVICE_REMOVED
        ANT_CAM_OS_DLL_01__CALLBACK_DEVICE_TYPE__SIZE
    End Enum

    ''' <summary>
    ''' STOP 0, ACTIVE 1, PAUSE 2 by implicit numbering; sent by value to
    ''' triggerCam_videoStateChange.
    ''' </summary>
    Enum TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM
        TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__STOP = 0
        TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__ACTIVE
        TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__PAUSE
    End Enum

    ''' <summary>
    ''' NONE 0, PICTURE 1, VIDEO 2; sent by value to triggerCam_mode.
    ''' </summary>
    Enum TRIGGER_CAM_MODE_VALUE_ENUM
        TRIGGER_CAM__MODE__VALUE__NONE = 0
        TRIGGER_CAM__MODE__VALUE__PICTURE
        TRIGGER_CAM__MODE__VALUE__VIDEO
    End Enum

    ''' <summary>
    ''' Implicit values run from ERROR 0 to LEGAL_DEVICE 4.
    ''' </summary>
    Enum DEVICE_INFO_ENUM
        USB_LIGHT_DLL_01_DEVICE_INFO__ERROR = 0
        USB_LIGHT_DLL_01_DEVICE_INFO__ILLEGAL_SERIAL_NMB
        USB_LIGHT_DLL_01_DEVICE_INFO__INKOMPATIBEL
        USB_LIGHT_DLL_01_DEVICE_INFO__UPDATE
        USB_LIGHT_DLL_01_DEVICE_INFO__LEGAL_DEVICE
    End Enum


    'Structs

    Structure devicePeriInfoStruct
        Dim micUid As UID_MIC_ENUM
        Dim ledUid As UID_LED_ENUM
        Dim res As UInt32
    End Structure

    ''' <summary>
    ''' Sequential layout, the Structure default: a 4-byte build number, then four single bytes, 8
    ''' bytes in all. The device callback receives it ByRef, which means as a pointer into native
    ''' memory.
    ''' </summary>
    Structure BOOTLOADER_VERSION_STRUCT
        Dim buildNmb As UInt32
        Dim revision As Byte
        Dim minor As Byte
        Dim major As Byte
        Dim kunde As Byte
    End Structure

    ''' <summary>
    ''' Same 8-byte layout as the bootloader version, kept as its own type for the second ByRef
    ''' callback parameter.
    ''' </summary>
    Structure FIRMWARE_VERSION_STRUCT
        Dim buildNmb As UInt32
        Dim revision As Byte
        Dim minor As Byte
        Dim major As Byte
        Dim kunde As Byte
    End Structure

    Public Class VERSION_STRUCT
        Dim blVersion As BOOTLOADER_VERSION_STRUCT
        Dim fwVersion As FIRMWARE_VERSION_STRUCT
    End Class


    'Callbacks

    'callback type 0
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Sub CLB_registerCLBCK_DeviceCallback(serialNmb As String, ByRef blVersion As BOOTLOADER_VERSION_STRUCT, ByRef fwVersion As FIRMWARE_VERSION_STRUCT)

    'callback type 1
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Sub CLB_registerCLBCK_KeyManagerEvent(serialNmb As String, _eventType As KEY_MANAGER_EVENT_TYPE_ENUM, _function As KEY_MANAGER_EVENT_FUNCTION_ENUM)

    'Core

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function initDLL(dllPath As String) As RETURN_TYPE_ENUM

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function registerCLBCK_UpdateAvailable() As RETURN_TYPE_ENUM

    ''' <summary>
    ''' The DLL receives a native thunk for callbackFunc. The caller must keep that delegate
    ''' instance referenced, for example in a field, for as long as the DLL may call it, or the
    ''' garbage collector can free it while the DLL still holds the pointer. allbackType is 0 for
    ''' added or 1 for removed.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function registerCLBCK_DeviceCallback(allbackType As DEVICE_CALLBACK_DEVICE_TYPE_ENUM, _
                                                          callbackFunc As CLB_registerCLBCK_DeviceCallback) _
                                                          As RETURN_TYPE_ENUM

    ''' <summary>
    ''' startDLL and deinitDLL take no arguments and report their status as a RETURN_TYPE_ENUM.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function startDLL() As RETURN_TYPE_ENUM

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function deinitDLL() As RETURN_TYPE_ENUM


    ' Funktionen / triggerCam

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function triggerCam_whiteBalance(serialNmb As String) As Boolean


    ''' <summary>
    ''' Unlike the device registration this returns Boolean, marshalled as a 4-byte Win32 BOOL; the
    ''' same keep-alive rule applies to callbackFunc.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function registerCLBCK_KeyManagerEvent(callbackFunc As CLB_registerCLBCK_KeyManagerEvent) As Boolean

    ''' <summary>
    ''' String arguments use the default ANSI marshalling, so serialNmb reaches the DLL as a
    ''' null-terminated single-byte string.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function triggerCam_mode(serialNmb As String, value As TRIGGER_CAM_MODE_VALUE_ENUM) As Boolean

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Public Delegate Function triggerCam_videoStateChange(serialNmb As String, value As TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM) As Boolean


    ' Funktionen / Klassen
    'Core
    Public init As initDLL
    ''' <summary>
    ''' Typed delegates filled in by the loaders; each stays Nothing until its export is found, so
    ''' calling one earlier throws NullReferenceException.
    ''' </summary>
    Public start As startDLL
    Public deinit As deinitDLL
    Public UpdateAvailable As registerCLBCK_UpdateAvailable
    Public DeviceCallback As registerCLBCK_DeviceCallback

    'Kamera / Funktionen

    Public whiteBalance As triggerCam_whiteBalance
    Public KeyManagerEvent As registerCLBCK_KeyManagerEvent
    Public Cam_Mode As triggerCam_mode
    Public Cam_videoStateChange As triggerCam_videoStateChange


    ''' <summary>
    ''' _antdllpath is the argument loadFunctions_init passes to initDLL, so it must be set before
    ''' that call.
    ''' </summary>
    Public _antdllpath As String
    Public _antdllpathDLL As String


    ''' <summary>
    ''' Puts the current date and time and a semicolon in front of the text before passing it to
    ''' _Write_Log, so each entry starts with a timestamp field.
    ''' </summary>
    Private Sub putDebug(ByVal text As String)
        _Write_Log(Now() & ";" & text)
    End Sub


    ''' <summary>
    ''' Loads the module at path and stores its handle, returning NO_ERROR or DLL_ERROR. With an
    ''' absolute path, LOAD_WITH_ALTERED_SEARCH_PATH makes Windows look for the DLL's own
    ''' dependencies in that DLL's folder.
    ''' </summary>
    Public Function loadDll(ByVal path As String) As RETURN_TYPE_ENUM

        loadDll = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadDll() - START" & vbCrLf)

        putDebug("lade DLL...")

        'resetdllhandle incase it isnt null already
        dllHandle = IntPtr.Zero

        dllHandle = DllHandling.LoadLibraryEx(path, IntPtr.Zero, LoadLibraryFlags.LOAD_WITH_ALTERED_SEARCH_PATH)

        If dllHandle = IntPtr.Zero Then
            loadDll = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
        End If

        putDebug("-> loadDll() - ENDE" & vbCrLf)

    End Function

    ''' <summary>
    ''' Resolves initDLL and calls it at once with _antdllpath, so on success the return value is
    ''' the DLL's own init status.
    ''' </summary>
    Public Function loadFunctions_init() As RETURN_TYPE_ENUM

        loadFunctions_init = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadFunctions_init() - START" & vbCrLf)

        'Core

        putDebug("   initDLL")
        ptrinitDLL = DllHandling.GetProcAddress(dllHandle, "initDLL")

        If ptrinitDLL = IntPtr.Zero Then
            loadFunctions_init = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
        End If

        ' If the export was missing, GetDelegateForFunctionPointer throws on the zero address, and
        ' the Catch returns DLL_ERROR and shows a message box.
        Try
            init = Marshal.GetDelegateForFunctionPointer(ptrinitDLL, GetType(initDLL))
            loadFunctions_init = init.Invoke(_antdllpath)
        Catch ex As Exception
            loadFunctions_init = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            MsgBox("Fehler beim laden der ANT Dll <" & _antdllpath & ">" & vbCrLf & Err.Description, MsgBoxStyle.Critical, "Fehler")
        End Try

        putDebug("-> loadFunctions_init() - ENDE" & vbCrLf)
    End Function

    ''' <summary>
    ''' Only resolves the two registration exports into DeviceCallback and KeyManagerEvent and
    ''' registers nothing itself. A missing export makes the result DLL_ERROR, but the other lookup
    ''' still runs, so one delegate may be set while the other stays Nothing.
    ''' </summary>
    Public Function loadFunctions_Callback() As RETURN_TYPE_ENUM
        'Wird durch Form aufgerufen, sonnst gibts Probleme mit der KeyManagerEvent
        Dim success As Boolean = True

        putDebug("-> loadFunctions_start() - Callback" & vbCrLf)

        putDebug("   registerDeviceCallback")
        ptrDeviceCallback = DllHandling.GetProcAddress(dllHandle, "registerCLBCK_DeviceCallback")
        If ptrDeviceCallback = IntPtr.Zero Then
            success = False
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            DeviceCallback = Marshal.GetDelegateForFunctionPointer(ptrDeviceCallback, GetType(registerCLBCK_DeviceCallback))
        End If

        putDebug("   registerCLBCK_KeyManagerEvent")
        ptrKeyManagerEvent = DllHandling.GetProcAddress(dllHandle, "registerCLBCK_KeyManagerEvent")
        If ptrKeyManagerEvent = IntPtr.Zero Then
            success = False
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            KeyManagerEvent = Marshal.GetDelegateForFunctionPointer(ptrKeyManagerEvent, GetType(registerCLBCK_KeyManagerEvent))
        End If

        putDebug("-> loadFunctions_start() - Callback ENDE" & vbCrLf)

        Return If(success, RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR, RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR)
    End Function

    ''' <summary>
    ''' Resolves startDLL and calls it immediately, then resolves the three camera exports into the
    ''' delegates that the function_* wrappers call, without calling them.
    ''' </summary>
    Public Function loadFunctions_start() As RETURN_TYPE_ENUM

        loadFunctions_start = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadFunctions_start() - START" & vbCrLf)


        'Core
        putDebug("   startDLL")
        ptrstartDLL = DllHandling.GetProcAddress(dllHandle, "startDLL")
        If ptrstartDLL = IntPtr.Zero Then
            loadFunctions_start = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            start = Marshal.GetDelegateForFunctionPointer(ptrstartDLL, GetType(startDLL))
            ' startDLL's status becomes the return value at this point.
            loadFunctions_start = start.Invoke()
        End If


        'Kamera / Funktionen
        putDebug("   triggerCam_whiteBalance")
        ptrtriggerCam_whiteBalance = DllHandling.GetProcAddress(dllHandle, "triggerCam_whiteBalance")
        If ptrtriggerCam_whiteBalance = IntPtr.Zero Then
            loadFunctions_start = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            whiteBalance = Marshal.GetDelegateForFunctionPointer(ptrtriggerCam_whiteBalance, GetType(triggerCam_whiteBalance))
        End If


        putDebug("   triggerCam_mode")
        ptrtriggerCam_mode = DllHandling.GetProcAddress(dllHandle, "triggerCam_mode")
        If ptrtriggerCam_mode = IntPtr.Zero Then
            loadFunctions_start = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            Cam_Mode = Marshal.GetDelegateForFunctionPointer(ptrtriggerCam_mode, GetType(triggerCam_mode))
        End If


        putDebug("   triggerCam_videoStateChange")
        ptrtriggerCam_videoStateChange = DllHandling.GetProcAddress(dllHandle, "triggerCam_videoStateChange")
        If ptrtriggerCam_videoStateChange = IntPtr.Zero Then
            loadFunctions_start = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            Cam_videoStateChange = Marshal.GetDelegateForFunctionPointer(ptrtriggerCam_videoStateChange, GetType(triggerCam_videoStateChange))
        End If

        putDebug("-> loadFunctions_start() - ENDE" & vbCrLf)

    End Function

    ''' <summary>
    ''' Only stores the deinitDLL delegate, and the caller invokes deinit itself; a missing export
    ''' gives DLL_ERROR and leaves deinit as Nothing.
    ''' </summary>
    Public Function loadFunctions_deinit() As RETURN_TYPE_ENUM

        loadFunctions_deinit = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadFunctions_deinit() - START" & vbCrLf)

        putDebug("   deinitDLL")
        ptrdeinitDLL = DllHandling.GetProcAddress(dllHandle, "deinitDLL")
        If ptrdeinitDLL = IntPtr.Zero Then
            loadFunctions_deinit = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            deinit = Marshal.GetDelegateForFunctionPointer(ptrdeinitDLL, GetType(deinitDLL))
        End If

        putDebug("-> loadFunctions_deinit() - ENDE" & vbCrLf)

    End Function


    ''' <summary>
    ''' Resolves initDLL, startDLL, registerCLBCK_DeviceCallback and deinitDLL into their fields
    ''' without calling any of them, unlike loadFunctions_init and loadFunctions_start. Each failed
    ''' lookup sets DLL_ERROR, yet the remaining lookups still run.
    ''' </summary>
    Public Function loadFunctions() As RETURN_TYPE_ENUM

        loadFunctions = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadFunctions_init() - START" & vbCrLf)

        'Core

        putDebug("   initDLL")
        ptrinitDLL = DllHandling.GetProcAddress(dllHandle, "initDLL")
        If ptrinitDLL = IntPtr.Zero Then
            loadFunctions = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            init = Marshal.GetDelegateForFunctionPointer(ptrinitDLL, GetType(initDLL))
        End If

        putDebug("   startDLL")
        ptrstartDLL = DllHandling.GetProcAddress(dllHandle, "startDLL")
        If ptrstartDLL = IntPtr.Zero Then
            loadFunctions = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            start = Marshal.GetDelegateForFunctionPointer(ptrstartDLL, GetType(startDLL))
        End If

        putDebug("   registerDeviceCallback")
        ptrDeviceCallback = DllHandling.GetProcAddress(dllHandle, "registerCLBCK_DeviceCallback")
        If ptrDeviceCallback = IntPtr.Zero Then
            loadFunctions = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            DeviceCallback = Marshal.GetDelegateForFunctionPointer(ptrDeviceCallback, GetType(registerCLBCK_DeviceCallback))
        End If


        putDebug("   deinitDLL")
        ptrdeinitDLL = DllHandling.GetProcAddress(dllHandle, "deinitDLL")
        If ptrdeinitDLL = IntPtr.Zero Then
            loadFunctions = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbCrLf)
        Else
            putDebug("[   ok   ]" & vbCrLf)
            deinit = Marshal.GetDelegateForFunctionPointer(ptrdeinitDLL, GetType(deinitDLL))
        End If


        putDebug("-> loadFunctions() - ENDE" & vbCrLf)

    End Function

    ''' <summary>
    ''' Needs loadFunctions_start to have set whiteBalance, or Invoke on Nothing throws
    ''' NullReferenceException; the Boolean is the DLL's reply.
    ''' </summary>
    Public Function function_whitebalance(ByVal serialNmb As String) As Boolean
        function_whitebalance = whiteBalance.Invoke(serialNmb)
    End Function

    ''' <summary>
    ''' The mode travels as its integer, for example VIDEO as 2.
    ''' </summary>
    Public Function function_Cam_Mode(ByVal serialNmb As String, ByVal Value As TRIGGER_CAM_MODE_VALUE_ENUM) As Boolean
        function_Cam_Mode = Cam_Mode.Invoke(serialNmb, Value)
    End Function

    ''' <summary>
    ''' Same pattern; for example PAUSE is sent as 2.
    ''' </summary>
    Public Function function_Cam_videoStateChange(ByVal serialNmb As String, ByVal Value As TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM) As Boolean
        function_Cam_videoStateChange = Cam_videoStateChange.Invoke(serialNmb, Value)
    End Function

    ''' <summary>
    ''' Maps a status code to display text. A value outside the enum, such as CType(9,
    ''' RETURN_TYPE_ENUM), falls to Case Else and gives "unbekannt", and every branch replaces the
    ''' initial empty string.
    ''' </summary>
    Public Function parseDllError(ByVal dllError As RETURN_TYPE_ENUM) As String

        parseDllError = ""

        Select Case dllError
            Case RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
                parseDllError = "DLL-Error"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR
                parseDllError = "OK"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__ILLEGAL_CALLBACK_TYPE
                parseDllError = "Illegal Callback Type"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__ILLEGAL_DEVICE
                parseDllError = "Illegal Device"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__PARAMETER_ERROR
                parseDllError = "Parameter Error"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__UPDATE_SERVER_NOT_AVAILABLE
                parseDllError = "Update Server not Available"

            Case Else
                parseDllError = "unbekannt"

        End Select

    End Function

End Class
