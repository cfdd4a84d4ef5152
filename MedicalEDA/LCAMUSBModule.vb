' Drives several camera and USB button devices through calls chosen by a device name string, with
' a separate set of helpers for NET_USBIOE_API. A device is initialised and opened with
' _open_LCAM_Button, polled with _read_LCAM_Button, and closed then destroyed with
' _close_LCAM_Button, in that order. The open and close routines report failure as a message
' string that is empty on success. The read routine reduces each device's answer to a status code
' in which 1 means pressed. The remaining helpers wrap single NET_USBIOE_API and NET_USB_API calls
' (APT get and set, WB_Auto, button read) and show exceptions in a message box.
Imports System.Runtime.InteropServices
Imports System.Text


Module LCAMUSBModule
    Public Const NET_CH04_SUCCESS = 0
    Public Const NET_CH04_ERROR = 1
    Public Const NET_CH04_NONE = 2
    ' Number of devices that NET_USB_API_Init reported; bounds the name scan in _open_LCAM_Button.
    Public device_count As Integer

    ''' <summary>
    ''' Returns "" on success or an error text; an Open failure overwrites the Init message. An
    ''' unrecognised name matches no Case, so ret_int stays 0 and only the "NO DEVICE" text is
    ''' returned.
    ''' </summary>
    Public Function _open_LCAM_Button(ByVal VideodevName As String) As String

        On Error Resume Next

        Dim msg1 As String
        Dim AllReady As Boolean
        Dim tmp_strb As StringBuilder
        Dim ret As Integer
        Dim ret_int As Integer = 0
        Dim i As Integer
        msg1 = ""
        i = 0
        AllReady = False


        Dim _case_value_str As String = ""
        _case_value_str = VideodevName
        ret_int = 0
        ' The Init result is treated as a device count, so 0 means nothing was found.
        Select Case _case_value_str
            Case "USB_1120"
                ret_int = LCAMUSB_1120.NET_USBIO_API_Init
            Case "USB_2860"
                ret_int = LCAMUSB_2860.NET_USBIO_API_Init
            Case "USB 2860 Device"
                ret_int = NET_USB_API.NET_USB_API_Init
                i = ret_int
                device_count = ret_int
            Case "NET CH04"
                ret_int = NET_CH04_API.NET_CH04_API_Init
            Case "NET HDC1330 camera"
                ret_int = NET_CH04_API.NET_CH04_API_Init
        End Select
        If ret_int = 0 Then
            msg1 = "NET_USBIO_API_Init: NO DEVICE"
        End If

        ' Reset so the Init count is not mistaken for an Open error code.
        ret_int = 0
        Select Case _case_value_str
            Case "USB_1120"
                ret_int = LCAMUSB_1120.NET_USBIO_API_Open(0)
            Case "USB_2860"
                ret_int = LCAMUSB_2860.NET_USBIO_API_Open(0)
            Case "USB 2860 Device"
                tmp_strb = New StringBuilder(50)
                ' Looks for a device whose reported name equals the requested name; a nonzero
                ' GetNames result is skipped. The StringBuilder is reused with a capacity of 50.
                For i = 0 To device_count - 1
                    ret_int = NET_USB_API.NET_USB_API_GetNames(i, tmp_strb)
                    If ret_int <> 0 Then
                    Else
                        If _case_value_str = tmp_strb.ToString Then
                            AllReady = True
                        End If
                    End If
                Next
                If AllReady = True Then
                    ' Opens index 0 whichever index matched, passing the main form's window
                    ' handle.
                    ret_int = NET_USB_API.NET_USB_API_Open(0, False, frmMain.Handle, False)
                Else
                    msg1 = "NET_USBIO_API_Open: Error Init Cam"
                End If
            Case "NET CH04"
                ret_int = NET_CH04_API.NET_CH04_API_Open(0, True)
            Case "NET HDC1330 camera"
                ret_int = NET_CH04_API.NET_CH04_API_Open(0, True)
        End Select
        ' Any nonzero Open result counts as failure.
        If ret_int <> 0 Then
            msg1 = "NET_USBIO_API_Open: Error Init Cam"
        End If
        _open_LCAM_Button = msg1
    End Function

    ''' <summary>
    ''' Unknown names leave ret at 0 and return "".
    ''' </summary>
    Public Function _close_LCAM_Button(ByVal VideodevName As String) As String
        On Error Resume Next
        Dim ret As Integer
        Dim CaseString As String = ""
        Dim msg1 As String
        msg1 = ""

        CaseString = VideodevName

        Select Case CaseString
            Case "USB_1120" 'usbio up board
                ret = LCAMUSB_1120.NET_USBIO_API_Close(0)
            Case "USB_2860" 'usbio up board
                ret = LCAMUSB_2860.NET_USBIO_API_Close(0)
            Case "USB 2860 Device"
                ret = NET_USB_API.NET_USB_API_Close(0)
            Case "NET CH04"
                ret = NET_CH04_API.NET_CH04_API_Close(0)
            Case "NET HDC1330 camera"
                ret = NET_CH04_API.NET_CH04_API_Close(0)
        End Select

        If ret <> 0 Then
            msg1 = "NET_USBIO_API_Close: Error Close Cam"
        End If

        ' Destroy runs even when Close failed, and its result is not reported.
        Select Case CaseString
            Case "USB_1120"
                ret = LCAMUSB_1120.NET_USBIO_API_Destroy()
            Case "USB_2860"
                ret = LCAMUSB_2860.NET_USBIO_API_Destroy()
            Case "USB 2860 Device"
                ret = NET_USB_API.NET_USB_API_Destroy()
            Case "NET CH04"
                ret = NET_CH04_API.NET_CH04_API_Destroy(0)
            Case "NET HDC1330 camera"
                ret = NET_CH04_API.NET_CH04_API_Destroy(0)
        End Select
        _close_LCAM_Button = msg1
    End Function

    ''' <summary>
    ''' Each device branch sets ret, and only ret = 1 yields True. USB_1120 and USB_2860 read
    ''' register 1 into ret. "USB 2860 Device" maps a button length of 3 to 1 and 0 to 3, so lengths
    ''' 1 or 2 leave ret at 0 and return False.
    ''' </summary>
    Public Function _read_LCAM_Button(ByVal VideodevName As String, Optional ByVal sender As String = "") As Boolean
        On Error Resume Next
        Dim ret As Integer
        Dim ret_int As Integer
        Dim i As Integer = 0
        Dim return_value As Boolean
        Dim strresult As String
        Dim IntVar As Integer

        Dim tmp_strb As StringBuilder
        Dim tmp2_strb As StringBuilder
        Dim enteressigneingelesen As Boolean
        Dim _case_value_str As String = ""
        enteressigneingelesen = False
        ' Cleared on each call so it describes only this read.
        _GlobalDebugText = ""


        _case_value_str = VideodevName

        ' Both network camera names share one Case branch.
        If VideodevName = "NET CH04" Or VideodevName = "NET HDC1330 camera" Then
            _case_value_str = "NETHDCAM"
        End If

        Select Case _case_value_str
            Case "USB_1120"
                ret_int = LCAMUSB_1120.NET_USBIO_API_GetReg(0, 1, ret)
            Case "USB_2860"
                ret_int = LCAMUSB_2860.NET_USBIO_API_GetReg(0, 1, ret)
            Case "USB 2860 Device"

                i = _NET_USB_API_GetButton()

                If i = 3 Then
                    ret = 1
                End If
                If i = 0 Then
                    ret = 3
                End If

            Case "NETHDCAM"
                tmp_strb = New StringBuilder(2)
                tmp2_strb = New StringBuilder(20)
                strresult = sender & " " & Now() & "VorReadLcam"
                ' Appends a timestamped line naming the sender to usb.txt in the temp folder
                ' before each read; file number 111 is opened and closed around each write.
                FileOpen(111, IO.Path.Combine(IO.Path.GetTempPath(), "usb.txt"), OpenMode.Append)
                WriteLine(111, strresult)
                FileClose(111)
                ret_int = NET_CH04_API.NET_CH04_API_GetKeyStatus(0, tmp_strb) 'this is Keystrokes
                _GlobalDebugText = Now() & " - " & ret_int & "//" & "Length:" & tmp_strb.Length
                If tmp_strb.Length > 0 Then
                    strresult = sender & " " & Now() & _
                                ";NET CH04 camera" & ";returnvalue: " & ret_int & _
                                ";keydata: " & "[" & tmp_strb.ToString & "]"

                    ' Asc of the whole string gives the code of its first character.
                    strresult = strresult & ";ASC:" & Asc(tmp_strb.ToString) & ";"

                    ' Only a one-character result with code 2 counts as a press; longer results
                    ' are logged but never set ret.
                    If tmp_strb.Length = 1 Then
                        strresult = strresult & " 1=[" & Asc(tmp_strb.Chars(0)) & "]"
                        If Asc(tmp_strb.Chars(0)) = 2 Then
                            enteressigneingelesen = True
                        End If
                    End If

                    ' For a one-character result, Chars(1) raises and On Error Resume Next skips
                    ' the " 2=" line, so the log shows only the "1=" part, added twice.
                    strresult = strresult & " 1=[" & Asc(tmp_strb.Chars(0)) & "]"
                    strresult = strresult & " 2=[" & Asc(tmp_strb.Chars(1)) & "]"
                    _GlobalDebugText = strresult
                    If enteressigneingelesen = True Then
                        ret = 1
                    End If
                    FileOpen(111, IO.Path.Combine(IO.Path.GetTempPath(), "usb.txt"), OpenMode.Append)
                    WriteLine(111, strresult)
                    FileClose(111)

                End If
        End Select
        _read_LCAM_Button = False
        If ret = 3 Then
            _read_LCAM_Button = False
        ElseIf ret = 1 Then
            _read_LCAM_Button = True
        End If
    End Function

    ''' <summary>
    ''' Returns "OK" whatever Init and Open return; only exceptions are surfaced, by message box.
    ''' Open passes 0 as the window handle.
    ''' </summary>
    Public Function _open_NET_USBIOE_API() As String

        Dim ret As Integer

        Dim ret_int As Integer = 0


        _open_NET_USBIOE_API = "OK"
        ret_int = 0
        Try
            ret_int = NET_USBIOE_API.NET_USB_API_Init
            ret = ret_int
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
        ret_int = 0
        Try
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
        ret_int = 0
        Try
            ret_int = NET_USBIOE_API.NET_USB_API_Open(0, False, 0, False)
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Both calls share one Try, so Destroy is skipped if Close throws; the result is always "OK".
    ''' </summary>
    Public Function _close_NET_USBIOE_API() As String
        Dim ret As Integer = 0
        _close_NET_USBIOE_API = "OK"
        Try
            ret = NET_USBIOE_API.NET_USB_API_Close(0)
            ret = NET_USBIOE_API.NET_USB_API_Destroy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the character code of the first character written by the API, or 0 after any
    ''' exception, which is shown in a message box.
    ''' </summary>
    Public Function _NET_USBIOE_API_APT_Get() As Integer
        Dim tmp_strb As New StringBuilder(0)
        Dim tmp_Value(0) As Char
        _NET_USBIOE_API_APT_Get = 0

        Try
            NET_USBIOE_API.NET_USB_API_APT_Get(0, tmp_strb)
            tmp_Value(0) = tmp_strb.Chars(0).ToString
            _NET_USBIOE_API_APT_Get = Asc(tmp_Value(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same as _NET_USBIOE_API_APT_Get but through NET_USB_API.
    ''' </summary>
    Public Function _NET_USB_API_APT_Get() As Integer
        Dim tmp_strb As New StringBuilder(0)
        Dim tmp_Value(0) As Char
        _NET_USB_API_APT_Get = 0

        Try
            NET_USB_API.NET_USB_API_APT_Get(0, tmp_strb)
            tmp_Value(0) = tmp_strb.Chars(0).ToString
            _NET_USB_API_APT_Get = Asc(tmp_Value(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sends the value's first two decimal digits as one byte: 7 sends 7, 42 sends 42, and 123
    ''' sends 12. The function always returns 0.
    ''' </summary>
    Public Function _NET_USBIOE_API_APT_Set(ByVal _Value As Integer) As Integer

        Dim tmp_strb As New StringBuilder(_Value.ToString)
        Dim tmp_Value(0) As Byte
        _NET_USBIOE_API_APT_Set = 0
        If tmp_strb.Length = 1 Then
            tmp_Value(0) = tmp_strb.Chars(0).ToString
        Else
            tmp_Value(0) = tmp_strb.Chars(0).ToString & tmp_strb.Chars(1).ToString
        End If
        Try
            NET_USBIOE_API.NET_USB_API_APT_Set(0, tmp_Value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same digit handling as _NET_USBIOE_API_APT_Set but through NET_USB_API.
    ''' </summary>
    Public Function _NET_USB_API_APT_Set(ByVal _Value As Integer) As Integer

        Dim tmp_strb As New StringBuilder(_Value.ToString)
        Dim tmp_Value(0) As Byte
        _NET_USB_API_APT_Set = 0
        If tmp_strb.Length = 1 Then
            tmp_Value(0) = tmp_strb.Chars(0).ToString
        Else
            tmp_Value(0) = tmp_strb.Chars(0).ToString & tmp_strb.Chars(1).ToString
        End If
        Try
            NET_USB_API.NET_USB_API_APT_Set(0, tmp_Value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Triggers WB_Auto on device 0 and returns 0; the buffer's contents are not read.
    ''' </summary>
    Public Function _NET_USBIOE_API_WB_Auto() As Integer
        Dim tmp_strb As New StringBuilder(0)
        Dim tmp_Value(0) As Char
        _NET_USBIOE_API_WB_Auto = 0

        Try
            NET_USBIOE_API.NET_USB_API_WB_Auto(0, tmp_strb)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same as _NET_USBIOE_API_WB_Auto but through NET_USB_API.
    ''' </summary>
    Public Function _NET_USB_API_WB_Auto() As Integer
        Dim tmp_strb As New StringBuilder(0)
        Dim tmp_Value(0) As Char
        _NET_USB_API_WB_Auto = 0

        Try
            NET_USB_API.NET_USB_API_WB_Auto(0, tmp_strb)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when GetUSBKey reports False, otherwise the length of the returned text capped at
    ''' 3. _read_LCAM_Button treats 3 as pressed and 0 as not pressed.
    ''' </summary>
    Public Function _NET_USB_API_GetButton() As Integer
        On Error Resume Next
        Dim tmp_strb As New StringBuilder(0)

        _NET_USB_API_GetButton = 0

        If NET_USB_API.NET_USB_API_GetUSBKey(0, tmp_strb) = False Then Exit Function
        _NET_USB_API_GetButton = tmp_strb.Length

        If _NET_USB_API_GetButton > 3 Then _NET_USB_API_GetButton = 3

    End Function
End Module
