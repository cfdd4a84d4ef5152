''' <summary>
''' Builds and checks key codes that bind a user name and product name to a 16-bit feature value.
''' GenKeyString digests the lower-cased names and XORs the feature value into the last two bytes of
''' the digest. It then drops the first two bytes and prefixes a four-hex-digit check taken from a
''' second digest of what remains. ValidateKeyCode recomputes that check and compares the middle of
''' the key with the digest of the names. ExtractKeyFBits validates first, then XORs the key's last
''' two bytes against the digest to recover the feature value, and FormatKeyCode only splits a key
''' into dash-separated groups.
''' </summary>
Module KeyCode
    Public Function GenKeyString(ByVal UserName As String, ByRef ProdName As String, ByRef F_Code As Long) As String
        Dim KeyCodePart As String
        Dim SumHex As String
        Dim tmpDgt1, tmpDgt2, tmpDgt3
        Dim TempByte As Byte
        Dim KeyByte1, KeyByte2
        Dim KeyStr As String
        Dim KeyByte1_W, KeyByte2_W As Byte
        Dim CheckSumByte As Byte, TempWord As Long
        Dim TempStr1 As String
        Dim TempStr2
        Dim TempStr3, TempStr4, TempStr5

        '计算信息摘要
        TempStr1 = LCase(UserName) & LCase(ProdName)
        SumHex = DigestStrToHexStr(TempStr1)
        '把信息摘要转换为二进制串
        KeyCodePart = HexStrToBinStr(SumHex)
        ' Only the low 16 bits of F_Code are kept: for F_Code = &H1234, the low byte &H34 is XORed
        ' into the last digest byte and the high byte &H12 into the one before it.
        TempWord = (F_Code And &HFFFF&)
        CheckSumByte = TempWord And &HFF
        TempByte = (TempWord And &HFF00&) \ 256 And 255
        tmpDgt1 = Mid(KeyCodePart, Len(KeyCodePart), 1)
        tmpDgt2 = Mid(KeyCodePart, Len(KeyCodePart) - 1, 1)
        KeyByte1_W = Asc(tmpDgt1)
        KeyByte2_W = Asc(tmpDgt2)
        KeyByte1_W = KeyByte1_W Xor CheckSumByte
        KeyByte2_W = KeyByte2_W Xor TempByte
        KeyByte1 = Chr(KeyByte1_W)
        KeyByte2 = Chr(KeyByte2_W)
        ' Replace the last two bytes with their XORed versions (high byte first), then drop the
        ' first two bytes; with a 16-byte digest this leaves the 14 bytes that ValidateKeyCode
        ' reads back with Right(...,14).
        KeyCodePart = Mid(KeyCodePart, 1, Len(KeyCodePart) - 2)
        KeyCodePart = KeyCodePart & KeyByte2 & KeyByte1
        KeyCodePart = Mid(KeyCodePart, 3, Len(KeyCodePart) - 2)
        '为提高精度再次作MD5
        TempStr2 = DigestStrToHexStr(KeyCodePart)
        ' The check is the first two and last two hex digits of a digest of the payload, so a key
        ' is 4 check digits plus the payload in hex: 4 + 28 = 32 characters when each byte gives
        ' two digits.
        TempStr3 = Mid(TempStr2, 1, 2)
        TempStr4 = Mid(TempStr2, Len(TempStr2) - 1, 2)
        '计算最后返回的字符串
        TempStr5 = BinStrToHexStr(KeyCodePart)
        GenKeyString = TempStr3 & TempStr4 & TempStr5
    End Function
    ''' <summary>
    ''' Two stages: the key must be exactly 32 characters and its first four must match the check
    ''' recomputed from its own payload; then its characters 5 to 28 must equal characters 5 to 28
    ''' of the names' digest in hex.
    ''' </summary>
    Public Function ValidateKeyCode(ByVal KeyCode As String, ByRef UserName As String, ByRef ProjName As String) As Boolean
        Dim KeyCodePart, SumHex As String
        Dim CheckSumStr, GenCheckSumStr
        Dim TempStr1 As String, TempStr2 As String
        Dim TempStr3 As String
        Dim Key_Valid As Boolean, IsValid As Boolean
        Dim IsValid1 As Boolean
        Dim SumHex1

        Key_Valid = False
        IsValid = False
        If Len(KeyCode) = 32 Then
            KeyCodePart = HexStrToBinStr(KeyCode)
            ' Right(...,14) skips the two check bytes and digests the payload exactly as
            ' GenKeyString did.
            SumHex = DigestStrToHexStr(Right(KeyCodePart, 14))
            GenCheckSumStr = Left(SumHex, 2) & Right(SumHex, 2)
            CheckSumStr = Left(KeyCode, 4)
            If CheckSumStr = GenCheckSumStr Then
                Key_Valid = True
            Else
                Key_Valid = False
            End If
            If Key_Valid Then
                TempStr1 = LCase(UserName) & LCase(ProjName)
                TempStr2 = DigestStrToHexStr(TempStr1)
                IsValid = False
                ' Key characters 5 to 28 are payload bytes 1 to 12, which are digest bytes 3 to 14
                ' unchanged; the last four key characters are excluded because they carry the
                ' XORed feature value.
                KeyCodePart = Mid(KeyCode, 5, 24)
                TempStr2 = Mid(TempStr2, 5, 24)
                If KeyCodePart = TempStr2 Then
                    IsValid = True
                Else
                    IsValid = False
                End If
            End If
        Else
            IsValid = False
        End If
        ValidateKeyCode = IsValid
    End Function

    ''' <summary>
    ''' Returns 0 when validation fails, which reads the same as a key generated with F_Code 0.
    ''' </summary>
    Public Function ExtractKeyFBits(ByVal KeyCode As String, ByRef UserName As String, ByRef ProjName As String)
        Dim KeyStr1, KeyStr2 As String
        Dim byte1L, byte1H As Byte
        Dim byte2L
        Dim byte2H As Byte
        Dim KeyHex1, KeyHex2
        Dim TempStr As String
        Dim SumHex
        Dim IntegerH, IntegerL As Long
        Dim F_Code As Long
        F_Code = 0
        If ValidateKeyCode(KeyCode, UserName, ProjName) Then
            TempStr = LCase(UserName) & LCase(ProjName)
            SumHex = DigestStrToHexStr(TempStr)
            KeyHex1 = Right(KeyCode, 4)
            KeyHex2 = Right(SumHex, 4)
            KeyStr1 = HexStrToBinStr(KeyHex1)
            KeyStr2 = HexStrToBinStr(KeyHex2)
            byte1L = Asc(Mid(KeyStr1, 1, 1))
            byte2L = Asc(Mid(KeyStr1, 2, 1))
            byte1H = Asc(Mid(KeyStr2, 1, 1))
            byte2H = Asc(Mid(KeyStr2, 2, 1))
            ' XOR undoes the XOR in GenKeyString: key byte 15 against digest byte 15 gives the
            ' high byte and byte 16 gives the low byte, so &H12 and &H34 rebuild &H1234.
            IntegerH = byte1L Xor byte1H
            IntegerL = byte2L Xor byte2H
            F_Code = IntegerH * 256 Or IntegerL
        Else
            F_Code = 0
        End If
        ExtractKeyFBits = F_Code
    End Function

    ''' <summary>
    ''' Splits StrIn into groups of GrpLen joined by dashes, with any remainder as a final group:
    ''' "ABCDEFGHIJ" with GrpLen 4 gives GrpCnt 2, OddCnt 2 and "ABCD-EFGH-IJ". GrpLen must be
    ''' positive for the Mod, and an empty StrIn returns Nothing.
    ''' </summary>
    Public Function FormatKeyCode(ByVal StrIn As String, ByVal GrpLen As Long) As String
        Dim GrpCnt, GrpIdx As Long
        Dim TmpStr As String
        Dim StrLen As Long
        Dim OddCnt
        Dim I As Long
        StrLen = Len(StrIn)
        GrpCnt = Int(StrLen / GrpLen)
        OddCnt = StrLen Mod (GrpLen)
        For I = 0 To GrpCnt - 1
            GrpIdx = I * GrpLen + 1
            TmpStr = Mid(StrIn, GrpIdx, GrpLen)
            If I > 0 Then
                FormatKeyCode = FormatKeyCode & "-" & TmpStr
            Else
                FormatKeyCode = FormatKeyCode & TmpStr
            End If
        Next I
        If OddCnt > 0 Then
            FormatKeyCode = FormatKeyCode & "-" & Right(StrIn, OddCnt)
        End If
    End Function
End Module
