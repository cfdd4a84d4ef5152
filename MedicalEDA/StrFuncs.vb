Imports System.Math
Imports Microsoft.VisualBasic
Module StrFuncs
    '********************************************************************************
    '*                                                                              *
    '*   ZEICHENKETTEN-FUNKTIONEN:                                                  *
    '*   RemoveDashes  Entfernt Bindestriche aus einer Zeichenkette                 *
    '*   ShiftStrLeft  Verschiebt eine Zeichenkette um eine beliebige Anzahl        *
    '*                 Bits nach links                                              *
    '*   ShiftStrRight Verschiebt eine Zeichenkette um eine beliebige Anzahl        *
    '*                 Bits nach rechts                                             *
    '*   Base32Enc     Wandelt einen String Binaerdaten in Base32 um                *
    '*   Base32Dec     Wandelt einen Base32-String in Binaerdaten um               *
    '*   HexStrToBinStr Wandelt einen String mit Zahlen in ASCII-Darstellung       *
    '*                  ("0123EAFD") in einen String um, der im Speicher als Werte  *
    '*                  vorliegt ("\x1\x2\x3\xE\xA\xF\xD")                          *
    '*   BinStrToHexStr Wandelt einen String vom Typ "\x1\x2\x3\xE\xA\xF\xD" in       *
    '*                  einen Hexstring um                                          *
    '*                                                                              *
    '********************************************************************************

    '----- Aufrufe und Rueckgabewerte -----
    '
    'Function    RemoveDashes(StrIn) As String
    '            StrIn:    String, der Bindestriche enthaelt
    '            Ret   :    String mit entfernten Bindestrichen
    '
    '********************************************************************************
    Public Function RemoveDashes(ByVal StrIn As String) As String

        Return (Replace(StrIn, "-", ""))

    End Function

    '********************************************************************************
    '
    'Function    ShiftStrLeft(StrIn,Bits) As String
    '            StrIn:    String
    '            Bits:     Anzahl Bits, um die der String verschoben werden soll
    '            Ret:      Verschobener String
    '
    '********************************************************************************
    Public Function ShiftStrLeft(ByVal StrIn As String, ByVal Bits As Long) As String
        Dim c As Integer
        Dim c1 As Byte
        Dim c2 As Byte
        Dim CurByte As Byte
        Dim CarryByte As Byte
        Dim n As Integer
        Dim x As Byte
        Dim x1 As Byte
        Dim x2 As Byte
        Dim x3 As Byte
        Dim LenStr
        Dim LenBits
        Dim BackupStrIn As String

        ' Split the shift into whole bytes n and leftover bits x. For example, Bits = 13 gives n =
        ' 1 and x = 5, so x1 = &HF8 masks the top x bits, x2 = &H07 and x3 = 31.
        n = CInt(Int(Bits / 8))
        x = Bits Mod 8
        x1 = CByte(255 - (2 ^ (8 - x) - 1))
        x2 = Not x1
        x3 = 2 ^ x - 1
        c = 1
        LenStr = Len(StrIn)
        LenBits = LenStr * 8
        BackupStrIn = StrIn

        ' The result keeps the input's length. Shifting by the full bit length or more yields
        ' LenStr Chr(0) characters.
        If LenBits > Bits Then
            If (n > 0) Then
                ' Drop the n leading bytes and append n zero bytes, so the length stays the same.
                BackupStrIn = Right(BackupStrIn, LenStr - n)
                'Alle Bytes um n-Stellen verschieben
                For c = 1 To n
                    BackupStrIn = BackupStrIn & Chr(0)
                Next
                ShiftStrLeft = BackupStrIn
            End If
            'Alle Bytes um x-Stellen verschieben
            If (x > 0) Then
                For c = 1 To Len(BackupStrIn)
                    CurByte = Asc(Mid(BackupStrIn, c, 1))
                    c1 = CurByte And x1 And 255
                    c2 = CurByte And x2 And 255
                    ' c1 is this byte's top x bits moved to the bottom, to be ORed into the
                    ' previous output byte. c2 is its low bits moved to the top.
                    c1 = Int(c1 / 2 ^ (8 - x))
                    c2 = CByte(c2 * 2 ^ x)
                    ' The first byte's top x bits fall off the left end; the rest of it only
                    ' starts the carry.
                    If (c = 1) Then
                        CarryByte = c2
                        ShiftStrLeft = ""
                    Else
                        CarryByte = CarryByte Or c1
                        ShiftStrLeft = ShiftStrLeft & Chr(CarryByte)
                        CarryByte = c2
                    End If
                Next c
                ' c1 here never exceeds x3, so this Or adds nothing and the last byte ends with x
                ' zero bits.
                CarryByte = CarryByte Or (c1 And (Not x3))
                ShiftStrLeft = ShiftStrLeft & Chr(CarryByte)
            End If
        Else
            For c = 1 To LenStr
                ShiftStrLeft = ShiftStrLeft & Chr(0)
            Next
        End If

    End Function

    Public Function ShiftStrRight(ByVal StrIn As String, ByVal Bits As Long) As String
        Dim BackupStrIn As String
        Dim c As Long
        Dim c1 As Byte
        Dim c2 As Byte
        Dim c3 As Byte
        Dim CarryByte As Byte
        Dim n As Integer
        Dim x As Byte
        Dim x1 As Byte
        Dim x2 As Byte
        Dim x3 As Byte
        Dim LenStr
        Dim LenBits

        ' Same byte/bit split as ShiftStrLeft, but x1 masks the top 8 - x bits. For example, x = 5
        ' gives x1 = &HE0 and x2 = &H1F.
        n = CInt(Int(Bits / 8))
        x = Bits Mod 8
        x1 = CByte(255 - (2 ^ x - 1))
        x2 = Not x1
        x3 = 2 ^ x - 1
        c = 1
        LenStr = Len(StrIn)
        LenBits = LenStr * 8
        BackupStrIn = StrIn

        If LenBits > Bits Then
            If (n > 0) Then
                ' Drop the last n bytes and put n zero bytes in front.
                BackupStrIn = Left(BackupStrIn, LenStr - n)
                'Alle Bytes um n-Stellen verschieben
                For c = 1 To n
                    BackupStrIn = Chr(0) & BackupStrIn
                Next
                ShiftStrRight = BackupStrIn
            End If

            If (x > 0) Then
                'Alle Bytes um x-Stellen verschieben
                ShiftStrRight = ""
                ' Walk from the last byte back. Each output byte is this byte's low x bits moved
                ' to the top, ORed with the next byte's high bits moved down.
                For c = Len(BackupStrIn) To 1 Step -1
                    c1 = Asc(Mid(BackupStrIn, c, 1))
                    c2 = (c1 And x1)
                    c2 = c2 / 2 ^ x
                    c3 = c1 And x2
                    c3 = c3 * 2 ^ (8 - x)
                    ' The last byte's low x bits fall off the right end.
                    If (c = Len(BackupStrIn)) Then
                        CarryByte = c2
                    Else
                        c1 = c3 Or CarryByte
                        CarryByte = c2
                        ShiftStrRight = Chr(c1) & ShiftStrRight
                    End If
                Next c
                ' The first output byte holds only the first input byte's high bits, so its top x
                ' bits are zero.
                ShiftStrRight = Chr(CarryByte) & ShiftStrRight
            End If
        Else
            For c = 1 To LenStr
                ShiftStrRight = ShiftStrRight & Chr(0)
            Next
        End If

    End Function

    '********************************************************************************
    '
    'Function    Base32Enc(StrIn) As String
    '            StrIn:    Zeichenkette mit Binaerdaten
    '            Ret:      String mit Base32-codierten Daten
    '
    '********************************************************************************

    Const B32Map As String = "0123456789ABCDEFGHJKLMNPRSTVWXYZ"

    Public Function Base32Enc(ByVal StrIn As String) As String
        Dim NextChar As String
        Dim c As Long
        Dim CountBits
        Dim c1 As Byte
        Dim n As Long

        Dim EncStr As String = ""
        Dim BitMask As Byte
        Dim BackupStrIn As String
        Dim OldLen As Long
        Dim NewLen

        BackupStrIn = StrIn
        OldLen = Len(StrIn) * 8
        ' Symbol count is bits / 5 rounded up. For example, 3 bytes = 24 bits give 5 symbols, and
        ' the first symbol carries only 4 data bits. Empty input gives "".
        NewLen = Int(OldLen / 5)
        If (OldLen Mod 5) <> 0 Then NewLen = NewLen + 1
        CountBits = Len(StrIn)
        c = 0
        BitMask = &H1F

        For n = 1 To NewLen
            ' Take the low 5 bits of the last byte as digit 0..31; add 1 because Mid counts from
            ' 1.
            c1 = Asc(Mid(BackupStrIn, Len(BackupStrIn), 1))
            c1 = (c1 And BitMask) + 1
            NextChar = Mid(B32Map, c1, 1)
            ' Shift right 5 bits to bring the next group down. Prepending makes the most
            ' significant symbol come first.
            BackupStrIn = ShiftStrRight(BackupStrIn, 5)
            EncStr = NextChar & EncStr

        Next n
        Return EncStr
    End Function

    '********************************************************************************
    '
    'Function    Base32Dec(StrIn) As String
    '            StrIn:    String mit Base32-codierten Daten
    '            Ret:      Decodierter Binaerstring oder Nothing bei Fehler
    '
    '********************************************************************************
    Public Function Base32Dec(ByVal StrIn As String) As String
        Dim CntBits
        Dim CurChar As String
        Dim n As Long
        Dim x As Byte
        Dim BitMask
        Dim OldLen As Long
        Dim NewLen As Long
        Dim AddChar As String
        Dim AddByte As Byte
        Dim CharByte As Byte
        Dim BackupStrIn As String
        Dim DecStr As String

        ' Any exception leaves the result unassigned, so the function returns Nothing.
        Try
            CntBits = 0I
            BitMask = &H1F
            x = 0
            BackupStrIn = StrIn

            ' Output bytes = floor(symbols * 5 / 8). For example, 5 symbols = 25 bits give 3
            ' bytes, dropping the first symbol's top bit to match the encoder's padding. One
            ' symbol yields no byte.
            OldLen = Len(StrIn) * 5
            NewLen = Int(OldLen / 8)
            For n = 1 To NewLen
                DecStr = DecStr & Chr(0)
            Next n
            For n = 1 To Len(StrIn)
                CurChar = Mid(BackupStrIn, n, 1)
                ' InStr gives the 1-based position in B32Map, or 0 for a character not in it.
                AddByte = InStr(1, B32Map, CurChar)
                AddByte = AddByte - 1
                ' Make room for 5 bits at the low end, then OR the symbol value into the last
                ' byte.
                DecStr = ShiftStrLeft(DecStr, 5)
                AddChar = Mid(DecStr, Len(DecStr), 1)
                DecStr = Left(DecStr, Len(DecStr) - 1)
                CharByte = Asc(AddChar)
                CharByte = CharByte Or AddByte
                AddChar = Chr(CharByte)
                DecStr = DecStr & AddChar
            Next n

            Base32Dec = DecStr

        Catch ex As Exception
        End Try

    End Function

    '********************************************************************************
    '
    'Function    HexStrToBinStr(StrIn) As String
    '            StrIn:    String mit Hexcodes in ASCII-Werten
    '            Ret:      String mit den binaeren Werten (Hex "01AC034F" wird 
    '                      "\x1\xAC\x3\x4F"
    '
    '********************************************************************************
    Public Function HexStrToBinStr(ByVal StrIn As String) As String
        Dim c As Long
        Dim BinStr As String

        Dim BinStrC As String
        Dim OriStr As String
        Dim HexVal As Long

        BinStr = ""
        ' Two hex digits make one character. With an odd length the last digit stands alone, so
        ' "ABC" gives &HAB then &H0C.
        For c = 1 To Len(StrIn) Step 2
            OriStr = Mid(StrIn, c, 2)
            HexVal = Val("&H" & OriStr)
            BinStrC = Chr(CInt(HexVal))
            BinStr = BinStr & BinStrC
        Next c

        HexStrToBinStr = BinStr

    End Function

    '********************************************************************************
    '
    'Function    BinStrToHexStr(StrIn) As String
    '            StrIn:    String mit den binaeren Werten (\x1\xAC\x3\x4F)
    '            Ret:      String mit Hexcodes in ASCII-Werten (01AC034F)
    '            
    '********************************************************************************
    Public Function BinStrToHexStr(ByVal StrIn As String) As String
        Dim c As Long
        Dim BinStrC As String
        Dim BinStr As String = ""
        Dim HexChar As String

        For c = 1 To Len(StrIn)
            BinStrC = Mid(StrIn, c, 1)
            HexChar = Hex(Asc(BinStrC))
            ' Hex drops leading zeros; padding to two digits keeps the output readable by
            ' HexStrToBinStr, so 5 becomes "05".
            If Len(HexChar) = 1 Then HexChar = "0" & HexChar
            BinStr = BinStr & HexChar
        Next c

        Return BinStr

    End Function

End Module
