' Loads a native strobe-light library at run time and exposes its exports as typed delegates.
' loadDll puts the module handle in dllHandle. loadFunctions then resolves fifteen named exports
' through GetProcAddress and turns each address into a Cdecl delegate held in a public field,
' which callers invoke directly. closeDll stops and frees the library. The Structures and Enums
' mirror the data those delegates exchange, so their field order and widths fix the memory layout
' the library reads and writes. The parse functions turn return codes and callback values into
' strings or small numbers, and CheckUpdate and StartUpdate run the update exports for the serial
' number held in NetUsbLight_Device.
Imports System.Runtime.InteropServices

''' <summary>
''' Wraps the exported functions of the strobe light's native library. Call loadDll first, then
''' loadFunctions, and only then any of the bound delegates. closeDll calls stopp before it frees
''' the library, so it needs both earlier steps to have succeeded.
''' </summary>
Class NetUsbLight

        'structs
        Public Structure STROBO_VALUE_STRUCT
            ''' <summary>
            ''' Inside a Structure, Dim declares a public field. Fields are laid out in declaration
            ''' order, so this type is 8 bytes: frequency at offset 0 and duty at offset 4.
            ''' setStrobo passes it by reference, and STROBO_PARAM_STRUCT embeds it twice.
            ''' </summary>
            Dim frequency As UInt32 '/**< \brief Stroboskopfrequenz       */
            Dim duty As UInt32 '/**< \brief Stroboskop Duty-Cycle       */
        End Structure

        ''' <summary>
        ''' A UInt32 followed by three Bytes takes 7 bytes of data. Sequential layout pads the total
        ''' to the 4-byte alignment of buildNmb, so the marshalled size is 8, with one padding byte
        ''' after major.
        ''' </summary>
        Public Structure BOOTLOADER_VERSION_STRUCT
            Dim buildNmb As UInt32 '/**< \brief Bootader build Nummer */
            Dim revision As Byte '/**< \brief Bootadet Revision Nummer */
            Dim minor As Byte '/**< \brief Bootadet Minor Nummer  */
            Dim major As Byte '/**< \brief Bootloader Major Nummer     */
        End Structure

        ''' <summary>
        ''' Six UInt32 fields give 24 bytes. getLedCurrentInfo receives this by reference and fills
        ''' it, so reordering or retyping a field shifts every later value the library writes.
        ''' </summary>
        Public Structure CURRENT_INFO_STRUCT
            Dim writeValue As UInt32 '/**< \brief Geschrieben Stromwert         */
            Dim readValue As UInt32 '/**< \brief Letzter ausgelesener Stromwert (in Scanzyklus) */
            Dim maxValue As UInt32 '/**< \brief Momentan gemessener Max. Stromwert (innerhalb eines Scanzyklus gefiltert)        */
            Dim maxPeakValue As UInt32 '/**< \brief Gefilterter Max-Peak Wert         */
            Dim ledMaxValue As UInt32 '/**< \brief Absolut gemessener Max. Stromwert (über alle Scanzyklen gefiltert)  */
            Dim ledMaxPeakValue As UInt32 '/**< \brief Absolut gemessener Max-Peak Stromwert (über alle Scanzyklen gefiltert)  */
        End Structure

        ''' <summary>
        ''' The widths add up to 4 + 2 + 1 + 1 = 8 bytes with no padding. The native side hands this
        ''' over by reference as the third argument of func_USBLightDLL_Callback.
        ''' </summary>
        Public Structure DETECT_INFO_STRUCT
            Dim detectedFrequency As UInt32 '/**< \brief Aktuell erkannte Frequenz */ 
            Dim gain As UInt16 '/**< \brief Aktuell eingestellter Gain */
            Dim sleepMode As Byte '/**< \brief aktueller Sleepmode */
            Dim airConMode As Byte
        End Structure

        ''' <summary>
        ''' function0 is a plain UInt32 and not typed as DETECT_FUNCTION_ENUM. An enum value must
        ''' therefore be converted when it is stored here before the struct goes to
        ''' detectFrequencySetFunction.
        ''' </summary>
        Public Structure DETECT_FUNCTION_STRUCT
            Dim function0 As UInt32 '/**< \brief bestimmt, ob die interne Stroboframequenz detektion eingeschaltet werden soll. 1 - Enabled, 0 - Disabled  */
        End Structure

        ''' <summary>
        ''' The members have the values 0 and 1, the two states the comment on function0 names.
        ''' </summary>
        Public Enum DETECT_FUNCTION_ENUM
            USB_LIGHT_DLL_01_DETECT_FUNCTION0_DISABLE = 0 '/**< \brief Detection Disabled */ 
            USB_LIGHT_DLL_01_DETECT_FUNCTION0_ENABLE = 1 '/**< \brief Detection Enabled */ 
        End Enum

        Public Enum DETECT_PARAM_ENUM
            USB_LIGHT_DLL_01_DETECT_PARAM_MANU = 0
            USB_LIGHT_DLL_01_DETECT_PARAM_AUTO = 1
        End Enum

        ''' <summary>
        ''' Four UInt32 fields make 16 bytes, passed by reference to detectFrequencySetParam.
        ''' configParam is one 32-bit word, and this code does not break it down further.
        ''' </summary>
        Public Structure DETECT_PARAM_STRUCT
            Dim configParam As UInt32 '/**< \brief Konfigurations Parameter 32bit verteilt auf einzelne Bits */ 
            Dim dutyCycle As UInt32 '/**< \brief Anzahl der Perioden für Duty-Cycle Mittelung. Wird momentan derzeit auf 6 eingestellt.  */ 
            Dim slomoValue As UInt32 '/**< \brief Slomofilterung Parameter. Momentan noch nicht richtig umgesetzt und wird immer auf 0 gestellt.  */ 
            Dim positionOffset As UInt32 '/**< \brief Parameter. Momentan noch nicht richtig umgesetzt und wird immer auf 0 gestellt.  */ 
        End Structure

        ' enums

        Public Enum UPDATE_INFO_ENUM
            ''' <summary>
            ''' These values arrive as the second argument of func_USBLightDLL_UpdateCallback.
            ''' parseUpdateInfo turns them into display text.
            ''' </summary>
            USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_ERROR = 0 ' /**< \brief Fehler beim überprüfen der Version */   
            USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_NOT_AVAILABLE = 1 ' /**< \brief Server Version ist nicht neuer */ 
            USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_AVAILABLE = 2 ' /**< \brief Servery Version ist neuer */   
            USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_DONE = 3 '/**< \brief Update ist durchgeführt worden */   
        End Enum

        ''' <summary>
        ''' Every native function bound below returns a 32-bit integer that is read as this enum. A
        ''' number outside 0 to 5 still arrives as an enum value, and parseDllError maps it to its
        ''' Case Else text.
        ''' </summary>
        Public Enum RETURN_TYPE_ENUM
            RETURN_TYPE__NO_ERROR = 0 '/**< \brief "No DLL error"--> Alles ist OK */ 
            RETURN_TYPE__ILLEGAL_DEVICE = 1 '/**< \brief "Ungültige Gerätnummer, z.B. Gerät nicht mehr vorhanden, falsche Seriennummer, etc*/ 
            RETURN_TYPE__ILLEGAL_CALLBACK_TYPE = 2 '/**< \brief "Illegaler Callback-Typ" */ 
            RETURN_TYPE__DLL_ERROR = 3 '/**< \brief "Allgemeiner Fehler in DLL-Code, z.B. hat nicht initialisiert oder sowas * / */ 
            RETURN_TYPE__PARAMETER_ERROR = 4 '/**< \brief "Allgemeiner Parameter Fehler, z.B. Wert ist out of range */ 
            RETURN_TYPE__UPDATE_SERVER_NOT_AVAILABLE = 5 '/**< \brief "Update Server Fehlen" */  
        End Enum

        ''' <summary>
        ''' This is the first argument of registerDeviceCallback. It chooses which device event the
        ''' given func_USBLightDLL_DeviceCallback is attached to.
        ''' </summary>
        Public Enum DEVICE_CALLBACK_DEVICE_TYPE_ENUM
            USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__DEVICE_ADDED = 0
            USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__DEVICE_REMOVED = 1
        End Enum

        ''' <summary>
        ''' This is the first argument of registerCallback. It selects the event that
        ''' func_USBLightDLL_Callback is called for.
        ''' </summary>
        Public Enum DEVICE_CALLBACK_TYPE_ENUM
            USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__UID_CHANGED = 0 '/**< \brief Callback-Type: MIC1/2, UID, LED_SAFE detection ; */ 
            USB_LIGHT_DLL_01_CALLBACK_DEVICE_TYPE__CHECK_FREQUENCY = 1 '/**< \brief Strobo-Light-Frequency wurde angepasst, entweder auto oder manuell */ 
        End Enum

        Public Enum CALLBACK_UPDATE_TYPE_ENUM
            USB_LIGHT_DLL_01_CALLBACK_UPDATE_TYPE__UPDATE_INFO = 0 '/**< \brief Update Info */ 
        End Enum

        ''' <summary>
        ''' These values arrive in devicePeriInfoStruct.micUid. parseUIDMIC maps only the last three
        ''' to positive numbers.
        ''' </summary>
        Public Enum UID_MIC_ENUM
            USB_LIGHT_DLL_01_UID_MIC__UNCONNECTED = 0 '/**< \brief Kein Microcontroller */ 
            USB_LIGHT_DLL_01_UID_MIC__WRONG_CONNECTED = 1 '/**< \brief MIC1 und MIC2 oder MIC2 und MIC1 vertauscht */ 
            USB_LIGHT_DLL_01_UID_MIC__WRONG_LED_SAFE_DETECTED = 2 '/**< \brief Ungültigen Stecker erkannt */ 
            USB_LIGHT_DLL_01_UID_MIC__MIC1_NO_MIC2 = 3 '/**< \brief MIC1 aber keinen MIC2 erkannt */ 
            USB_LIGHT_DLL_01_UID_MIC__MIC2_NO_MIC1 = 4 '/**< \brief MIC2 aber keinen MIC1 erkannt */ 
            USB_LIGHT_DLL_01_UID_MIC__MIC1_MIC2 = 5 '/**< \brief MIC1 und MIC2 erkannt*/ 
        End Enum

        Public Enum UID_LED_ENUM
            USB_LIGHT_DLL_01_UID_LED__UNCONNECTED = 0 '/**< \brief Keine LED verbunden */ 
            USB_LIGHT_DLL_01_UID_LED__WRONG_CONNECTED = 1 '/**< \brief LED vertauscht */ 
            USB_LIGHT_DLL_01_UID_LED__LED_WITHOUT_LED_SAFE = 2 '/**< \brief LED erkannt */ 
        End Enum

        ''' <summary>
        ''' These values arrive as the last, by-value argument of func_USBLightDLL_DeviceCallback.
        ''' parseDeviceInfo turns them into text.
        ''' </summary>
        Public Enum DEVICE_INFO_ENUM
            USB_LIGHT_DLL_01_DEVICE_INFO__ERROR = 0 '/**< \brief Device Fehler*/
            USB_LIGHT_DLL_01_DEVICE_INFO__ILLEGAL_SERIAL_NMB = 1 '/**< \brief Device Info: Serien Nummer ungültig */
            USB_LIGHT_DLL_01_DEVICE_INFO__INKOMPATIBEL = 2 '/**< \brief Device inkompatibel */
            USB_LIGHT_DLL_01_DEVICE_INFO__UPDATE = 3 '/**< \brief Typ ist auf Update umgeschaltet*/
            USB_LIGHT_DLL_01_DEVICE_INFO__LEGAL_DEVICE = 4 ' /**< \brief Device gefunden */ 
        End Enum

        ''' <summary>
        ''' write lies at offset 0 and read at offset 8, 16 bytes in total. getStrobo fills the
        ''' whole struct by reference.
        ''' </summary>
        Public Structure STROBO_PARAM_STRUCT
            Dim write As STROBO_VALUE_STRUCT '/**< \brief Stroboskop Frequenz, die geschrieben werden soll */ 
            Dim read As STROBO_VALUE_STRUCT '/**< \brief Momentan ausgelesene Stroboskopfrequenz */ 
        End Structure

        ''' <summary>
        ''' Unlike the types around it, this is a Class, so it is a reference type and its Dim
        ''' fields are private to it.
        ''' </summary>
        Public Class VERSION_STRUCT
            Dim blVersion As BOOTLOADER_VERSION_STRUCT '/**< \brief Bootloader-Version Struktur */
            Dim fwVersion As FIRMWARE_VERSION_STRUCT '/**< \brief Firmware-Version Struktur */
        End Class

        Public Structure FIRMWARE_VERSION_STRUCT
            Dim buildNmb As UInt32 '/**< \brief Firmware build Nummer */
            Dim revision As Byte '/**< \brief Firmware Revision Nummer */
            Dim minor As Byte '/**< \brief Firmware Minor Nummer  */
            Dim major As Byte '/**< \brief Firmware Nummer  */
        End Structure

    ''' <summary>
    ''' A VB enum is 32-bit unless declared otherwise, so micUid and ledUid take 4 bytes each, and
    ''' with res the struct is 12 bytes. Both callback delegates receive it by reference from native
    ''' code.
    ''' </summary>
    Public Structure devicePeriInfoStruct
        Dim micUid As UID_MIC_ENUM
        Dim ledUid As UID_LED_ENUM
        Dim res As UInt32
    End Structure



    ''' <summary>
    ''' With no CharSet given, serialNmb is marshalled as an ANSI, null-terminated string. The
    ''' native library calls this delegate through the pointer it got from registerCallback, so the
    ''' delegate instance must stay referenced from managed code for as long as it is registered.
    ''' Otherwise the garbage collector can reclaim it while the library still holds the pointer.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Sub func_USBLightDLL_Callback(ByVal serialNmb As String, ByRef periInfo As devicePeriInfoStruct, ByRef devInfo As DETECT_INFO_STRUCT)
    ''' <summary>
    ''' Unlike func_USBLightDLL_Callback, the device information arrives by value as a
    ''' DEVICE_INFO_ENUM. The peripheral state still comes through a pointer to
    ''' devicePeriInfoStruct.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Sub func_USBLightDLL_DeviceCallback(ByVal serialNmb As String, ByVal res As UInt32, ByRef periInfo As devicePeriInfoStruct, ByVal devInfo As DEVICE_INFO_ENUM)
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
     Public Delegate Function func_USBLightDLL_Init() As RETURN_TYPE_ENUM
    ''' <summary>
    ''' cpuTemp is passed by reference, so the library writes the reading into the caller's
    ''' variable. The RETURN_TYPE_ENUM result says whether that value was set.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
     Public Delegate Function func_USBLightDLL_ReadCpuTemp(ByVal serialNmb As String, ByRef cpuTemp As UInt32) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_Start() As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_Stop() As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Sub func_USBLightDLL_UpdateCallback(ByVal serialNmb As String, ByVal updateInfo As UPDATE_INFO_ENUM)
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_checkDeviceUpdate(ByVal serialNmb As String) As RETURN_TYPE_ENUM
    ''' <summary>
    ''' The struct is passed by reference, so the native side receives a pointer to the caller's
    ''' copy, not the four bytes themselves.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_detectFrequencySetFunction(ByVal serialNmb As String, ByRef function0 As DETECT_FUNCTION_STRUCT) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_detectFrequencySetParam(ByVal serialNmb As String, ByRef param As DETECT_PARAM_STRUCT) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_getLedCurrentInfo(ByVal serialNmb As String, ByRef currentInfo As CURRENT_INFO_STRUCT) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_getStrobo(ByVal serialNmb As String, ByRef stroboparam As STROBO_PARAM_STRUCT) As RETURN_TYPE_ENUM
    ''' <summary>
    ''' The marshaller turns callbackFunc into a native function pointer for this call. That pointer
    ''' stays valid only while the delegate object stays alive, which is the caller's job, not this
    ''' class's.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_registerCallback(ByVal allbackType As DEVICE_CALLBACK_TYPE_ENUM, ByVal callbackFunc As func_USBLightDLL_Callback) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_registerDeviceCallback(ByVal allbackType As DEVICE_CALLBACK_DEVICE_TYPE_ENUM, ByVal callbackFunc As func_USBLightDLL_DeviceCallback) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_registerUpdateCallback(ByVal allbackType As CALLBACK_UPDATE_TYPE_ENUM, ByVal callbackFunc As func_USBLightDLL_UpdateCallback) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_setLedCurrent(ByVal serialNmb As String, ByVal curvalue As UInt32) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_setStrobo(ByVal serialNmb As String, ByRef stroboValue As STROBO_VALUE_STRUCT) As RETURN_TYPE_ENUM
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Function func_USBLightDLL_startDeviceUpdate(ByVal serialNmb As String) As RETURN_TYPE_ENUM

    ''' <summary>
    ''' Zero means no library is loaded. It is set by loadDll and cleared by closeDll, which tests
    ''' it before touching stopp.
    ''' </summary>
    Private dllHandle As IntPtr



