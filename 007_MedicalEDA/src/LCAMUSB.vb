Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

Friend Class LCAMUSB_1120

    Declare Function NET_USBIO_API_GetReg Lib "NET_USBIO.dll" _
     (ByVal x1 As Integer, ByVal x2 As Integer, ByRef nGPIO As Integer) As Integer
    Declare Function NET_USBIO_API_Init Lib "NET_USBIO.dll" () As Integer
    Declare Function NET_USBIO_API_Open Lib "NET_USBIO.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Close Lib "NET_USBIO.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Destroy Lib "NET_USBIO.dll" () As Integer
End Class

Friend Class LCAMUSB_2860
    Declare Function NET_USBIO_API_GetReg Lib "NET_USBIO_EMP.dll" _
       (ByVal x1 As Integer, ByVal x2 As Integer, ByRef nGPIO As Integer) As Integer
    Declare Function NET_USBIO_API_Init Lib "NET_USBIO_EMP.dll" () As Integer
    Declare Function NET_USBIO_API_Open Lib "NET_USBIO_EMP.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Close Lib "NET_USBIO_EMP.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USBIO_API_Destroy Lib "NET_USBIO_EMP.dll" () As Integer
End Class

Friend Class NET_USBIOE_API

    Declare Function NET_USB_API_APT_Set Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal() As Byte) As Boolean
    Declare Function NET_USB_API_APT_Get Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal As StringBuilder) As Boolean
    Declare Function NET_USB_API_GetApiVersion Lib "NET_USBIOE_API.dll" (ByRef PINT As StringBuilder) As Integer
    Declare Function NET_USB_API_CamVersion Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByRef nCamVers As IntPtr) As Boolean

    Declare Function NET_USB_API_Init Lib "NET_USBIOE_API.dll" () As Integer
    Declare Function NET_USB_API_Close Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USB_API_Open Lib "NET_USBIOE_API.dll" (ByVal nIndex As Integer, ByVal bUserPreview As Boolean, ByVal hPreviewWnd As IntPtr, ByVal bUserCallBack As Boolean) As Integer
    Declare Function NET_USB_API_Destroy Lib "NET_USBIOE_API.dll" () As Integer
    Declare Function NET_USB_API_Config Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal nPrevWidth As Integer, ByVal nPrevHeight As Integer) As Integer
    Declare Function NET_USB_API_GetNames Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal nCamName As StringBuilder) As Integer
    Declare Function NET_USB_API_WB_Auto Lib "NET_USBIOE_API.dll" (ByVal nCamIndex As Integer, ByVal puc_Busy As StringBuilder) As Boolean

End Class

Friend Class NET_USB_API

    Declare Function NET_USB_API_APT_Set Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal() As Byte) As Boolean
    Declare Function NET_USB_API_APT_Get Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal puc_AptVal As StringBuilder) As Boolean
    Declare Function NET_USB_API_GetApiVersion Lib "NET_USB_API.dll" (ByRef PINT As Integer) As Integer
    Declare Function NET_USB_API_CamVersion Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByRef nCamVers As IntPtr) As Boolean

    Declare Function NET_USB_API_Init Lib "NET_USB_API.dll" () As Integer
    Declare Function NET_USB_API_Close Lib "NET_USB_API.dll" (ByVal nIndex As Integer) As Integer
    Declare Function NET_USB_API_Open Lib "NET_USB_API.dll" (ByVal nIndex As Integer, ByVal bUserPreview As Boolean, ByVal hPreviewWnd As IntPtr, ByVal bUserCallBack As Boolean) As Integer
    Declare Function NET_USB_API_Destroy Lib "NET_USB_API.dll" () As Integer
    Declare Function NET_USB_API_Config Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal nPrevWidth As Integer, ByVal nPrevHeight As Integer) As Integer
    Declare Function NET_USB_API_GetNames Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal nCamName As StringBuilder) As Integer
    Declare Function NET_USB_API_WB_Auto Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal puc_Busy As StringBuilder) As Boolean
    Declare Function NET_USB_API_Start Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer) As Integer
    Declare Function NET_USB_API_Stop Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer) As Integer

    Declare Function NET_USB_API_GetUSBKey Lib "NET_USB_API.dll" (ByVal nCamIndex As Integer, ByVal puc_KEYSTAT As StringBuilder) As Boolean

