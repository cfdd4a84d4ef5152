Option Explicit On
Option Strict On

Imports System.Text
Friend Class NET_CH04_API
    Declare Function NET_CH04_API_Init Lib "CH04U3SDK.dll" () As Integer
    Declare Function NET_CH04_API_Open Lib "CH04U3SDK.dll" (ByVal cameraindex As Integer, ByVal rollBuf As Boolean) As Integer
    Declare Function NET_CH04_API_Close Lib "CH04U3SDK.dll" (ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Unlike the Destroy functions in the other classes, which take no arguments, this one takes a
    ''' camera index.
    ''' </summary>
    Declare Function NET_CH04_API_Destroy Lib "CH04U3SDK.dll" (ByVal cameraindex As Integer) As Integer
    Declare Function NET_CH04_API_GetSdkVersion Lib "CH04U3SDK.dll" (ByVal apiVersion As StringBuilder) As Object
    ''' <summary>
    ''' KeyStatus and KeyCodes share one signature; each writes into the caller-sized StringBuilder
    ''' for the given camera index.
    ''' </summary>
    Declare Function NET_CH04_API_GetKeyStatus Lib "CH04U3SDK.dll" (ByVal cameraindex As Integer, ByVal KeyData As StringBuilder) As Integer
    Declare Function NET_CH04_API_GetKeyCodes Lib "CH04U3SDK.dll" (ByVal cameraindex As Integer, ByVal KeyData As StringBuilder) As Integer
End Class
