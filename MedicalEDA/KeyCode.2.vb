Module KeyCode

    ' This function generates a key code based on the following inputs:
    '   1. a string containing a valid user name
    '   2. a string containing a valid project name (Not CaSE SensiTIVe)
    '   3. a Long value containing a Feature Code in its Lower 16 bits.

    ' Upon successful execution, this routine returns a key code as a String.
    ' The key code is composed of ASCII characters from '0' to '9' and from 'A' to 'F'.

    Public Function GenKeyString(ByVal UserName As Object, ByRef ProdName As String, ByRef F_Code As Long) As String

        Dim MD5_string_hex As String
        Dim MD5_string_bin As String
        Dim Fode As Long
        Dim lodelo As Byte
        Dim lodeup As Byte
        Dim klo As Object
        Dim kup As Object
        Dim CheckSumLO As Byte
        Dim CheckSumUP As Byte
        Dim check_hex As Object
        Dim MD5_crc_hex As Object
        Dim MD5_crc_bin As Object
        Dim crchilo As Object
        Dim crchiup As Object
        Dim crcall As Object

        ' Collect a digest of the User name and Project name
        MD5_string_hex = MD5_Crypt.DigestStrToHexStr(LCase(UserName) & LCase(ProdName))

        ' Convert the resulting hexadecimal string to binary, BUT KEEP IT IN A STRING
        MD5_string_bin = StrFuncs.HexStrToBinStr(MD5_string_hex)

        ' Mask the low order 16 bits of the feature number
        Fode = F_Code And &HFFFF&

        ' Get the low order and high order bytes of the feature codes
        lodelo = CByte(Fode And &HFF&)
        lodeup = CByte(CLng(CShort(Fode And &HFF00&) / 256) And &HFF)

        ' Calculate a CheckSum. The checksum is calculated by XOR'ing the last characters of
        ' the checksum

        ' Get the last characters of the CRC
        kup = Mid(MD5_string_bin, Len(MD5_string_bin), 1)
        klo = Mid(MD5_string_bin, Len(MD5_string_bin) - 1, 1)

        ' Encrypt code
        ' XOR the low order and high order bytes of the feature codes with the last two bytes
        ' of the CRC
        CheckSumUP = CByte(Asc(kup)) Xor lodelo
        CheckSumLO = CByte(Asc(klo)) Xor lodeup

        ' Convert the LS & MS bytes of the checksum to Strings
        crcall = Chr(CheckSumUP)
        check_hex = Chr(CheckSumLO)

        MD5_string_bin = Mid(MD5_string_bin, 1, Len(MD5_string_bin) - 2)
        MD5_string_bin = MD5_string_bin & check_hex & crcall

        MD5_string_bin = Mid(MD5_string_bin, 3, Len(MD5_string_bin) - 2)

        MD5_crc_hex = MD5_Crypt.DigestStrToHexStr(MD5_string_bin)

        crchilo = Mid(MD5_crc_hex, 1, 2)
        crchiup = Mid(MD5_crc_hex, Len(MD5_crc_hex) - 1, 2)

        MD5_crc_bin = StrFuncs.BinStrToHexStr(MD5_string_bin)
        ' Encrypt code

        ' Concatenate the the encrypted feature number and the hex key code
        GenKeyString = crchilo & crchiup & MD5_crc_bin

    End Function

    ' This function takes as inputs a Keycode (as a String value), a User Name String
    ' and a Project Name String. If the key code is invalid or doesn't match the User and
    ' Project Names, this function will return False. Otherwise, the function will return
    ' True.
    Public Function ValidateKeyCode(ByVal KeyCode As Object,
                                    ByRef UserName As Object,
                                    ByRef ProjName As String) As Boolean
        Dim userbin As Object
        Dim MD5_string As String
        Dim keycrc As Object
        Dim kcrc As String
        Dim kcrc_hex As String

        ValidateKeyCode = False

        ' Check to be sure the key code is 32 characters long. It has to be
        ' If not, then there's no reason to go any further.
        If Len(KeyCode) <> 32 Then
            ValidateKeyCode = False
            Exit Function
        Else
            userbin = StrFuncs.HexStrToBinStr(KeyCode)
            MD5_string = Microsoft.VisualBasic.Right(userbin, 14)
            kcrc_hex = MD5_Crypt.DigestStrToHexStr(MD5_string)
            keycrc = Left(kcrc_hex, 2) + Right(kcrc_hex, 2)
            kcrc = Left(KeyCode, 4)
            If kcrc = keycrc Then
                ValidateKeyCode = True
            Else
                ValidateKeyCode = False
            End If
            If ValidateKeyCode = True Then
                MD5_string = LCase(UserName) & LCase(ProjName)
                kcrc_hex = MD5_Crypt.DigestStrToHexStr(MD5_string)
                MD5_string = Mid(KeyCode, 5, 24)
                kcrc_hex = Mid(kcrc_hex, 5, 24)
                If MD5_string = kcrc_hex Then
                    ValidateKeyCode = True
                Else
                    ValidateKeyCode = False
                End If
            End If
        End If

    End Function

    ' This function takes as inputs a Keycode (as a String value). a User Name String
    ' and a Project Name String. If the key code is invalid or doesn't match the User and
    ' Project Names, this function will return a zero. Otherwise, the function will return
    ' the Feature number contained in the key code.

    Public Function ExtractKeyFBits(ByVal KeyCode As Object, ByRef UserName As Object, ByRef ProjName As String)
        Dim FeatureCode As Long
        Dim MD5_string As String
        Dim crckey_hex As Object
        Dim kup As Object
        Dim klo As Object
        Dim kcrcup As String
        Dim kcrclo As String
        Dim crcall As Long
        Dim crcxor As Long
        Dim crchili As Byte
        Dim kd As Byte
        Dim kdd As Object
        Dim kdu As Byte
        Dim crcallp As String

        FeatureCode = 0

        'Send in the key code to verify that this code contains these features
        If ValidateKeyCode(KeyCode, UserName, ProjName) = True Then
            MD5_string = LCase(UserName) & LCase(ProjName)
            crckey_hex = MD5_Crypt.DigestStrToHexStr(MD5_string)
            kup = Microsoft.VisualBasic.Right(KeyCode, 4)
            klo = Microsoft.VisualBasic.Right(crckey_hex, 4)
            ' Strings representing the half bytes converted to binary
            ' Each binary half byte is then represented by a max of 2 chars
            kcrcup = StrFuncs.HexStrToBinStr(kup)
            kcrclo = StrFuncs.HexStrToBinStr(klo)
            ' The 4 bits of the features are in the rightmost nibbles of each character
            ' Mask and XOR the values stored into these nibbles after converting
            ' the leading nibble from hex to binary.
            kd = CByte(Asc(Mid(kcrcup, 1, 1)))
            kdd = Asc(Mid(kcrcup, 2, 1))
            kdu = CByte(Asc(Mid(kcrclo, 1, 1)))
            crchili = CByte(Asc(Mid(kcrclo, 2, 1)))
            crcall = CLng(kd Xor kdu)
            crcxor = CLng(kdd Xor crchili)
            FeatureCode = crcall * 256 Or crcxor
        Else
            FeatureCode = 0
        End If

        ExtractKeyFBits = FeatureCode

    End Function

    ' This function formats a KeyCode to make it more readable. It inserts
    ' dashes periodically to display the KeyCode in smaller chunks.

    ' For example the call FormatKeyCode(key, 6)
    ' will transform key "123456789ABCDEF" into "123456-789ABC-DEF"
    '
    ' The syntax of this function is
    '
    ' FormatKeyCode(StrIn, GrpLen)
    '
    ' Where
    '
    '   StrIn  = Key string (String value)
    '   GrpLen = Number of characters inserted between dashes
    '
    Public Function FormatKeyCode(ByVal StrIn As String, ByVal GrpLen As Long) As String

        Dim StrLen As Long
        Dim i As Long
        Dim Start As Long
        Dim grp As String
        Dim ngroups, extra As Object

        ' Get the string string length
        StrLen = Len(StrIn)

        ' Get the number of groups
        ngroups = Int(StrLen / GrpLen)

        ' Get the number of extra characters
        extra = StrLen Mod GrpLen

        For i = 0 To ngroups - 1
            ' Find the start of each group.
            Start = i * GrpLen + 1

            ' Make a group.
            grp = Mid$(StrIn, Start, GrpLen)

            ' Add a dash if this isn't the first group.
            If i > 0 Then FormatKeyCode = FormatKeyCode & "-"

            ' Add the current group.
            FormatKeyCode = FormatKeyCode & grp
        Next i

        ' See if there any extra characters.
        If extra > 0 Then FormatKeyCode = FormatKeyCode & "-" & Right$(StrIn, extra)

    End Function

End Module