End Class


Module LCAMUSBModule
    Public Const NET_CH04_SUCCESS As Integer = 0
    Public Const NET_CH04_ERROR As Integer = 1
    Public Const NET_CH04_NONE As Integer = 2


    Public Function _open_NET_USBIOE_API() As String
        Dim anIntReturnValue As Integer
        Dim nRet As Integer = 0

        _open_NET_USBIOE_API = "OK"

        nRet = 0
        Try
            nRet = NET_USBIOE_API.NET_USB_API_Init
            anIntReturnValue = nRet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        nRet = 0
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        nRet = 0
        Try
            nRet = NET_USBIOE_API.NET_USB_API_Open(0, False, 0, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Public Function _close_NET_USBIOE_API() As String
        Dim nRet As Integer = 0

        _close_NET_USBIOE_API = "OK"

        Try
            nRet = NET_USBIOE_API.NET_USB_API_Close(0)
            nRet = NET_USBIOE_API.NET_USB_API_Destroy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Public Function _NET_USBIOE_API_APT_Get() As Integer
        Dim puc_apt As New StringBuilder(0)
        Dim apt_val(0) As Char


        _NET_USBIOE_API_APT_Get = 0
        Try
            NET_USBIOE_API.NET_USB_API_APT_Get(0, puc_apt)

            apt_val(0) = puc_apt(0).ToString

            _NET_USBIOE_API_APT_Get = Asc(apt_val(0))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function _NET_USB_API_APT_Get() As Integer
        Dim puc_apt As New StringBuilder(0)
        Dim apt_val(0) As Char


        _NET_USB_API_APT_Get = 0
        Try
            NET_USB_API.NET_USB_API_APT_Get(0, puc_apt)

            apt_val(0) = puc_apt(0).ToString
            _NET_USB_API_APT_Get = Asc(apt_val(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function _NET_USBIOE_API_APT_Set(ByVal _Value As Integer) As Integer
        Dim nRet As Integer = 0
        Dim _sbValue As New StringBuilder(_Value.ToString)
        Dim apt_val(0) As Byte


        If _sbValue.Length = 1 Then
            apt_val(0) = CByte(_sbValue(0).ToString)
        Else
            apt_val(0) = CByte(_sbValue(0).ToString & _sbValue(1).ToString)
        End If

        Try
            NET_USBIOE_API.NET_USB_API_APT_Set(0, apt_val)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function _NET_USB_API_APT_Set(ByVal _Value As Integer) As Integer
        Dim nRet As Integer = 0
        Dim _sbValue As New StringBuilder(_Value.ToString)
        Dim apt_val(0) As Byte


        If _sbValue.Length = 1 Then
            apt_val(0) = CByte(_sbValue(0).ToString)
        Else
            apt_val(0) = CByte(_sbValue(0).ToString & _sbValue(1).ToString)
        End If

        Try
            NET_USB_API.NET_USB_API_APT_Set(0, apt_val)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    Public Function _NET_USBIOE_API_WB_Auto() As Integer
        Dim puc_Busy As New StringBuilder(0)
        Dim apt_val(0) As Char

        _NET_USBIOE_API_WB_Auto = 0
        Try
            NET_USBIOE_API.NET_USB_API_WB_Auto(0, puc_Busy)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function _NET_USB_API_WB_Auto() As Integer
        Dim puc_Busy As New StringBuilder(0)
        Dim apt_val(0) As Char

        _NET_USB_API_WB_Auto = 0
        Try
            NET_USB_API.NET_USB_API_WB_Auto(0, puc_Busy)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Module
