Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Each Declare here binds to an export of NET_USBIO.dll. Declare members of a class are implicitly
''' Shared, so callers invoke them through the class name without creating an instance.
''' </summary>
Friend Class LCAMUSB_1120

    ''' <summary>
    ''' nGPIO is passed ByRef, so the native function receives its address and whatever it writes
    ''' there is visible to the caller after the call; the Integer return value is separate from it.
    ''' </summary>
    Declare Function NET_USBIO_API_GetReg Lib "NET_USBIO.dll" _
     (ByVal x1 As Integer, ByVal x2 As Integer, ByRef nGPIO As Integer) As Integer
    ''' <summary>
    ''' Declare resolves the DLL lazily, on the first call to one of its functions, so an absent DLL
    ''' shows up as a DllNotFoundException at that call rather than when the class is first
    ''' referenced.
    ''' </summary>
    Declare Function NET_USBIO_API_Init Lib "NET_USBIO.dll" () As Integer
    Declare Function NET_USBIO_API_Open Lib "NET_USBIO.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Close Lib "NET_USBIO.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Destroy Lib "NET_USBIO.dll" () As Integer
End Class

''' <summary>
''' These are the same five signatures as LCAMUSB_1120 but bound to NET_USBIO_EMP.dll, so callers
''' select the library by selecting the class; both can be loaded together because each Declare
''' names its own DLL.
''' </summary>
Friend Class LCAMUSB_2860
    Declare Function NET_USBIO_API_GetReg Lib "NET_USBIO_EMP.dll" _
       (ByVal x1 As Integer, ByVal x2 As Integer, ByRef nGPIO As Integer) As Integer
    Declare Function NET_USBIO_API_Init Lib "NET_USBIO_EMP.dll" () As Integer
    Declare Function NET_USBIO_API_Open Lib "NET_USBIO_EMP.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Close Lib "NET_USBIO_EMP.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Destroy Lib "NET_USBIO_EMP.dll" () As Integer
End Class

Friend Class NET_USBIOE_API

    ''' <summary>
    ''' A ByVal Byte array is marshaled as a pointer to its first element, and its length is not
    ''' passed, so the array must be at least as long as the native code reads.
    ''' </summary>
    Declare Function NET_USB_API_APT_Set Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal() As Byte) As Boolean
    ''' <summary>
    ''' A StringBuilder passed ByVal works as an output buffer: the caller sets its capacity before
    ''' the call and the native code writes into it, using Declare's default ANSI string marshaling.
    ''' </summary>
    Declare Function NET_USB_API_APT_Get Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal As StringBuilder) As Boolean
    ''' <summary>
    ''' Here the version comes back through a StringBuilder, while NET_USB_API declares the same
    ''' export name with a ByRef Integer, so the two classes are not interchangeable for this call.
    ''' </summary>
    Declare Function NET_USB_API_GetApiVersion Lib "NET_USBIOE_API.dll" (ByRef PINT As StringBuilder) As Integer
    ''' <summary>
    ''' The Boolean return is marshaled as a 4-byte Win32 BOOL, where any nonzero value becomes
    ''' True.
    ''' </summary>
    Declare Function NET_USB_API_CamVersion Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByRef nCamVers As IntPtr) As Boolean

    Declare Function NET_USB_API_Init Lib "NET_USBIOE_API.dll" () As Integer
    Declare Function NET_USB_API_Close Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USB_API_Open Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal bUserPreview As Boolean, ByVal hPreviewWnd As IntPtr, ByVal bUserCallBack As Boolean) As Integer
    Declare Function NET_USB_API_Destroy Lib "NET_USBIOE_API.dll" () As Integer
    Declare Function NET_USB_API_Config Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal nPrevWidth As Integer, ByVal nPrevHeight As Integer) As Integer
    Declare Function NET_USB_API_GetNames Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal nCamName As StringBuilder) As Integer
    Declare Function NET_USB_API_WB_Auto Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal puc_Busy As StringBuilder) As Boolean

End Class

''' <summary>
''' This class declares the same eleven export names as NET_USBIOE_API, against NET_USB_API.dll, and
''' adds Start, Stop and GetUSBKey.
''' </summary>
Friend Class NET_USB_API

    Declare Function NET_USB_API_APT_Set Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal() As Byte) As Boolean
    Declare Function NET_USB_API_APT_Get Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal As StringBuilder) As Boolean
    Declare Function NET_USB_API_GetApiVersion Lib "NET_USB_API.dll" (ByRef PINT As Integer) As Integer
    Declare Function NET_USB_API_CamVersion Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByRef nCamVers As IntPtr) As Boolean

    Declare Function NET_USB_API_Init Lib "NET_USB_API.dll" () As Integer
    Declare Function NET_USB_API_Close Lib "NET_USB_API.dll" (ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' hPreviewWnd is an IntPtr, so it stays pointer-sized in both 32-bit and 64-bit processes.
    ''' </summary>
    Declare Function NET_USB_API_Open Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal bUserPreview As Boolean, ByVal hPreviewWnd As IntPtr, ByVal bUserCallBack As Boolean) As Integer
    Declare Function NET_USB_API_Destroy Lib "NET_USB_API.dll" () As Integer
    Declare Function NET_USB_API_Config Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal nPrevWidth As Integer, ByVal nPrevHeight As Integer) As Integer
    Declare Function NET_USB_API_GetNames Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal nCamName As StringBuilder) As Integer
    Declare Function NET_USB_API_WB_Auto Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal puc_Busy As StringBuilder) As Boolean
    Declare Function NET_USB_API_Start Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer) As Integer
    Declare Function NET_USB_API_Stop Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer) As Integer

    Declare Function NET_USB_API_GetUSBKey Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal puc_KEYSTAT As StringBuilder) As Boolean

End Class