#Region "Pointers to functions"
    ''' <summary>
    ''' Each pointer stays zero until loadFunctions finds the matching export. Each of them is read
    ''' only inside loadFunctions, to build the delegate with the same name stem.
    ''' </summary>
    Private ptrUsbLightInit As IntPtr
    Private ptrUsbLightStart As IntPtr
    Private ptrUsbLightReadCpuTemp As IntPtr
    Private ptrUsbLightgetLedCurrentInfo As IntPtr
    Private ptrUsbLightsetLedCurrent As IntPtr
    Private ptrUsbLightsetStrobo As IntPtr
    Private ptrUsbLightgetStrobo As IntPtr
    Private ptrUsbLightdetectFrequencySetFunction As IntPtr
    Private ptrUsbLightdetectFrequencySetParam As IntPtr
    Private ptrUsbLightRegisterDeviceCallback As IntPtr
    Private ptrUsbLightRegisterCallback As IntPtr
    Private ptrUsbLightStop As IntPtr
    Private ptrUSBLightcheckDeviceUpdate As IntPtr
    Private ptrUSBLightstartDeviceUpdate As IntPtr
    Private ptrUsbLightRegisterUpdateCallback As IntPtr
#End Region

#Region "Functions"
    ''' <summary>
    ''' These delegates are Nothing until loadFunctions binds them. They stay assigned after
    ''' closeDll frees the library, so they may be invoked only between a successful loadFunctions
    ''' and closeDll. A call on one that was never bound raises NullReferenceException.
    ''' </summary>
    Public init As func_USBLightDLL_Init
    Public start As func_USBLightDLL_Start
    Public readCpuTemp As func_USBLightDLL_ReadCpuTemp
    Public getLedCurrentInfo As func_USBLightDLL_getLedCurrentInfo
    Public setLedCurrent As func_USBLightDLL_setLedCurrent
    Public setStrobo As func_USBLightDLL_setStrobo
    Public getStrobo As func_USBLightDLL_getStrobo
    Public detectFrequencySetFunction As func_USBLightDLL_detectFrequencySetFunction
    Public detectFrequencySetParam As func_USBLightDLL_detectFrequencySetParam
    Public registerDeviceCallback As func_USBLightDLL_registerDeviceCallback
    Public registerCallback As func_USBLightDLL_registerCallback
    ''' <summary>
    ''' closeDll invokes this binding of the StroboLightDLL_02_stopDLL export before it releases the
    ''' library.
    ''' </summary>
    Public stopp As func_USBLightDLL_Stop

    Public checkDeviceUpdate As func_USBLightDLL_checkDeviceUpdate
    Public startDeviceUpdate As func_USBLightDLL_startDeviceUpdate
    Public registerUpdateCallback As func_USBLightDLL_registerUpdateCallback
#End Region

    ''' <summary>
    ''' The body is empty, so every putDebug call in this class produces no output. The calls only
    ''' mark the steps of each method.
    ''' </summary>
    Private Sub putDebug(ByVal text As String)
    End Sub

    ''' <summary>
    ''' Returns DLL_ERROR when the library cannot be loaded and NO_ERROR otherwise. On failure
    ''' dllHandle stays zero, which closeDll treats as nothing to free.
    ''' </summary>
    Public Function loadDll(ByVal path As String) As RETURN_TYPE_ENUM
        Dim result As RETURN_TYPE_ENUM = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

            putDebug("-> loadDll() - START" & vbNewLine)

            'LoadLibraryEx or LoadLibrary
            putDebug("lade DLL...")

            ' Clearing the handle first means that a failed load leaves zero behind, not the value
            ' from an earlier call.
            dllHandle = IntPtr.Zero
            ' LOAD_WITH_ALTERED_SEARCH_PATH is the Windows flag that, for an absolute path,
            ' searches the loaded library's own folder first when resolving its dependent
            ' libraries.
            dllHandle = DllHandling.LoadLibraryEx(path, IntPtr.Zero, LoadLibraryFlags.LOAD_WITH_ALTERED_SEARCH_PATH)

            If dllHandle = IntPtr.Zero Then
                result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
                putDebug("[ FEHLER ]" & vbNewLine)
            Else
                putDebug("[   ok   ]" & vbNewLine)
            End If

            putDebug("-> loadDll() - ENDE" & vbNewLine)

            Return result
    End Function

    ''' <summary>
    ''' Resolves all fifteen exports from the module in dllHandle, in a fixed sequence, and stores
    ''' each address and the delegate built from it. It returns NO_ERROR only when every lookup
    ''' succeeded. loadDll has to have succeeded first, because every lookup uses dllHandle.
    ''' </summary>
    Public Function loadFunctions() As RETURN_TYPE_ENUM
        Dim result As RETURN_TYPE_ENUM = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR

        putDebug("-> loadFunctions() - START" & vbNewLine)

        putDebug("   init")
        ' GetProcAddress matches export names exactly, case included. Each string here must
        ' therefore equal the name the library exports, or the pointer stays zero and result
        ' becomes DLL_ERROR.
        ptrUsbLightInit = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_init")
        If ptrUsbLightInit = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        ' This step is skipped when the pointer above is zero, leaving the delegate Nothing. The
        ' same holds for every binding below: a missing export only sets result, and the method
        ' carries on with the next one. As a result, DLL_ERROR means at least one export was not
        ' found, not which one.
        If ptrUsbLightInit <> IntPtr.Zero Then init = Marshal.GetDelegateForFunctionPointer(ptrUsbLightInit, GetType(func_USBLightDLL_Init))

        putDebug("   start")
        ptrUsbLightStart = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_startDLL")
        If ptrUsbLightStart = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        ' GetDelegateForFunctionPointer takes the Cdecl convention from the
        ' UnmanagedFunctionPointer attribute on the delegate type. Pairing an address with the
        ' wrong delegate type would therefore still bind, but it would pass arguments in the wrong
        ' shape at run time.
        If ptrUsbLightStart <> IntPtr.Zero Then start = Marshal.GetDelegateForFunctionPointer(ptrUsbLightStart, GetType(func_USBLightDLL_Start))

        putDebug("   readCpuTemp")
        ptrUsbLightReadCpuTemp = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_readCpuTemp")
        If ptrUsbLightReadCpuTemp = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightReadCpuTemp <> IntPtr.Zero Then readCpuTemp = Marshal.GetDelegateForFunctionPointer(ptrUsbLightReadCpuTemp, GetType(func_USBLightDLL_ReadCpuTemp))

        putDebug("   registerDeviceCallback")
        ptrUsbLightRegisterDeviceCallback = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_registerDeviceCallback")
        If ptrUsbLightRegisterDeviceCallback = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightRegisterDeviceCallback <> IntPtr.Zero Then registerDeviceCallback = Marshal.GetDelegateForFunctionPointer(ptrUsbLightRegisterDeviceCallback, GetType(func_USBLightDLL_registerDeviceCallback))


        putDebug("   getLedCurrentInfo")
        ptrUsbLightgetLedCurrentInfo = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_getLedCurrentInfo")
        If ptrUsbLightgetLedCurrentInfo = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightgetLedCurrentInfo <> IntPtr.Zero Then getLedCurrentInfo = Marshal.GetDelegateForFunctionPointer(ptrUsbLightgetLedCurrentInfo, GetType(func_USBLightDLL_getLedCurrentInfo))

        putDebug("   setLedCurrent")
        ptrUsbLightsetLedCurrent = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_setLedCurrent")
        If ptrUsbLightsetLedCurrent = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightsetLedCurrent <> IntPtr.Zero Then setLedCurrent = Marshal.GetDelegateForFunctionPointer(ptrUsbLightsetLedCurrent, GetType(func_USBLightDLL_setLedCurrent))

        putDebug("   setStrobo")
        ptrUsbLightsetStrobo = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_setStrobo")
        If ptrUsbLightsetStrobo = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightsetStrobo <> IntPtr.Zero Then setStrobo = Marshal.GetDelegateForFunctionPointer(ptrUsbLightsetStrobo, GetType(func_USBLightDLL_setStrobo))

        putDebug("   getStrobo")
        ptrUsbLightgetStrobo = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_getStrobo")
        If ptrUsbLightgetStrobo = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightgetStrobo <> IntPtr.Zero Then getStrobo = Marshal.GetDelegateForFunctionPointer(ptrUsbLightgetStrobo, GetType(func_USBLightDLL_getStrobo))

        putDebug("   detectFrequencySetFunction")
        ptrUsbLightdetectFrequencySetFunction = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_detectFrequencySetFunction")
        If ptrUsbLightdetectFrequencySetFunction = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightdetectFrequencySetFunction <> IntPtr.Zero Then detectFrequencySetFunction = Marshal.GetDelegateForFunctionPointer(ptrUsbLightdetectFrequencySetFunction, GetType(func_USBLightDLL_detectFrequencySetFunction))

        putDebug("   detectFrequencySetParam")
        ptrUsbLightdetectFrequencySetParam = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_detectFrequencySetParam")
        If ptrUsbLightdetectFrequencySetParam = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightdetectFrequencySetParam <> IntPtr.Zero Then detectFrequencySetParam = Marshal.GetDelegateForFunctionPointer(ptrUsbLightdetectFrequencySetParam, GetType(func_USBLightDLL_detectFrequencySetParam))

        putDebug("   registerCallback")
        ptrUsbLightRegisterCallback = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_registerCallback")
        If ptrUsbLightRegisterCallback = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightRegisterCallback <> IntPtr.Zero Then registerCallback = Marshal.GetDelegateForFunctionPointer(ptrUsbLightRegisterCallback, GetType(func_USBLightDLL_registerCallback))

        putDebug("   Stopp")
        ' The export is named stopDLL but is bound to the field stopp. closeDll depends on this
        ' particular binding.
        ptrUsbLightStop = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_stopDLL")
        If ptrUsbLightStop = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUsbLightStop <> IntPtr.Zero Then stopp = Marshal.GetDelegateForFunctionPointer(ptrUsbLightStop, GetType(func_USBLightDLL_Stop))


        putDebug("   checkDeviceUpdate")
        ptrUSBLightcheckDeviceUpdate = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_checkDeviceUpdate")
        If ptrUSBLightcheckDeviceUpdate = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUSBLightcheckDeviceUpdate <> IntPtr.Zero Then checkDeviceUpdate = Marshal.GetDelegateForFunctionPointer(ptrUSBLightcheckDeviceUpdate, GetType(func_USBLightDLL_checkDeviceUpdate))

        putDebug("   startDeviceUpdate")
        ptrUSBLightstartDeviceUpdate = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_startDeviceUpdate")
        If ptrUSBLightstartDeviceUpdate = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        If ptrUSBLightstartDeviceUpdate <> IntPtr.Zero Then startDeviceUpdate = Marshal.GetDelegateForFunctionPointer(ptrUSBLightstartDeviceUpdate, GetType(func_USBLightDLL_startDeviceUpdate))

        putDebug("   registerUpdateCallback")
        ptrUsbLightRegisterUpdateCallback = DllHandling.GetProcAddress(dllHandle, "StroboLightDLL_02_registerUpdateCallback")
        If ptrUsbLightRegisterUpdateCallback = IntPtr.Zero Then
            result = RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
            putDebug("[ FEHLER ]" & vbNewLine)
        Else
            putDebug("[   ok   ]" & vbNewLine)
        End If
        ' This is the last of the fifteen lookups. Any missing export has already set result to
        ' DLL_ERROR by this point, and no later step resets it.
        If ptrUsbLightRegisterUpdateCallback <> IntPtr.Zero Then registerUpdateCallback = Marshal.GetDelegateForFunctionPointer(ptrUsbLightRegisterUpdateCallback, GetType(func_USBLightDLL_registerUpdateCallback))


        putDebug("-> loadFunctions() - ENDE" & vbNewLine)

        ' If two exports are missing, the caller still sees a single DLL_ERROR. The delegate
        ' fields that are still Nothing show which bindings failed.
        Return result
    End Function

    ''' <summary>
    ''' Stops the library through stopp, frees the module and zeroes dllHandle. A second call after
    ''' that does nothing, because the handle test fails. result is never assigned, so the method
    ''' returns the enum's default, NO_ERROR, on every path.
    ''' </summary>
    Public Function closeDll() As RETURN_TYPE_ENUM
        Dim result As RETURN_TYPE_ENUM

        Try
            If dllHandle <> IntPtr.Zero Then
                putDebug("stoppe DLL" & vbNewLine)
                ' If stopp is Nothing or throws, control jumps to the Catch before FreeLibrary.
                ' The module then stays loaded and dllHandle keeps its value, so a later closeDll
                ' tries the whole sequence again.
                stopp.Invoke
                putDebug("gebe DLL frei" & vbNewLine)
                ' The library is freed whatever code stopp returned, because that code is never
                ' read.
                DllHandling.FreeLibrary(dllHandle)
                ' Zeroing the handle right after freeing makes later closeDll calls skip both
                ' stopp and FreeLibrary.
                dllHandle = IntPtr.Zero
            End If
        Catch ex As Exception
            ' Any exception from stopp or FreeLibrary is shown to the user in a message box and
            ' not passed on. The caller learns nothing about it from the return value.
            MsgBox(ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Each field is public because Dim inside a Structure declares public fields. The String
    ''' fields hold references, so this type is not meant to be passed to the native functions
    ''' directly.
    ''' </summary>
    Public Structure NetUsbLight_Device_Struct
        Dim DevSerNumber As String
        Dim DevStatus As String
        Dim detectedFrequency As Long
        Dim sleep As Integer
        Dim micUID As Integer
        Dim LEDUID As Boolean
        Dim isLightOK As Boolean
        Dim isStroboOK As Boolean
        End Structure
    ''' <summary>
    ''' There is a single device record per instance. CheckUpdate and StartUpdate both read
    ''' DevSerNumber from it, so it must be filled in before either is called. If it is unset, the
    ''' serial number is Nothing and reaches the library as a null string pointer.
    ''' </summary>
    Public NetUsbLight_Device As NetUsbLight_Device_Struct

    ''' <summary>
    ''' Returns "Update" when checkDeviceUpdate reports NO_ERROR and "NOUpdate" for any other code.
    ''' If the call throws, for example because the delegate was never bound, the empty Catch leaves
    ''' the initial empty string, so callers have to handle three outcomes.
    ''' </summary>
    Public Function CheckUpdate() As String
            Dim CheckIfUpdate As String = ""
            Try
                putDebug("Dll-checkDeviceUpdate()...")
                Dim result As RETURN_TYPE_ENUM
                ' Only the return code is read here. Any update details the library sends would
                ' come through the update callback, not through this call.
                result = checkDeviceUpdate.Invoke(NetUsbLight_Device.DevSerNumber)

                ' NO_ERROR is taken to mean an update exists. Every error code, including
                ' ILLEGAL_DEVICE or UPDATE_SERVER_NOT_AVAILABLE, is reported as "NOUpdate".
                If result = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
                    putDebug("Update vorhanden" & vbNewLine)
                    CheckIfUpdate = "Update"
                Else
                    putDebug("KEIN Update vorhanden" & vbNewLine & "Grund: [ " & parseDllError(result) & " ]" & vbNewLine)
                    CheckIfUpdate = "NOUpdate"
                End If
            Catch ex As Exception
            End Try
            Return CheckIfUpdate
        End Function

    ''' <summary>
    ''' Returns "OK" when startDeviceUpdate reports NO_ERROR and "FALSE" for any other code. When
    ''' the call throws, the user sees a message box and the result stays the empty string.
    ''' </summary>
    Public Function StartUpdate() As String
        Dim updateStarted As String = ""
        Try
            putDebug("Dll-startDeviceUpdate()...")
            Dim result As RETURN_TYPE_ENUM
            ' The call returns once the library hands back its code. Progress and completion would
            ' have to come through the update callback, whose values parseUpdateInfo formats.
            result = startDeviceUpdate.Invoke(NetUsbLight_Device.DevSerNumber)

            If result = RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR Then
                putDebug("Update vorhanden" & vbNewLine)
                updateStarted = "OK"
            Else
                putDebug("Fehler bei Update" & vbNewLine & "Grund: [ " & parseDllError(result) & " ]" & vbNewLine)
                updateStarted = "FALSE"
            End If
        Catch ex As Exception
            MsgBox("Fehler")
        End Try
        Return updateStarted
    End Function

    ''' <summary>
    ''' Maps each RETURN_TYPE_ENUM member to a short label. Any other integer the library returns
    ''' falls to the Case Else text, so the method never returns an empty string.
    ''' </summary>
    Public Function parseDllError(ByVal dllError As RETURN_TYPE_ENUM) As String
        Dim result As String = ""
        Select Case dllError
            Case RETURN_TYPE_ENUM.RETURN_TYPE__DLL_ERROR
                result = "DLL-Error"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__NO_ERROR
                result = "OK"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__ILLEGAL_CALLBACK_TYPE
                result = "Illegal Callback Type"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__ILLEGAL_DEVICE
                result = "Illegal Device"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__PARAMETER_ERROR
                result = "Parameter Error"
            Case RETURN_TYPE_ENUM.RETURN_TYPE__UPDATE_SERVER_NOT_AVAILABLE
                result = "Update Server not Available"
            Case Else
                result = "unbekannt"
        End Select
        Return result
    End Function
    ''' <summary>
    ''' The results act as a two-bit set: MIC1 alone gives 1, MIC2 alone gives 2, and both give 1 +
    ''' 2 = 3. UNCONNECTED, WRONG_CONNECTED, WRONG_LED_SAFE_DETECTED and any unlisted value keep the
    ''' initial -1.
    ''' </summary>
    Public Function parseUIDMIC(ByVal uidmicValue As UID_MIC_ENUM) As Integer
        Dim result As Integer = -1
        Select Case uidmicValue
            Case UID_MIC_ENUM.USB_LIGHT_DLL_01_UID_MIC__MIC1_MIC2
                result = 3
            Case UID_MIC_ENUM.USB_LIGHT_DLL_01_UID_MIC__MIC1_NO_MIC2
                result = 1
            Case UID_MIC_ENUM.USB_LIGHT_DLL_01_UID_MIC__MIC2_NO_MIC1
                result = 2
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Only LED_WITHOUT_LED_SAFE yields True. The two explicit False cases and any value outside
    ''' the enum all leave the initial False, so a result of False cannot tell these cases apart.
    ''' </summary>
    Public Function parseUIDLED(ByVal uidmicValue As UID_LED_ENUM) As Boolean
        Dim result As Boolean = False
        Select Case uidmicValue
            Case UID_LED_ENUM.USB_LIGHT_DLL_01_UID_LED__UNCONNECTED
                result = False
            Case UID_LED_ENUM.USB_LIGHT_DLL_01_UID_LED__WRONG_CONNECTED
                result = False
            Case UID_LED_ENUM.USB_LIGHT_DLL_01_UID_LED__LED_WITHOUT_LED_SAFE
                result = True
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Every branch assigns result, including Case Else for values the library might send outside
    ''' the enum. No path returns Nothing.
    ''' </summary>
    Public Function parseDeviceInfo(ByVal devInfo As DEVICE_INFO_ENUM) As String
        Dim result As String
        Select Case devInfo
            Case DEVICE_INFO_ENUM.USB_LIGHT_DLL_01_DEVICE_INFO__ERROR
                result = "ERROR"
            Case DEVICE_INFO_ENUM.USB_LIGHT_DLL_01_DEVICE_INFO__ILLEGAL_SERIAL_NMB
                result = "ILLEGAL_SERIAL_NMB"
            Case DEVICE_INFO_ENUM.USB_LIGHT_DLL_01_DEVICE_INFO__INKOMPATIBEL
                result = "INKOMPATIBEL"
            Case DEVICE_INFO_ENUM.USB_LIGHT_DLL_01_DEVICE_INFO__LEGAL_DEVICE
                result = "LEGAL_DEVICE"
            Case DEVICE_INFO_ENUM.USB_LIGHT_DLL_01_DEVICE_INFO__UPDATE
                result = "UPDATE"
            Case Else
                result = "UNBEKANNT"
        End Select
        Return result
    End Function

    ''' <summary>
    ''' UPDATE_AVAILABLE gives "UPDATE", the same text parseDeviceInfo gives for the DEVICE_INFO
    ''' UPDATE state. Which enum a string came from can only be told by the method that produced it.
    ''' </summary>
    Public Function parseUpdateInfo(ByVal updateInfo As UPDATE_INFO_ENUM) As String
        Dim result As String
        Select Case updateInfo
            Case UPDATE_INFO_ENUM.USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_AVAILABLE
                result = "UPDATE"
            Case UPDATE_INFO_ENUM.USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_DONE
                result = "UPDATE DONE"
            Case UPDATE_INFO_ENUM.USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_ERROR
                result = "UPDATE ERROR"
            Case UPDATE_INFO_ENUM.USB_LIGHT_DLL_01_UPDATE_INFO__UPDATE_NOT_AVAILABLE
                result = "NO UPDATE"
            Case Else
                result = "UNBEKANNT"
        End Select
        Return result
    End Function
End Class
