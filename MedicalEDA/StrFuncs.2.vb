''' <summary>
''' Treats a String as a big-endian run of bytes, one byte per character through Asc and Chr, and
''' converts it to and from a 32-symbol text form and to and from hex. Base32Enc repeatedly reads
''' the low five bits of the last character and then shifts the whole string right by five with
''' ShiftStrRight. Base32Dec does the reverse: it shifts a zero-filled buffer left by five with
''' ShiftStrLeft and ORs each symbol's value into the last byte. Both shifts keep the string length
''' and fill vacated bits with zeros, so the text is a plain base-32 number with the most
''' significant digit first, read through the one shared B32Map.
''' </summary>
Module StrFuncs
    '-----------------------------------------------------------
    Private Const B32Map As String = "0123456789ABCDEFGHJKLMNPRSTVWXYZ"
    '-----------------------------------------------------------
    Function RemoveDashes(ByVal StrIn As String) As String
        RemoveDashes = Replace(StrIn, "-", "")
    End Function
    '-----------------------------------------------------------
    Function ShiftStrLeft(ByVal StrIn As String, ByVal Bits As Long) As String
        '-----------------------------------------------------------
        Dim ByteMaskLow As Byte
        Dim ByteMaskHi As Byte
        Dim ShiftInMaskLow As Byte
        Dim ByteCurr As Byte
        Dim ChrCurr As Integer
        Dim ByteHi48 As Byte
        Dim ByteLow48 As Byte
        Dim ByteShiftIn As Byte
        Dim NumBytes As Integer
        Dim ShiftBits As Byte
        Dim BytesIn As Object
        Dim BytesOut As Object
        Dim ByteLeft As Byte
        ' Splits the shift into whole bytes and leftover bits, e.g. Bits = 13 gives NumBytes 1 and
        ' ShiftBits 5.
        NumBytes = Int(Bits / 8#)
        ShiftBits = Bits Mod 8
        ' ByteMaskLow selects the top ShiftBits bits and ByteMaskHi the rest; for ShiftBits 5
        ' these are 248 (11111000) and 7 (00000111).
        ByteMaskLow = 255 - (2 ^ (8 - ShiftBits) - 1)
        ByteMaskHi = Not ByteMaskLow
        ShiftInMaskLow = 2 ^ ShiftBits - 1
        ChrCurr = 1
        BytesIn = Len(StrIn)
        BytesOut = BytesIn * 8
        ' Only a shift shorter than the string's total bit width moves data; otherwise the Else
        ' branch returns a same-length string of Chr(0).
        If BytesOut > Bits Then
            If NumBytes > 0 Then
                ' Whole-byte part: drops NumBytes characters on the left and pads as many Chr(0)
                ' on the right, keeping the length; this is the result when ShiftBits is 0.
                StrIn = Right$(StrIn, BytesIn - NumBytes)
                For ChrCurr = 1 To NumBytes
                    StrIn = StrIn & Chr(0)
                Next
                ShiftStrLeft = StrIn
            End If
            If ShiftBits > 0 Then
                ' Each byte's top ShiftBits bits move down to finish the previous output byte, and
                ' its other bits move up to start the next one. For Chr(1) & Chr(128) shifted by
                ' 5, the first byte leaves 32 pending and the second adds 16, giving output 48 and
                ' leaving 0, so the result is Chr(48) & Chr(0), i.e. 384 << 5 = 12288.
                For ChrCurr = 1 To Len(StrIn)
                    ByteCurr = Asc(Mid$(StrIn, ChrCurr, 1))
                    ByteHi48 = ByteCurr And ByteMaskLow And 255
                    ByteLow48 = ByteCurr And ByteMaskHi And 255
                    ByteHi48 = Int(ByteHi48 / 2 ^ (8 - ShiftBits))
                    ByteLow48 = ByteLow48 * 2 ^ ShiftBits
                    If ChrCurr = 1 Then
                        ByteLeft = ByteLow48
                        ShiftStrLeft = ""
                    Else
                        ByteLeft = ByteLeft Or ByteHi48
                        ShiftStrLeft = ShiftStrLeft & Chr(ByteLeft)
                        ByteLeft = ByteLow48
                    End If
                Next
                ' ByteHi48 is below 2^ShiftBits here, so masking with Not ShiftInMaskLow yields
                ' zero and the last byte gets zero bits on the right.
                ByteLeft = ByteLeft Or (ByteHi48 And Not ShiftInMaskLow)
                ShiftStrLeft = ShiftStrLeft & Chr(ByteLeft)
            End If
        Else
            For ChrCurr = 1 To BytesIn
                ShiftStrLeft = ShiftStrLeft & Chr(0)
            Next
        End If
    End Function
    '-----------------------------------------------------------
    Function ShiftStrRight(ByVal StrIn As String, ByVal Bits As Long) As String
        '-----------------------------------------------------------
        Dim ByteMaskLow As Byte
        Dim ByteMaskHi As Byte
        Dim ShiftInMaskLow As Byte
        Dim ByteCurr As Byte
        Dim ChrCurr As Long
        Dim ByteHi48 As Byte
        Dim ByteLow48 As Byte
        Dim ByteShiftIn As Byte
        Dim NumBytes As Integer
        Dim ShiftBits As Byte
        Dim BytesIn As Object
        Dim BytesOut As Object
        Dim ByteRight As Byte
        NumBytes = Int(Bits / 8#)
        ShiftBits = Bits Mod 8
        ' Unlike ShiftStrLeft, ByteMaskLow here clears the bottom ShiftBits bits, e.g. 224
        ' (11100000) for a shift of 5, and ByteMaskHi keeps them.
        ByteMaskLow = 255 - (2 ^ ShiftBits - 1)
        ByteMaskHi = Not ByteMaskLow
        ShiftInMaskLow = 2 ^ ShiftBits - 1
        ChrCurr = 1
        BytesIn = Len(StrIn)
        BytesOut = BytesIn * 8
        If BytesOut > Bits Then
            If NumBytes > 0 Then
                ' Whole-byte part: drops NumBytes characters on the right and prefixes as many
                ' Chr(0), so the length is unchanged.
                StrIn = Left$(StrIn, BytesIn - NumBytes)
                For ChrCurr = 1 To NumBytes
                    StrIn = Chr(0) & StrIn
                Next
                ShiftStrRight = StrIn
            End If
            If ShiftBits > 0 Then
                ShiftStrRight = ""
                ' Walks from the last character to the first and builds the output right to left.
                ' Each pass emits the byte one place to its right, made of that byte's bits
                ' shifted down (ByteRight) ORed with the current byte's low ShiftBits bits moved
                ' to the top.
                For ChrCurr = Len(StrIn) To 1 Step -1
                    ByteCurr = Asc(Mid$(StrIn, ChrCurr, 1))
                    ByteHi48 = ByteCurr And ByteMaskLow
                    ByteHi48 = ByteHi48 / 2 ^ ShiftBits
                    ByteLow48 = ByteCurr And ByteMaskHi
                    ByteLow48 = ByteLow48 * 2 ^ (8 - ShiftBits)
                    If ChrCurr = Len(StrIn) Then
                        ByteRight = ByteHi48
                    Else
                        ByteCurr = ByteLow48 Or ByteRight
                        ByteRight = ByteHi48
                        ShiftStrRight = Chr(ByteCurr) & ShiftStrRight
                    End If
                Next
                ' The first character's shifted-down bits become the new first byte, with zeros
                ' entering at the top; Chr(1) & Chr(128) shifted right by 5 gives Chr(0) &
                ' Chr(12), i.e. 384 >> 5 = 12.
                ShiftStrRight = Chr(ByteRight) & ShiftStrRight
            End If
        Else
            For ChrCurr = 1 To BytesIn
                ShiftStrRight = ShiftStrRight & Chr(0)
            Next
        End If
    End Function
    '-----------------------------------------------------------
    Function Base32Enc(ByVal StrIn As String) As String
        '-----------------------------------------------------------
        '   Returns a string encoded using base32 without symbols
        '-----------------------------------------------------------
        Dim CurrChar As Long
        Dim TotalBits As Long
        Dim CurrByte As Byte
        Dim EncodedChr As String
        Dim DataOut As String
        Dim BytesIn As Object
        Dim MaxPtr As Object
        Dim ShiftRightBy As Long
        Dim Mask As Byte
        Dim StrBase32 As String
        StrBase32 = StrIn
        DataOut = ""
        TotalBits = Len(StrIn) * 8
        ' The symbol count is the bit count divided by 5, rounded up: two bytes give 16 bits and 4
        ' symbols.
        MaxPtr = Int(TotalBits / 5#)
        If (TotalBits Mod 5) <> 0 Then
            MaxPtr = MaxPtr + 1
        End If
        BytesIn = Len(StrIn)
        ShiftRightBy = 0
        Mask = 31 '1 1111 in bin
        ' Each pass maps the low five bits of the last character into B32Map, adding 1 because
        ' Mid$ is 1-based. It prepends that symbol and shifts right by 5, so digits are found
        ' least significant first but stored most significant first. Chr(1) & Chr(128), value 384,
        ' yields digits 0, 0, 12, 0, written "00C0".
        For CurrChar = 1 To MaxPtr
            'Get a character from StrIn after shifting Right X bits
            CurrByte = Asc(Mid$(StrBase32, Len(StrBase32), 1))
            'Limit this byt to the bottom 5 bits and fix as index base
            CurrByte = (CurrByte And Mask) + 1
            'Find the Base 32 char value [count from 1]
            EncodedChr = Mid$(B32Map, CurrByte, 1)
            'Shift the original string by 5 bits or N for next chr
            StrBase32 = ShiftStrRight(StrBase32, 5)
            'Append the output data
            DataOut = EncodedChr & DataOut
        Next
        Base32Enc = DataOut
    End Function
    '-----------------------------------------------------------
    '   Base32 Decoding
    '-----------------------------------------------------------
    Function Base32Dec(ByVal StrIn As String) As String
        '-----------------------------------------------------------
        Dim Val32 As Byte
        Dim Mask As Integer
        Dim ShiftBits As Integer
        Dim ChrCurr As Long
        Dim TotalBits As Long
        Dim TotalBytes As Long
        Dim PtrNewBytes As Long
        Dim TempStr As String
        Dim strJustOne As String
        Dim CurrVal As Byte
        Dim StrBase32 As String
        ' If anything in the Try throws, the empty Catch hides it and the function returns
        ' Nothing.
        Try
            '-----------------------------------------------------------
            Mask = 31 '1 1111 in bin
            ShiftBits = 0
            CurrVal = 0
            '-----------------------------------------------------------
            '   Determine Size of string bits / 5
            '-----------------------------------------------------------
            StrBase32 = StrIn
            ' Each symbol carries 5 bits and the buffer holds only the whole bytes they fill; four
            ' symbols give 20 bits and a 2-byte buffer, so the top 4 bits fall off as it shifts.
            TotalBits = Len(StrIn) * 5
            '-----------------------------------------------------------
            '   Now determine how many bytes this gets chopped into
            '-----------------------------------------------------------
            TotalBytes = Int(TotalBits / 8#)
            '-----------------------------------------------------------
            '   Preset the decoded string to all chr(0)
            '-----------------------------------------------------------
            For PtrNewBytes = 1 To TotalBytes
                TempStr = TempStr & Chr(0)
            Next
            '-----------------------------------------------------------
            '   Current Pointer to the incoming char
            '-----------------------------------------------------------
            For ChrCurr = 1 To Len(StrIn)
                '-----------------------------------------------------------
                '   Get this byte and if zero fill, just shift the
                '   existing bits a full 5 bits left
                '-----------------------------------------------------------
                strJustOne = Mid$(StrBase32, ChrCurr, 1)
                ' InStr gives the 1-based position in B32Map, so subtracting 1 gives the symbol's
                ' value 0 to 31.
                Val32 = InStr(1, B32Map, strJustOne)
                Val32 = Val32 - 1
                ' Shifting left by 5 first frees the low five bits of the last byte for the OR
                ' below; decoding "00C0" holds 12 after the third symbol and 384 (Chr(1) &
                ' Chr(128)) after the fourth.
                TempStr = ShiftStrLeft(TempStr, 5)
                '-----------------------------------------------------------
                '   Get the last byte of the string
                '-----------------------------------------------------------
                Dim StrTmp As String = Mid$(TempStr, Len(TempStr), 1)
                TempStr = Left$(TempStr, Len(TempStr) - 1)
                '-----------------------------------------------------------
                '  OR with the current 5 bits in the last byte
                '-----------------------------------------------------------
                Dim TempB32 As Byte = Asc(StrTmp)
                TempB32 = TempB32 Or Val32
                StrTmp = Chr(TempB32)
                '-----------------------------------------------------------
                '   mix it into the decoder string
                '-----------------------------------------------------------
                TempStr = TempStr & StrTmp
            Next
            Base32Dec = TempStr
        Catch ex As Exception
        End Try
    End Function
    '-----------------------------------------------------------
    '   Convert Hex String To Binary String
    '-----------------------------------------------------------
    Function HexStrToBinStr(ByVal StrIn As String) As String
        '-----------------------------------------------------------
        Dim CurrChar As Long
        Dim CurrVal As Long
        Dim CurrChrValA As String
        Dim CurrChr As String
        '-----------------------------------------------------------
        HexStrToBinStr = ""
        ' Reads two characters at a time as one hex byte, e.g. "0C" becomes Chr(12); with an odd
        ' length the last digit is read on its own.
        For CurrChar = 1 To Len(StrIn) Step 2
            CurrChr = Mid$(StrIn, CurrChar, 2)
            CurrVal = Val("&H" & CurrChr)
            CurrChrValA = Chr(CurrVal)
            HexStrToBinStr = HexStrToBinStr & CurrChrValA
        Next
    End Function
    '-----------------------------------------------------------
    '   Convert BINARY (as a String) to Hex String
    '-----------------------------------------------------------
    Function BinStrToHexStr(ByVal StrIn As String) As String
        '-----------------------------------------------------------
        Dim CurrChar As Long
        Dim CurrChrStr As String
        Dim CurrChrVal As String
        '-----------------------------------------------------------
        BinStrToHexStr = ""
        For CurrChar = 1 To Len(StrIn)
            CurrChrStr = Mid$(StrIn, CurrChar, 1)
            ' Hex gives no leading zero, so values below 16 are padded to keep two digits per
            ' character, e.g. Chr(12) becomes "0C"; letters come out uppercase.
            CurrChrVal = Hex(Asc(CurrChrStr))
            If Len(CurrChrVal) = 1 Then
                CurrChrVal = "0" & CurrChrVal
            End If
            BinStrToHexStr = BinStrToHexStr & CurrChrVal
        Next
    End Function
    '------------------------------------------------------
End Module
